''' <summary>
''' Arbitrary-length arithmetic on non-negative decimal numbers held as digit strings, plus a few
''' floating-point geometry, angle and gcd helpers. Addition, subtraction and halving cut the
''' strings into fixed-width chunks, turn each chunk into a number, and pass carries or borrows
''' between chunks. Multiplication, division, modulus and powers are built from addition,
''' subtraction and the StrGT comparison. StrGT and StrTrim take their arguments ByRef and strip
''' leading zeros from the caller's variables, and the division loops rely on that before they test
''' for equality. Most results pass through StrTrim, so they come back without leading zeros, with
''' "0" for an empty or all-zero value.
''' </summary>
Module Module1
    ''' <summary>
    ''' Sixty-four symbols at positions 0 to 63, so a Xor, And or Or of two positions always lands
    ''' on another entry of this string.
    ''' </summary>
    Private Const Digits As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz{|"

#Region "Addition Algorithm"
    '==================================Addition Algorithm============================================
    Public Function plus(ByVal sA As String, ByVal sB As String) As String
        ' Adds 14 digits at a time, so each chunk sum, at most 2·(10^14−1)+1, stays exact in a
        ' Double. If either operand is empty or "0", the other operand is returned unchanged,
        ' leading zeros included.
        Dim iLenA, iLenB, i As Short
        Dim sTemp As String
        Dim iRes As Short
        Dim sRes As String
        If sB = "0" Or sB = "" Then
            plus = sA
            Exit Function
        End If
        If sA = "0" Or sA = "" Then
            plus = sB
            Exit Function
        End If

        iLenA = Len(sA)
        iLenB = Len(sB)
        If iLenA >= iLenB Then
            ' Mod binds tighter than minus, so a length that is already a multiple of 14 still
            ' gains a whole zero chunk. Both strings end up with the same length, a multiple of
            ' 14.
            sA = New String("0", 14 - iLenA Mod 14) + sA
            iLenA = Len(sA)
            sB = New String("0", iLenA - iLenB) + sB
            iLenB = iLenA
        Else
            sB = New String("0", 14 - iLenB Mod 14) + sB
            iLenB = Len(sB)
            sA = New String("0", iLenB - iLenA) + sA
            iLenA = iLenB
        End If

        ' i is the first position of each chunk, taken right to left. For example,
        ' "99999999999999" + "1" is padded to 28 digits; the right chunk sums to 10^14, keeps 14
        ' zeros and carries 1; the left chunk gives 1, so the result is "100000000000000".
        For i = iLenA - 13 To 1 Step -14
            sTemp = LTrim(Str(Int(Mid(sA, i, 14)) + Int(Mid(sB, i, 14)) + iRes))
            iLenB = Len(sTemp)
            iRes = 0
            If iLenB < 14 Then
                sTemp = New String("0", 14 - iLenB) + sTemp
            End If
            sRes = Right(sTemp, 14) + sRes
            ' Fifteen characters means the sum reached 10^14. Right(…, 14) has already dropped the
            ' leading 1, which moves on as the carry.
            If iLenB = 15 Then
                iRes = 1
            End If
        Next
        If iRes <> 0 Then
            sRes = CStr(iRes) + sRes
        End If
        plus = StrTrim(sRes)
    End Function
#End Region

    '==================================Substraction Algorithm========================================
    Public Function StrSub(ByVal sA As String, ByVal sB As String) As String
        ' Subtracts sB from sA chunk by chunk with a borrow. It expects sA ≥ sB, which StrDiv and
        ' StrMod check before they call it. The padded width comes only from sA's length.
        Dim iLenA, iLenB, i As Short
        Dim sTemp As String
        Dim dbTemp As Double
        Dim iRes As Short
        Dim sRes As String
        If sB = "0" Or sB = "" Then
            StrSub = sA
            Exit Function
        End If
        iLenA = Len(sA)
        iLenB = Len(sB)
        sA = New String("0", 14 - iLenA Mod 14) + sA
        iLenA = Len(sA)
        sB = New String("0", iLenA - iLenB) + sB
        iLenB = iLenA
        For i = iLenA - 13 To 1 Step -14
            dbTemp = Int(Mid(sA, i, 14)) - Int(Mid(sB, i, 14)) - iRes
            ' A negative chunk borrows 10^14 from the next chunk to the left. For example,
            ' 100000000000000 − 1: the right chunk gives −1, becomes 99999999999999 and borrows;
            ' the left chunk gives 1−0−1=0, so the trimmed result is "99999999999999".
            If dbTemp < 0 Then
                iRes = 1
                dbTemp = dbTemp + 100000000000000.0
            Else
                iRes = 0
            End If

            sTemp = LTrim(Str(dbTemp))
            iLenB = Len(sTemp)
            sTemp = New String("0", 14 - iLenB) + sTemp
            sRes = Right(sTemp, 14) + sRes
        Next
        StrSub = StrTrim(sRes)
    End Function

    '==================================Multiplication Algorithm======================================
    Public Function multi(ByVal sA As String, ByVal sB As String) As String
        ' Computes sA×1 through sA×9 once. Then, for each digit of sB, it adds the matching
        ' multiple, shifted left by appending one zero per place from the right.
        Dim iLenB, iLenA, i, j, k As Short
        Dim sTemp, sRes As String
        Dim iRes As Short
        Dim psBuffer(9) As String
        If sB = "0" Or sB = "" Then
            multi = "0"
            Exit Function
        End If
        If sA = "0" Or sA = "" Then
            multi = "0"
            Exit Function
        End If

        ' iLenA is still 0 here, so exactly 14 zeros are prepended. Any leftover positions at the
        ' front that the chunk loop never reaches (fewer than 14) are therefore padding zeros.
        sA = New String("0", 14 - iLenA Mod 14) + sA
        iLenA = Len(sA)
        iLenB = Len(sB)
        For i = 1 To 9
            For j = iLenA - 13 To 1 Step -14
                ' chunk×i plus the carry is at most 9·(10^14−1)+8, so it has at most 15 digits and
                ' its first digit, 0 to 8, is the carry.
                sTemp = LTrim(Str(Int(Mid(sA, j, 14)) * i + iRes))
                k = Len(sTemp)
                iRes = 0
                If k < 14 Then
                    sTemp = New String("0", 14 - k) + sTemp
                End If
                psBuffer(i) = Right(sTemp, 14) + psBuffer(i)
                If k = 15 Then
                    iRes = CShort(Int(Left(sTemp, 1)))
                End If
            Next
            If iRes <> 0 Then
                psBuffer(i) = CStr(iRes) + psBuffer(i)
                iRes = 0
            End If
        Next
        ' For example, multi("12","34") adds row 4 ("48") and then row 3 with one zero appended
        ' ("360"), giving "408". Zero digits are skipped.
        For i = iLenB To 1 Step -1
            If Mid(sB, i, 1) <> "0" Then
                ' sRes starts as Nothing, which VB compares equal to "", so the first plus returns
                ' its second argument as is. Leading zeros in the rows stay until the final
                ' StrTrim.
                sRes = plus(sRes, psBuffer(Int(Mid(sB, i, 1))) + New String("0", iLenB - i))
            End If
        Next
        multi = StrTrim(sRes)
    End Function

    '==================================Division Algorithm=================================================
    Public Function StrDiv(ByVal sA As String, ByVal sB As String) As String
        ' Long division by shifted subtraction. It subtracts sB followed by dLen zeros as many
        ' times as fits and adds 10^dLen to the quotient each time.
        Dim iLenB As Short
        Dim dLen As Integer
        Dim sTempB, sTempK, sDividend As String
        Dim sRes As String
        sDividend = sA
        ' StrGT trims sB and the local sA in place. A divisor larger than the dividend gives "0".
        If StrGT(sB, sA) Then
            StrDiv = "0"
            Exit Function
        End If
        iLenB = Len(sB)
        While Not StrGT(sB, sDividend)
            ' A True Boolean counts as −1 here, so the shift is one place shorter when sB beats
            ' the dividend's leading digits. For example, 1000/3: "3">"1", so dLen=2 and 300 is
            ' taken 3 times; then 30 three times, then 3 three times, giving "333".
            dLen = Len(sDividend) - iLenB + StrGT(sB, Left(sDividend, iLenB))
            sTempB = sB + New String("0", dLen)
            sTempK = "1" + New String("0", dLen)
            ' Or evaluates both sides, and the StrGT call trims sDividend and sTempB in place, so
            ' the plain string equality compares both values without leading zeros.
            While StrGT(sDividend, sTempB) Or sDividend = sTempB
                sDividend = StrSub(sDividend, sTempB)
                sRes = plus(sRes, sTempK)
            End While
        End While
        StrDiv = sRes
    End Function

    '==================================Modulus Algorithm===================================================
    Public Function StrMod(ByVal sA As String, ByVal sB As String) As String
        ' Uses the same shifted subtraction as StrDiv without counting a quotient and returns what
        ' is left of the dividend.
        Dim iLenB As Short
        Dim sTempB, sDividend As String
        sDividend = sA
        iLenB = Len(sB)
        If StrGT(sB, sA) Then
            ' sA was trimmed in place by the StrGT call just above, so it comes back without
            ' leading zeros.
            StrMod = sA
            Exit Function
        End If
        While 1
            If Not StrGT(sB, sDividend) Then
                ' Uses the same shift rule as StrDiv. For example, 1000 mod 3 subtracts 300, then
                ' 30, then 3, each three times, leaving "1".
                sTempB = sB + New String("0", Len(sDividend) - iLenB + StrGT(sB, Left(sDividend, iLenB)))
                Do While StrGT(sDividend, sTempB) Or sDividend = sTempB
                    sDividend = StrSub(sDividend, sTempB)
                Loop
            Else
                StrMod = sDividend
                Exit Function
            End If
        End While
    End Function

    '==================================Powering Algorithm===================================================
    Public Function StrPow(ByVal sA As String, ByVal sB As String) As String
        ' Raises sA to sB by combining repeated squarings of sA.
        Dim i As Byte
        Dim psBuffer() As String
        Dim j As Integer
        Dim sRes As String
        Dim sExp As String
        If sB = "0" Then
            StrPow = "1"
            Exit Function
        End If
        If sB = "1" Then
            StrPow = sA
            Exit Function
        End If

        ' Finds the largest j, at most 10, with 2^j ≤ sB.
        For j = 10 To 0 Step -1
            sExp = LTrim(Str(2 ^ j))
            If StrGT(sB, sExp) Or sB = LTrim(Str(2 ^ j)) Then
                Exit For
            End If
        Next

        ' psBuffer(k) holds sA^(2^k), with each entry squaring the one before it.
        ReDim psBuffer(j)
        psBuffer(0) = sA

        For i = 1 To j
            psBuffer(i) = multi(psBuffer(i - 1), psBuffer(i - 1))
        Next

        sRes = "1"
        For j = 10 To 0 Step -1
            ' Multiplies psBuffer(j) in sB \ 2^j times and keeps the remainder. Above the j found
            ' earlier the count is 0, so the short array is never indexed there. For example, 13
            ' uses 8, 4 and 1.
            For i = 1 To Int(StrDiv(sB, LTrim(Str(2 ^ j))))
                sRes = multi(sRes, psBuffer(j))
            Next
            sB = StrMod(sB, LTrim(Str(2 ^ j)))
        Next
        StrPow = sRes
    End Function

    '==================================Increment Algorithm=================================================
    Public Function StrInc(ByVal sA As String) As String
        ' Adds 1 from the rightmost digit leftwards while the carry i is 1. For example, "199"
        ' gives "200", and "99" gives "100".
        Dim iLen As Integer
        Dim i, temp As Byte
        Dim buf As String
        iLen = Len(sA)
        buf = sA
        i = 1
        Do While i = 1
            temp = Int(Mid(sA, iLen, 1)) + i
            Mid(buf, iLen, 1) = CStr(temp Mod 10)
            iLen = iLen - 1
            ' Every digit has been used and a carry remains, so a new leading "1" is added.
            If iLen = 0 And temp >= 10 Then
                buf = "1" + buf
                StrInc = buf
                Exit Function
            End If
            i = Int((temp) / 10)
        Loop
        StrInc = buf
    End Function

    '==================================Decrement Algorithm=================================================
    Public Function StrDec(ByVal sA As String) As String
        ' Finds the rightmost non-zero digit, lowers it by 1, and turns every digit to its right
        ' into 9.
        Dim iLen, i As Integer
        Dim temp As Byte
        iLen = Len(sA)
        While iLen >= 1
            temp = Int(Mid(sA, iLen, 1))
            If temp > 0 Then
                Mid(sA, iLen, 1) = CStr(temp - 1)
                Exit While
            End If
            iLen = iLen - 1
        End While
        ' Only an all-zero string leaves iLen at 0, and that raises an error instead of returning
        ' a value.
        If iLen = 0 Then
            Err.Raise(-2147221404, , "Cannot deal with negative numbers!")
            Exit Function
        End If
        ' For example, "1000" becomes "0000" with iLen=1; positions 4 to 2 become 9, giving
        ' "0999", which trims to "999".
        For i = Len(sA) To iLen + 1 Step -1
            Mid(sA, i, 1) = "9"
        Next
        StrDec = StrTrim(sA)
    End Function

    '==================================String Compare Algorithm===============================================
    Public Function StrGT(ByRef sA As String, ByRef sB As String) As Boolean
        ' Trims both caller variables in place, then compares lengths, then character codes from
        ' the left. Equal values reach the end with the default False.
        Dim iLenA, iLenB, i, j, k As Short
        sA = StrTrim(sA)
        sB = StrTrim(sB)
        iLenA = Len(sA)
        iLenB = Len(sB)
        If iLenA > iLenB Then
            StrGT = True
            Return StrGT
        End If
        If iLenA < iLenB Then
            StrGT = False
            Return StrGT
        End If
        For i = 1 To iLenA
            j = Asc(Mid(sA, i, 1))
            k = Asc(Mid(sB, i, 1))
            If j > k Then
                StrGT = True
                Exit For
            End If
            If k > j Then
                StrGT = False
                Exit For
            End If
        Next
    End Function

    '==================================Trimming leading 0==========================================
    Public Function StrTrim(ByRef sA As String) As String
        ' An empty input returns "0" but leaves sA empty. Otherwise leading zeros are removed from
        ' the caller's variable itself, so "000" becomes "0".
        If Len(sA) = 0 Then
            StrTrim = "0"
            Exit Function
        End If
        While Left(sA, 1) = "0"
            sA = Right(sA, Len(sA) - 1)
        End While
        If sA = "" Then
            sA = "0"
        End If
        StrTrim = sA
    End Function

    '==================================Powering and applying modulus======================================
    Public Function StrPowMod(ByRef sA As String, ByRef sB As String,
ByRef sC As String) As String
        ' Recursive square-and-multiply: a^b mod c is (a^(b\2))² mod c, times a once more when b
        ' is odd. For example, 3^5 mod 7: 3^1→3, 3^2→9 mod 7=2, then 2²=4 and 4×3=12 mod 7=5.
        Dim sRes As String
        If sB = "0" Then
            ' An exponent of 0 returns "1" without reducing it by sC.
            StrPowMod = "1"
            Exit Function
        End If
        If sB = "1" Then
            StrPowMod = StrMod(sA, sC)
            Exit Function
        End If
        ' StrHalf pads the caller's sB with leading zeros in place. StrEven reads only the last
        ' digit, so the parity test is unaffected, and the recursive call receives StrHalf's
        ' trimmed result.
        sRes = StrPowMod(sA, StrHalf(sB), sC)
        sRes = StrMod(multi(sRes, sRes), sC)
        If StrEven(sB) Then
            StrPowMod = sRes
            Exit Function
        End If
        StrPowMod = StrMod(multi(sRes, sA), sC)
    End Function
    ''' <summary>
    ''' Multiplies by 2^sB in decimal.
    ''' </summary>
    Public Function StrShl(ByVal sA As String, ByVal sB As String) As String
        Return multi(sA, StrPow("2", sB))
    End Function
    ''' <summary>
    ''' Divides by 2^sB and drops the remainder.
    ''' </summary>
    Public Function StrShr(ByVal sA As String, ByVal sB As String) As String
        Return StrDiv(sA, StrPow("2", sB))
    End Function
    '==================================Divsion by 2 Algorithm=============================================
    Public Function StrHalf(ByRef sA As String) As String
        ' Halves 8 digits at a time from the left. An odd chunk passes 10^8 to the next chunk, so
        ' a chunk value never exceeds 199999999, which fits in an Integer.
        Dim iLen, i As Short
        Dim iNext As Integer
        Dim sTemp, sRes As String
        iLen = Len(sA)
        sA = New String("0", 8 - iLen Mod 8) + sA
        iLen = Len(sA)
        ' The For limit is evaluated once, so reusing iLen inside the loop does not change the
        ' number of passes. For example, "100000001" splits into 1 and 1; the first chunk gives 0
        ' and passes 10^8, the second gives 50000000.
        For i = 1 To iLen - 7 Step 8
            iNext = Int(Mid(sA, i, 8)) + iNext
            sTemp = LTrim(Str(iNext \ 2))
            iLen = Len(sTemp)
            If iLen < 8 Then
                sTemp = New String("0", 8 - iLen) + sTemp
            End If
            sRes = sRes + sTemp
            iNext = (iNext Mod 2) * 100000000
        Next
        StrHalf = StrTrim(sRes)
    End Function
    Public Function StrEven(ByRef sA As String) As Boolean
        ' Only the last digit is read, so leading zeros do not matter.
        StrEven = (Int(Right(sA, 1)) Mod 2 = 0)
    End Function
    '==================================Boolean Function=========================================================
    Public Function BooleanOperation(ByVal sA As String, ByVal sB As String, ByRef [Operator] As String) As String
        Dim iLenA, iLenB, i As Short
        Dim dex As Short
        Dim sRes As String
        iLenA = Len(sA)
        iLenB = Len(sB)
        If iLenA > iLenB Then
            sB = New String("0", iLenA - iLenB) + sB
            iLenB = iLenA
        ElseIf iLenA < iLenB Then
            sA = New String("0", iLenB - iLenA) + sA
            iLenA = iLenB
        End If
        ' Each character is read as its position in Digits. NOT flips only the low four bits.
        ' The shorter operand is left-padded with "0", and an unrecognised operator yields "0".
        For i = 1 To iLenA
            Select Case [Operator]
                Case "XOR"
                    ' For example, "A" (10) XOR "5" (5) gives 15, which is "F".
                    dex = (InStr(1, Digits, Mid(sA, i, 1), CompareMethod.Binary) - 1) Xor
                        (InStr(1, Digits, Mid(sB, i, 1), CompareMethod.Binary) - 1)
                    sRes = sRes + Mid(Digits, dex + 1, 1)
                Case "AND"
                    dex = (InStr(1, Digits, Mid(sA, i, 1), CompareMethod.Binary) - 1) And
                        (InStr(1, Digits, Mid(sB, i, 1), CompareMethod.Binary) - 1)
                    sRes = sRes + Mid(Digits, dex + 1, 1)
                Case "OR"
                    dex = (InStr(1, Digits, Mid(sA, i, 1), CompareMethod.Binary) - 1) Or
                        (InStr(1, Digits, Mid(sB, i, 1), CompareMethod.Binary) - 1)
                    sRes = sRes + Mid(Digits, dex + 1, 1)
                Case "NOT"
                    dex = (InStr(1, Digits, Mid(sA, i, 1), CompareMethod.Binary) - 1) Xor 15
                    sRes = sRes + Mid(Digits, dex + 1, 1)
            End Select
        Next
        BooleanOperation = StrTrim(sRes)
    End Function
    '=========================ENG=1=La Geometrie Dans L Espace==========================================
    Public Function apot(ByVal a As Double, ByVal nc As Double) As Double
        ' a/(2·tan(π/nc)), the apothem of a regular nc-sided polygon with side a. For example, a=6
        ' and nc=4 give 3.
        apot = (0.5) * a * 1 / Math.Tan(Math.PI / nc)
    End Function
    Public Function apr(ByVal a As Double, ByVal nc As Double) As Double
        ' nc·a²/(4·tan(π/nc)), the polygon's area. For example, a=6 and nc=4 give 36.
        apr = (0.25) * (a ^ 2) * nc * 1 / Math.Tan(Math.PI / nc)
    End Function
    Public Function atpr(ByVal a As Double, ByVal b As Double, ByVal nc As Double) As Double
        ' Half the perimeter times √(apothem²+b²), plus the base area: the total surface of a
        ' regular pyramid of height b. For example, a=6, b=4 and nc=4 give 12×5+36=96.
        atpr = a * nc * 1 / 2 * Math.Sqrt((apot(a, nc)) ^ 2 + b ^ 2) + apr(a, nc)
    End Function
    Public Function cdr(ByVal a As Double) As Double
        ' Degrees to radians.
        cdr = (a * Math.PI) / 180
    End Function
    Public Function crd(ByVal a As Double) As Double
        ' Radians to degrees.
        crd = (a * 180) / Math.PI
    End Function
    Public Function Sinc(ByVal a As Double) As Double
        ' Takes the angle in degrees. Rounding to six decimals turns tiny residues, such as the
        ' sine of 180°, into 0, and Math.Round rounds exact midpoints to even.
        Sinc = Math.Round(Math.Sin(cdr(a)), 6)
    End Function
    Public Function Cosc(ByVal a As Double) As Double
        Cosc = Math.Round(Math.Cos(cdr(a)), 6)
    End Function
    Public Function Tanc(ByVal a As Double) As Double
        Tanc = Math.Round(Math.Tan(cdr(a)), 6)
    End Function
    Public Function Rou(ByVal a As Double) As Double
        ' Six decimals, with exact midpoints rounded to even.
        Rou = Math.Round(a, 6)
    End Function
    Public Function pgcd(ByVal a, ByVal b)
        ' The parameters are untyped, so they arrive as Object. This is Euclid's algorithm; for
        ' example, 12 and 18 swap, then the remainders 6 and 0 leave a=6.
        Dim r As Long 'On déclare une variable qui va stocker le reste
        r = a Mod b 'Calcul du reste
        If r = 0 Then Return b
        If b > a Then
            Dim temp1 As Long
            temp1 = a
            a = b
            b = temp1
        End If
        Do Until r = 0 'Si le reste est nul, on a le pgcd
            r = a Mod b 'Calcul du reste
            a = b 'Dans le cas contraire, b devient le nouveau numérateur
            b = r 'Le reste devient le nouveau dénominateur
        Loop
        Return a 'On retourne le numérateur qui est le pgcd
    End Function
    Public Function ppcm(ByVal a As Double, ByVal b As Double) As Double
        ' The product is computed in Double before dividing by the gcd. For example, 4 and 6 give
        ' 24/2=12.
        Return (a * b) / pgcd(a, b)
    End Function

End Module
