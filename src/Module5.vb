''' <summary>
''' Encrypt scales each character's complement by a random factor, hides that factor among the
''' product's digits, and writes the result in base 93 behind a one-digit length. Decrypt reverses
''' these steps, and both clear errors and resume at the next statement.
''' </summary>
Module Module5
    Function Encrypt(StringToEncrypt As String) As String
        On Error GoTo L0
        Dim i, j, Char1, Range As Double
        Dim k, l, m As Short
        Dim n, t As String
        Cursor.Current = Cursors.WaitCursor
        For i = 1 To Len(StringToEncrypt)
            Randomize()
            ' j runs from 10 to 28, so for character codes 0 to 255 the product l * j has four
            ' digits, from 1000 to 9940.
            j = Int((19 * Rnd()) + 10)
            t = Mid(StringToEncrypt, i, 1)
            Char1 = Asc(t)
            k = 256 - Char1
            l = k + 99
            Char1 = l * j
            ' For 'A' (65) with j = 10: l = 290, the product is 2900, and Range = 29 & 10 & 00 =
            ' 291000.
            Range = Mid(Char1, 1, 2) & j & Mid(Char1, 3, 2)
            For k = 0 To 5
                If Range / 93 ^ k >= 1 Then
                    m = k
                End If
            Next
            n = ""
            For k = m To 0 Step -1
                ' Each base-93 digit becomes a character from code 33 upward.
                n = n & Chr(CInt(Int((Range / (93 ^ k))) + 33))
                Range = Range Mod 93 ^ k
            Next
            Encrypt = Encrypt & Len(n) & n
        Next
        Exit Function
L0:
        Select Case Err.Number
            Case Else
        End Select
        Err.Clear()
        Resume Next
    End Function

    Function Decrypt(ByVal StringToDecrypt As String) As String
        On Error GoTo L0
        Dim i, j, Value As Double
        Dim Lengte, Char1, Char2, a As Short, SubStr As String
        Dim Char3, Char4, Char5, SettLengte As Short
        Cursor.Current = Cursors.WaitCursor
        For i = 1 To Len(StringToDecrypt)
            Lengte = CShort(Mid(StringToDecrypt, i, 1))
            SubStr = Mid(StringToDecrypt, i + 1, Lengte)
            Value = 0
            For a = 1 To Len(SubStr)
                Value = Value + ((Asc(Mid(SubStr, a, 1)) - 33) * 93 ^ (Len(SubStr) - a))
            Next
            ' Digits 3-4 give back j, while digits 1-2 and 5-6 rejoin the product.
            Char2 = Mid(Value, 3, 2)
            Char3 = Mid(Value, 1, 2) & Mid(Value, 5, 2)
            Char4 = CShort(Char3 / Char2)
            Char5 = Char4 - 99
            SettLengte = 256 - Char5
            Decrypt = Decrypt & Chr(SettLengte)
            ' Together with the loop's own step, this skips the length digit and the token.
            i = i + Lengte
        Next
        Exit Function
L0:
        Select Case Err.Number
            Case Else
        End Select
        Err.Clear()
        Resume Next
    End Function
End Module
