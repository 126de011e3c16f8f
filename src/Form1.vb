''' <summary>
''' Runs the calculator window: a click on the equals button reads the operation name from the
''' drop-down list's text and passes it to Calculate, with fields A, B and C as strings. Calculate
''' has no case for some names, and those fall through to SignedOperation, which parses A and B into
''' integer arrays for the big-number routines. The result box receives either the returned string
''' or the message of any exception raised along the way.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without a selection the list text would be empty, would match no case in Calculate, and
        ' would fall through to SignedOperation.
        ComboOperation.SelectedIndex = 0
    End Sub

    'The result box shows the result of the chosen operation, or the message of the error it raised.
    Private Sub ButtonEquals_Click(sender As Object, e As EventArgs) Handles ButtonEquals.Click
        Try
            ' The list text itself is the key, so each item must read exactly like a Case label in
            ' Calculate or SignedOperation.
            TextResult.Text = Calculate(ComboOperation.Text)
        Catch ex As Exception
            TextResult.Text = ex.Message
        End Try
    End Sub

    'Runs the operation named as in the drop-down list on the fields A, B and C.
    Friend Function Calculate(ByVal Operation As String) As String
        Dim A As String = TextA.Text, B As String = TextB.Text, C As String = TextC.Text
        Select Case Operation
            Case "A mod B" : Return StrMod(A, B)
            Case "A ^ B mod C" : Return StrPowMod(A, B, C)
            Case "A + 1" : Return StrInc(A)
            Case "A - 1" : Return StrDec(A)
            Case "A > B" : Return StrGT(A, B)
            Case "A << B" : Return StrShl(A, B)
            Case "A >> B" : Return StrShr(A, B)
            Case "A XOR B" : Return BooleanOperation(A, B, "XOR")
            Case "A AND B" : Return BooleanOperation(A, B, "AND")
            Case "A OR B" : Return BooleanOperation(A, B, "OR")
            Case "NOT A" : Return BooleanOperation(A, "", "NOT")
            'pgcd takes untyped values, which would compare as text: the fields become numbers first.
            Case "gcd(A, B)" : Return pgcd(CDbl(A), CDbl(B))
            Case "lcm(A, B)" : Return ppcm(A, B)
            ' For side 2 and 4 sides the apothem comes back as 1 and the polygon area as 4.
            Case "Apothem (side A, C sides)" : Return Rou(apot(A, C))
            Case "Polygon area (side A, C sides)" : Return Rou(apr(A, C))
            Case "Pyramid total area (side A, height B, C sides)" : Return Rou(atpr(A, B, C))
            Case "sin A" : Return Sinc(A)
            Case "cos A" : Return Cosc(A)
            Case "tan A" : Return Tanc(A)
            Case "A degrees to radians" : Return Rou(cdr(A))
            Case "A radians to degrees" : Return Rou(crd(A))
            Case "SHA-256 of A" : Return SHA256String(A)
            Case "SHA-384 of A" : Return SHA384String(A)
            Case "SHA-512 of A" : Return SHA512String(A)
            Case "Encrypt A" : Return Encrypt(A)
            Case "Decrypt A" : Return Decrypt(A)
        End Select
        ' Plus, minus, times, power, factorial, division and square root have no case above and
        ' are handled here.
        Return SignedOperation(Operation, A, B)
    End Function

    'The signed big-integer operations of Module2, on arrays sized MaxLength.
    Private Function SignedOperation(ByVal Operation As String, ByVal A As String, ByVal B As String) As String
        Dim x(MaxLength), y(MaxLength), z(MaxLength), r(MaxLength) As Integer
        Dim LengthX, LengthY, LengthZ, LengthR As Integer
        TextToBigNumber(A, x, LengthX)
        TextToBigNumber(B, y, LengthY)
        Select Case Operation
            Case "A + B" : AddBSigned(x, LengthX, y, LengthY, z, LengthZ)
            Case "A - B" : MinusBSigned(x, LengthX, y, LengthY, z, LengthZ)
            Case "A * B" : MultBSigned(x, LengthX, y, LengthY, z, LengthZ)
            ' The exponent and the factorial's argument go through CInt, not through the parsed
            ' arrays, so they must fit an Integer. Text that does not convert throws, and the
            ' click handler then shows the exception's message.
            Case "A ^ B" : PowerB(x, LengthX, CInt(B), z, LengthZ)
            Case "A!" : Factorial(CInt(A), z, LengthZ)
            Case "A / B", "Square root of A"
                If Operation = "A / B" Then
                    DivBSigned(x, LengthX, y, LengthY, z, LengthZ, r, LengthR)
                Else
                    SqrtB(x, LengthX, z, LengthZ, r, LengthR)
                End If
                ' Division and square root also fill r. For example, 12345 / 7 gives 1763
                ' remainder 4, and the square root of 123456789 gives 11111 remainder 2468, since
                ' 11111 squared is 123454321.
                Return BigNumberToText(z, LengthZ) & " remainder " & BigNumberToText(r, LengthR)
        End Select
        Return BigNumberToText(z, LengthZ)
    End Function
End Class
