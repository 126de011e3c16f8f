Module Module2
    'Максимальный индекс элементов массивов, в которых хранятся большие целые числа.
    Public Const MaxLength As Short = 20000
    'Длины (количество используемых элементов) массивов Pom0, Pom1, ..., Pom7.
    Dim LengthPom0, LengthPom1, LengthPom2, LengthPom3, LengthPom4, LengthPom5, LengthPom6, LengthPom7 As Integer

    'Переменные Pom0, Pom1, ..., Pom7 используются для хранения результатов промежуточных вычислений.
    Dim Pom0(MaxLength) As Integer
    Dim Pom1(MaxLength) As Integer
    Dim Pom2(MaxLength) As Integer
    Dim Pom3(MaxLength) As Integer
    Dim Pom4(MaxLength) As Integer
    Dim Pom5(MaxLength) As Integer
    Dim Pom6(MaxLength) As Integer
    Dim Pom7(MaxLength) As Integer
    'Переменные K1, K10, K100, K200, K10000 используются для хранения констант 1, 10, 100, 200 и 10000.
    Dim K1(MaxLength) As Integer
    Dim K10(MaxLength) As Integer
    Dim K100(MaxLength) As Integer
    Dim K200(MaxLength) As Integer
    Dim K10000(MaxLength) As Integer

    'Пусть a и b целые числа. Если |a| > |b|, то вычисляетcя 1. Если |a| = |b|, то вычисляется 0. Если |a| < |b|, то вычисляется -1.
    'Функция сравнения двух целых чисел по модулю.
    Function CompareB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer) As Integer
        Dim i, RazlikaDuzina As Integer
        RazlikaDuzina = LengthA - LengthB
        If RazlikaDuzina < 0 Then
            CompareB = -1
        ElseIf RazlikaDuzina = 0 Then
            CompareB = 0
            For i = 1 To LengthA
                Select Case a(LengthA - i + 1) - b(LengthA - i + 1)
                    Case Is < 0
                        CompareB = -1
                        Exit For
                    Case Is > 0
                        CompareB = 1
                        Exit For
                End Select
            Next i
        ElseIf RazlikaDuzina > 0 Then
            CompareB = 1
        End If
    End Function

    'Превращает массив в строковую переменную.
    Function BigNumberToText(ByRef c() As Integer, ByRef Length As Integer) As String
        Dim s As String, i As Integer
        If c(0) = -1 Then
            s = "-"
        Else
            s = ""
        End If
        s = s & Microsoft.VisualBasic.Compatibility.VB6.Format(c(Length), "0")
        For i = Length - 1 To 1 Step -1
            s = s & Microsoft.VisualBasic.Compatibility.VB6.Format(c(i), "0000")
        Next i
        BigNumberToText = s
    End Function

    'Превращает строковую переменную в массив.
    Sub TextToBigNumber(ByRef Tekst As String, ByRef a() As Integer, ByRef LengthA As Integer)
        'Tekst - строка из цифр, которая может начинаться со знака + или -. Знак записывается в a(0) (0 или -1).
        'Каждые 4 цифры строки, начиная с конца, записываются в один элемент массива a, начиная с a(1).
        'Если строка не является большим целым числом, то получается число 0.
        Dim i, DuzinaNiza, DuzinaTeksta, Ostatak As Integer, Tekst1 As String
        Tekst1 = Microsoft.VisualBasic.Trim(Tekst)
        If IsItBigNumber(Tekst1) Then
            a(0) = 0

            If Microsoft.VisualBasic.Left(Tekst1, 1) = "+" Then
                Tekst1 = Microsoft.VisualBasic.Right(Tekst1, Microsoft.VisualBasic.Len(Tekst1) - 1)
            End If

            If Microsoft.VisualBasic.Left(Tekst1, 1) = "-" Then
                Tekst1 = Microsoft.VisualBasic.Right(Tekst1, Microsoft.VisualBasic.Len(Tekst1) - 1)
                a(0) = -1
            End If

            DuzinaTeksta = Microsoft.VisualBasic.Len(Tekst1)
            If (DuzinaTeksta \ 4) * 4 = DuzinaTeksta Then
                LengthA = DuzinaTeksta \ 4
                For i = 1 To LengthA
                    a(i) = Microsoft.VisualBasic.Mid(Tekst1, DuzinaTeksta - i * 4 + 1, 4)
                Next i
            Else
                LengthA = DuzinaTeksta \ 4 + 1
                Ostatak = DuzinaTeksta Mod 4
                For i = 1 To LengthA - 1
                    a(i) = Microsoft.VisualBasic.Mid(Tekst1, DuzinaTeksta - i * 4 + 1, 4)
                Next i
                a(LengthA) = Microsoft.VisualBasic.Mid(Tekst1, 1, Ostatak)
            End If
        Else
            a(1) = 0
            LengthA = 1
        End If
    End Sub

    'Вычисляет c = |a| - |b|. Знак результата записывается в c(0).
    Sub MinusB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer)
        Dim Razlika As Integer
        Razlika = CompareB(a, LengthA, b, LengthB)
        If Razlika < 0 Then
            MinusBV(b, LengthB, a, LengthA, c, LengthC)
            c(0) = -1
        ElseIf Razlika = 0 Then
            c(1) = 0
            LengthC = 1
            c(0) = 0
        ElseIf Razlika > 0 Then
            MinusBV(a, LengthA, b, LengthB, c, LengthC)
            c(0) = 0
        End If
    End Sub


    'Следующая функция определяет, является ли текстовая переменная большим числом. Если является, то возвращается функция TRUE, в противном - False.
    Function IsItBigNumber(ByRef Ulaz As String) As Boolean ' 'Ulaz-строка.
        Dim a, Tekst1 As String, i, j, k As Integer
        k = 300
        Tekst1 = Microsoft.VisualBasic.Left(Ulaz, k)
        If Microsoft.VisualBasic.IsNumeric(Tekst1) Then
            If Microsoft.VisualBasic.InStr(1, Tekst1, "e", CompareMethod.Text) > 0 Then
                j = 0
            ElseIf Microsoft.VisualBasic.InStr(1, Tekst1, ".", CompareMethod.Text) > 0 Then
                j = 0
            ElseIf Microsoft.VisualBasic.InStr(1, Tekst1, ",", CompareMethod.Text) > 0 Then
                j = 0
            Else
                j = 1
            End If
        Else
            j = 0
        End If
        If j = 1 Then
            For i = 1 To Microsoft.VisualBasic.Len(Ulaz) \ k
                Tekst1 = Microsoft.VisualBasic.Mid(Ulaz, k * i, k)
                If Microsoft.VisualBasic.IsNumeric(Tekst1) Then
                    If Microsoft.VisualBasic.InStr(1, Tekst1, "e", CompareMethod.Text) > 0 Then
                        j = 0
                    ElseIf Microsoft.VisualBasic.InStr(1, Tekst1, ".", CompareMethod.Text) > 0 Then
                        j = 0
                    ElseIf Microsoft.VisualBasic.InStr(1, Tekst1, ",", CompareMethod.Text) > 0 Then
                        j = 0
                    ElseIf Microsoft.VisualBasic.InStr(1, Tekst1, "-", CompareMethod.Text) > 0 Then
                        j = 0
                    ElseIf Microsoft.VisualBasic.InStr(1, Tekst1, "+", CompareMethod.Text) > 0 Then
                        j = 0
                    Else
                        j = 1
                    End If
                Else
                    j = 0
                End If
                If j = 0 Then Exit For
            Next i
        End If
        IsItBigNumber = j
    End Function

    'Пусть a, b целые числа. Вычисляется c = a + b с учетом знаков a(0) и b(0).
    Sub AddBSigned(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer)
        If a(0) = 0 And b(0) = 0 Then
            AddB(a, LengthA, b, LengthB, c, LengthC)
            c(0) = 0
        End If
        If a(0) < 0 And b(0) < 0 Then
            AddB(a, LengthA, b, LengthB, c, LengthC)
            c(0) = -1
        End If
        If a(0) = 0 And b(0) < 0 Then _
            MinusB(a, LengthA, b, LengthB, c, LengthC)
        If a(0) < 0 And b(0) = 0 Then _
            MinusB(b, LengthB, a, LengthA, c, LengthC)
    End Sub

    'Пусть a, b целые числа. Вычисляется c = a - b с учетом знаков a(0) и b(0).
    Sub MinusBSigned(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer)
        If a(0) = 0 And b(0) = 0 Then MinusB(a, LengthA, b, LengthB, c, LengthC)
        If a(0) < 0 And b(0) < 0 Then _
            MinusB(b, LengthB, a, LengthA, c, LengthC)
        If a(0) = 0 And b(0) < 0 Then
            AddB(a, LengthA, b, LengthB, c, LengthC)
            c(0) = 0
        End If
        If a(0) < 0 And b(0) = 0 Then
            AddB(b, LengthB, a, LengthA, c, LengthC)
            c(0) = -1
        End If
    End Sub

    'Умножение с учетом знака.
    Sub MultBSigned(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer)
        'Пусть a, b целые числа. Вычисляется c = a * b.
        'Если знаки чисел a и b одни и те же, то a * b = + c. Если знаки чисел a и b не одинаковы, то = -c.
        Dim SignA, SignB As Integer
        SignA = a(0)
        SignB = b(0)
        MultB(a, LengthA, b, LengthB, c, LengthC)
        If SignA = 0 And SignB = 0 Or SignA < 0 And SignB < 0 Then
            c(0) = 0
        ElseIf LengthC = 1 And c(1) = 0 Then
            c(0) = 0
        Else
            c(0) = -1
        End If
    End Sub

    'Следующая процедура присваивает элементам массива b, индекс которых меньше или равен LengthA, значения a(i). Причем LengthB=LengthA.
    Sub CopyB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer)
        'Пусть a, b целые числа.  Переменная a присваивается b. b = a;
        Dim i As Integer
        LengthB = LengthA
        For i = 0 To LengthA
            b(i) = a(i)
        Next
    End Sub

    'Деление с учетом знака.
    Sub DivBSigned(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer, ByRef d() As Integer, ByRef LengthD As Integer)
        'Пусть a, b целые числа. Вычисляется c = a \ b.
        'Если знаки чисел a и b одни и те же, то a \ b = + c. Если знаки чисел a и b не одинаковы, то = -c.
        DivB(a, LengthA, b, LengthB, c, LengthC, d, LengthD)
        If LengthD > 1 Or d(1) > 0 Then d(0) = a(0)
        If a(0) = 0 And b(0) = 0 Or a(0) < 0 And b(0) < 0 Then
            c(0) = 0
        ElseIf LengthC = 1 And c(1) = 0 Then
            c(0) = 0
        Else
            c(0) = -1
        End If
    End Sub

    Sub DivB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer, ByRef d() As Integer, ByRef LengthD As Integer)
        'Пусть a, b целые числа. Число a делится нацело на b, a = b*c+d. При b = 0 получается c = 0 и d = a.
        TextToBigNumber("0", d, LengthD)
        If LengthB = 1 And b(1) = 0 Then
            c(1) = 0
            LengthC = 1
            c(0) = 0
            CopyB(a, LengthA, d, LengthD)
            Exit Sub
        End If
        If LengthB = 1 And b(1) = 1 Then
            CopyB(a, LengthA, c, LengthC)
            Exit Sub
        End If
        If LengthA = 1 And a(1) = 0 Then
            c(1) = 0
            LengthC = 1
            c(0) = 0
            Exit Sub
        End If
        Dim Razlika As Integer
        Razlika = CompareB(a, LengthA, b, LengthB)
        If Razlika < 0 Then
            c(1) = 0
            LengthC = 1
            c(0) = 0
            CopyB(a, LengthA, d, LengthD)
        ElseIf Razlika = 0 Then
            c(1) = 1
            LengthC = 1
            c(0) = 0
        ElseIf Razlika > 0 Then
            DivBInt(a, LengthA, b, LengthB, c, LengthC, d, LengthD)
        End If
    End Sub

    Sub DivBInt(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer, ByRef d() As Integer, ByRef LengthD As Integer)
        'Пусть a, b целые числа. Число a делится нацело на b, a = b * c + d. Деление выполняется по десятичным цифрам числа a.
        Dim i, Cifra, DuzinaTeksta, DuzinaTeksta2 As Integer, Tekst1, Tekst2, Tekst3, Tekst4 As String
        'Переменная Cifra - очередная цифра частного.
        'Константа K10=10 используется для умножения на 10.
        'Остаток Pom2 переносится к следующей цифре по формуле Pom2 = 10 * Pom2 + цифра: 10 * Pom2 = Pom2 * K10.
        'Переменные Tekst1, Tekst2 содержат записи чисел a и b. Tekst4 - очередная часть делимого, Tekst3 - запись частного.
        K10(1) = 10
        Tekst1 = BigNumberToText(a, LengthA)
        If Microsoft.VisualBasic.Left(Tekst1, 1) = "-" Then Tekst1 = Microsoft.VisualBasic.Right(Tekst1, Microsoft.VisualBasic.Len(Tekst1) - 1)
        Tekst2 = BigNumberToText(b, LengthB)
        If Microsoft.VisualBasic.Left(Tekst1, 1) = "-" Then Tekst1 = Microsoft.VisualBasic.Right(Tekst1, Microsoft.VisualBasic.Len(Tekst1) - 1)
        'В записи Tekst3 & Format(Cifra, "0") используется конкатенация текстовых переменных.
        DuzinaTeksta = Microsoft.VisualBasic.Len(Tekst1)
        DuzinaTeksta2 = Microsoft.VisualBasic.Len(Tekst2)
        Cifra = 0
        ' Get a substring of Tekst1 from the beginning of the text
        Tekst4 = Microsoft.VisualBasic.Left(Tekst1, DuzinaTeksta2)
        TextToBigNumber(Tekst4, Pom2, LengthPom2)
        Do While CompareB(Pom2, LengthPom2, b, LengthB) >= 0
            Cifra = Cifra + 1
            MinusBV(Pom2, LengthPom2, b, LengthB, Pom3, LengthPom3)
            CopyB(Pom3, LengthPom3, Pom2, LengthPom2)
        Loop
        Tekst3 = Microsoft.VisualBasic.Compatibility.VB6.Format(Cifra, "0")
        'Для каждой следующей цифры числа a вычисляется очередная цифра частного; в Pom2 остается остаток d.
        For i = 1 To DuzinaTeksta - DuzinaTeksta2
            Cifra = 0
            MultB(Pom2, LengthPom2, K10, 1, Pom1, LengthPom1)
            Tekst4 = Microsoft.VisualBasic.Mid(Tekst1, DuzinaTeksta2 + i, 1)
            TextToBigNumber(Tekst4, Pom2, LengthPom2)
            BigNumberToText(Pom1, LengthPom1)
            BigNumberToText(Pom2, LengthPom2)
            AddB(Pom1, LengthPom1, Pom2, LengthPom2, Pom3, LengthPom3)
            CopyB(Pom3, LengthPom3, Pom2, LengthPom2)
            Do While CompareB(Pom2, LengthPom2, b, LengthB) >= 0
                Cifra = Cifra + 1
                MinusBV(Pom2, LengthPom2, b, LengthB, Pom3, LengthPom3)
                CopyB(Pom3, LengthPom3, Pom2, LengthPom2)
            Loop
            Tekst3 = Tekst3 & Microsoft.VisualBasic.Compatibility.VB6.Format(Cifra, "0")
        Next i
        CopyB(Pom2, LengthPom2, d, LengthD)
        TextToBigNumber(Tekst3, c, LengthC)
        If c(LengthC) = 0 Then LengthC = LengthC - 1
    End Sub

    'Вычисляет c = a + b для неотрицательных больших целых a и b. Каждый элемент массива хранит 4 десятичные цифры (основание 10000).
    Sub AddB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer)
        'Переменная d - перенос в следующий разряд.
        Dim d As Integer = 0
        Dim i, e, j As Integer
        'Если i>LengthB, то b(i)=0.
        If LengthA > LengthB Then
            LengthC = LengthA + 1
            For i = 1 To LengthB
                c(i) = a(i) + b(i) + d
                d = c(i) \ 10000
                c(i) = c(i) Mod 10000
            Next i

            j = LengthB + 1

            While d > 0 And j <= LengthA
                c(j) = a(j) + d
                d = c(j) \ 10000
                c(j) = c(j) Mod 10000
                j = j + 1
            End While

            If j > LengthA Then
                c(j) = d
            Else
                For e = j To LengthA
                    c(e) = a(e)
                Next e
                c(LengthA + 1) = 0
            End If
        Else
            LengthC = LengthB + 1
            For i = 1 To LengthA
                c(i) = a(i) + b(i) + d
                d = c(i) \ 10000
                c(i) = c(i) Mod 10000
            Next i
            j = LengthA + 1

            While d > 0 And j <= LengthB
                c(j) = b(j) + d
                d = c(j) \ 10000
                c(j) = c(j) Mod 10000
                j = j + 1
            End While

            If j > LengthB Then
                c(j) = d
            Else
                For e = j To LengthB
                    c(e) = b(e)
                Next e
                c(LengthB + 1) = 0
            End If
        End If
        If c(LengthC) = 0 Then LengthC = LengthC - 1
    End Sub

    'Вычисляет c = a - b для неотрицательных больших целых a и b при условии a >= b.
    Sub MinusBV(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer) '
        'Переменная d - заем из следующего разряда.
        Dim d As Integer = 0
        Dim i, e As Integer, f As Integer
        LengthC = LengthA
        For i = 1 To LengthB
            c(i) = a(i) - b(i) - d
            If c(i) < 0 Then
                c(i) = c(i) + 10000
                d = 1
            Else
                d = 0
            End If
        Next i

        e = LengthB + 1
        Do While d > 0 And e <= LengthA
            c(e) = a(e) - d
            If c(e) < 0 Then
                c(e) = c(e) + 10000
                d = 1
            Else
                d = 0
            End If
            e = e + 1
        Loop

        If e > LengthA Then
            c(e) = d
        Else
            For f = e To LengthA
                c(f) = a(f)
            Next
        End If

        Do Until c(LengthC) <> 0 Or LengthC = 1
            LengthC = LengthC - 1
        Loop
    End Sub

    'Возведение большого целого числа a в неотрицательную целую степень PowerB: c = a^PowerB.
    Sub PowerB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef PowerB As Integer, ByRef c() As Integer, ByRef LengthC As Integer)
        Dim i As Integer
        c(1) = 1
        LengthC = 1
        c(0) = 0
        For i = 1 To PowerB
            MultBSigned(a, LengthA, c, LengthC, c, LengthC)
        Next
    End Sub

    'Вычисляет c = a * b для неотрицательных больших целых a и b умножением "столбиком" по основанию 10000.
    'Произведение a(i) * b(j) добавляется в разряд i + j - 1, перенос - в разряд i + j. Результат собирается в Pom0.
    Sub MultB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef b() As Integer, ByRef LengthB As Integer, ByRef c() As Integer, ByRef LengthC As Integer) '
        If (LengthB = 1 And b(1) = 0) Or (LengthA = 1 And a(1) = 0) Then
            c(1) = 0
            LengthC = 1
            c(0) = 0
            Exit Sub
        End If

        If LengthB = 1 And b(1) = 1 Then
            CopyB(a, LengthA, c, LengthC)
            Exit Sub
        End If

        If LengthA = 1 And a(1) = 1 Then
            CopyB(b, LengthB, c, LengthC)
            Exit Sub
        End If

        Dim d As Integer = 0
        Dim i, j As Integer
        For i = 1 To LengthA + LengthB
            Pom0(i) = 0
        Next i

        For j = 1 To LengthB
            For i = 1 To LengthA
                Pom0(j + i - 1) = Pom0(j + i - 1) + a(i) * b(j)
                d = Pom0(j + i - 1) \ 10000
                Pom0(j + i - 1) = Pom0(j + i - 1) Mod 10000
                Pom0(j + i) = Pom0(j + i) + d
            Next
        Next j

        LengthPom0 = LengthA + LengthB

        Do Until Pom0(LengthPom0) <> 0 Or LengthPom0 = 1
            LengthPom0 = LengthPom0 - 1
        Loop

        CopyB(Pom0, LengthPom0, c, LengthC)
    End Sub

    Sub Factorial(ByRef Ulaz As Integer, ByRef c() As Integer, ByRef LengthC As Integer) 'Factorial.
        'В следующей записи - n!=n*(n-1)*(n-2)*...*2*1.
        Dim i As Integer
        c(1) = 1
        LengthC = 1
        c(0) = 0
        For i = 2 To Ulaz
            Pom4(1) = i
            LengthPom4 = 1
            MultB(c, LengthC, Pom4, LengthPom4, c, LengthC)
        Next i
    End Sub

    'Следующая процедура вычисляет целую часть квадратного корня из большого неотрицательного целого числа (по формуле (10*c + x)^2 = 100*c^2 + (20*c + x)*x). Для отрицательного числа получается 0.
    'Переменные Pom4, Pom5, Pom6, Pom7 используются для хранения результатов промежуточных вычислений, K100, K200, K1, K10000 - для констант 100, 200, 1, 10000.
    Sub SqrtB(ByRef a() As Integer, ByRef LengthA As Integer, ByRef c() As Integer, ByRef LengthC As Integer, ByRef d() As Integer, ByRef LengthD As Integer)
        'Параметр a - подкоренное выражение (целое число), c - целая часть квадратного корня из a, d = a - c^2 - остаток.
        Dim i, Razlika As Integer
        For i = 0 To MaxLength
            Pom4(i) = 0
            Pom5(i) = 0
            Pom6(i) = 0
            Pom7(i) = 0
            d(i) = 0
        Next
        LengthPom4 = 1
        LengthPom5 = 1
        LengthPom6 = 1
        LengthPom7 = 1
        LengthD = 1
        K100(1) = 100
        K200(1) = 200
        K10000(2) = 1
        K1(1) = 1
        If a(0) = 0 Then
            Razlika = Int(System.Math.Sqrt(a(LengthA)))
            c(1) = Razlika
            c(0) = 0
            LengthC = 1
            d(1) = a(LengthA) - Razlika * Razlika
            LengthD = 1
            For i = LengthA - 1 To 1 Step -1
                MultB(d, LengthD, K10000, 2, d, LengthD)
                d(1) = a(i)
                BigNumberToText(d, LengthD)
                MultB(c, LengthC, K200, 1, Pom4, LengthPom4)
                BigNumberToText(Pom4, LengthPom4)
                DivB(d, LengthD, Pom4, LengthPom4, Pom5, LengthPom5, Pom7, LengthPom7)
                BigNumberToText(Pom5, LengthPom5)
                AddB(Pom5, LengthPom5, Pom4, LengthPom4, Pom4, LengthPom4)
                BigNumberToText(Pom4, LengthPom4)
                MultB(Pom5, LengthPom5, Pom4, LengthPom4, Pom6, LengthPom6)
                BigNumberToText(Pom6, LengthPom6)
                Do While CompareB(d, LengthD, Pom6, LengthPom6) < 0 And Pom5(1) > 0
                    MinusB(Pom4, LengthPom4, K1, 1, Pom4, LengthPom4)
                    BigNumberToText(Pom4, LengthPom4)
                    MinusB(Pom5, LengthPom5, K1, 1, Pom5, LengthPom5)
                    BigNumberToText(Pom5, LengthPom5)
                    MultB(Pom5, LengthPom5, Pom4, LengthPom4, Pom6, LengthPom6)
                    BigNumberToText(Pom6, LengthPom6)
                Loop
                MinusB(d, LengthD, Pom6, LengthPom6, d, LengthD)
                BigNumberToText(d, LengthD)
                MultB(c, LengthC, K100, 1, c, LengthC)
                BigNumberToText(c, LengthC)
                AddB(c, LengthC, Pom5, LengthPom5, c, LengthC)
                BigNumberToText(c, LengthC)
            Next i
        Else
            c(1) = 0
            c(0) = 0
            LengthC = 1
        End If
    End Sub
End Module
