''' <summary>
''' Calls the big-number routines directly on arrays bound by MaxLength and checks that old contents
''' of reused arrays do not leak into results. TextToBigNumber turns decimals, exponents,
''' separators, empty text and a 300-digit string with a minus inside into zero, even when a digit
''' was left in the array. Division by zero leaves the quotient at zero, and a zero remainder
''' overwrites the earlier value of d. A positive result from AddBSigned or Factorial clears a
''' negative sign that the output array carried from before.
''' </summary>
Public Class ModuleTests
    <Fact>
    Public Sub TextThatIsNotAWholeNumberTurnsIntoZero()
        Dim a(MaxLength) As Integer, LengthA As Integer
        For Each Tekst As String In {"1.5", "1e3", "1,000", "", New String("1"c, 300) & "-1"}
            a(1) = 7
            TextToBigNumber(Tekst, a, LengthA)
            Assert.Equal("0", BigNumberToText(a, LengthA))
        Next
    End Sub

    <Fact>
    Public Sub DivisionByZeroGivesZero()
        Dim a(MaxLength), b(MaxLength), c(MaxLength), d(MaxLength) As Integer
        Dim LengthA, LengthB, LengthC, LengthD As Integer
        TextToBigNumber("123456", a, LengthA)
        TextToBigNumber("0", b, LengthB)
        c(1) = 5
        DivB(a, LengthA, b, LengthB, c, LengthC, d, LengthD)
        Assert.Equal("0", BigNumberToText(c, LengthC))
    End Sub

    <Fact>
    Public Sub DivisionWritesTheRemainderOverTheOneBefore()
        Dim a(MaxLength), b(MaxLength), c(MaxLength), d(MaxLength) As Integer
        Dim LengthA, LengthB, LengthC, LengthD As Integer
        For Each Pair As String() In {New String() {"7", "1"}, New String() {"0", "7"}, New String() {"-77", "77"}}
            TextToBigNumber(Pair(0), a, LengthA)
            TextToBigNumber(Pair(1), b, LengthB)
            TextToBigNumber("9", d, LengthD)
            DivB(a, LengthA, b, LengthB, c, LengthC, d, LengthD)
            Assert.Equal("0", BigNumberToText(d, LengthD))
        Next
    End Sub

    <Fact>
    Public Sub APositiveResultClearsTheSignThatTheArrayHeld()
        Dim a(MaxLength), b(MaxLength), c(MaxLength) As Integer
        Dim LengthA, LengthB, LengthC As Integer
        TextToBigNumber("5", a, LengthA)
        TextToBigNumber("7", b, LengthB)
        TextToBigNumber("-1", c, LengthC)
        AddBSigned(a, LengthA, b, LengthB, c, LengthC)
        Assert.Equal("12", BigNumberToText(c, LengthC))
        TextToBigNumber("-1", c, LengthC)
        Factorial(1, c, LengthC)
        Assert.Equal("1", BigNumberToText(c, LengthC))
    End Sub
End Class
