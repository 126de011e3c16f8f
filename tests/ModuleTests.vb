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
End Class
