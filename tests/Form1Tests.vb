''' <summary>
''' Drives Form1 as a user would: Run fills the fields, picks the operation by its list text,
''' asserts that the pick took, clicks equals and reads the result box, so each case also proves the
''' list holds that exact name. Each window is shown first, because PerformClick raises Click only
''' on a selectable control. The cases pin down these rules: text that is not a whole number counts
''' as zero (12abc + 5 gives 5), dividing by zero gives quotient 0 with the dividend as remainder,
''' and a remainder takes the dividend's sign (-427125 / 99 gives -4314 remainder -39).
''' </summary>
Public Class Form1Tests
    'Fills the fields, chooses the operation and clicks "=", as a user of the window does.
    Private Shared Function Run(ByVal Window As Form1, ByVal Operation As String, ByVal A As String, Optional ByVal B As String = "", Optional ByVal C As String = "") As String
        Window.TextA.Text = A
        Window.TextB.Text = B
        Window.TextC.Text = C
        Window.ComboOperation.SelectedItem = Operation
        Assert.Equal(Operation, Window.ComboOperation.Text)
        Window.ButtonEquals.PerformClick()
        Return Window.TextResult.Text
    End Function

    <Theory>
    <InlineData("A + B", "-123456789", "98765432101", "", "98641975312")>
    <InlineData("A + B", "12abc", "5", "", "5")>
    <InlineData("A + B", "9999", "1", "", "10000")>
    <InlineData("A - B", "12345", "-678901234", "", "678913579")>
    <InlineData("A * B", "-123456789012345", "-98765", "", "12193209766804253925")>
    <InlineData("A / B", "1000000007", "12345", "", "81004 remainder 5627")>
    <InlineData("A / B", "12345", "7", "", "1763 remainder 4")>
    <InlineData("A / B", "251", "659", "", "0 remainder 251")>
    <InlineData("A / B", "123", "0", "", "0 remainder 123")>
    <InlineData("A / B", "-427125", "99", "", "-4314 remainder -39")>
    <InlineData("A ^ B", "-7", "5", "", "-16807")>
    <InlineData("A!", "25", "", "", "15511210043330985984000000")>
    <InlineData("Square root of A", "123456789", "", "", "11111 remainder 2468")>
    <InlineData("A mod B", "123456789012345678901", "97", "", "31")>
    <InlineData("A ^ B mod C", "4", "13", "497", "445")>
    <InlineData("A + 1", "1999", "", "", "2000")>
    <InlineData("A - 1", "1000", "", "", "999")>
    <InlineData("A - 1", "0", "", "", "Cannot deal with negative numbers!")>
    <InlineData("A > B", "100", "99", "", "True")>
    <InlineData("A << B", "5", "4", "", "80")>
    <InlineData("A << B", "3", "3", "", "24")>
    <InlineData("A >> B", "1000", "3", "", "125")>
    <InlineData("A XOR B", "9A", "3F", "", "A5")>
    <InlineData("A AND B", "9A", "3F", "", "1A")>
    <InlineData("A OR B", "9A", "3F", "", "BF")>
    <InlineData("NOT A", "5A", "", "", "A5")>
    <InlineData("gcd(A, B)", "462", "1071", "", "21")>
    <InlineData("lcm(A, B)", "4", "6", "", "12")>
    <InlineData("Apothem (side A, C sides)", "2", "", "4", "1")>
    <InlineData("Polygon area (side A, C sides)", "2", "", "4", "4")>
    <InlineData("Pyramid total area (side A, height B, C sides)", "6", "4", "4", "96")>
    <InlineData("sin A", "30", "", "", "0.5")>
    <InlineData("cos A", "60", "", "", "0.5")>
    <InlineData("tan A", "45", "", "", "1")>
    <InlineData("A degrees to radians", "180", "", "", "3.141593")>
    <InlineData("A radians to degrees", "1", "", "", "57.29578")>
    <InlineData("SHA-256 of A", "abc", "", "", "ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad")>
    <InlineData("SHA-384 of A", "abc", "", "", "cb00753f45a35e8bb5a03d699ac65007272c32ab0eded1631a8b605a43ff5bed8086072ba1e7cc2358baeca134c825a7")>
    <InlineData("SHA-512 of A", "abc", "", "", "ddaf35a193617abacc417349ae20413112e6fa4e89a97ea20a9eeee64b55d39a2192992a274fc1a836ba3c23a3feebbd454d4423643ce80e2a9ac94fa54ca49f")>
    Public Sub TheWindowShowsTheResultOfEachOperation(Operation As String, A As String, B As String, C As String, Expected As String)
        Using Window As New Form1()
            Window.Show()
            Assert.Equal(Expected, Run(Window, Operation, A, B, C))
        End Using
    End Sub

    <Fact>
    Public Sub DecryptInTheWindowGivesBackTheEncryptedText()
        Using Window As New Form1()
            Window.Show()
            Dim Tekst = "Poly Calcul Pro: 1 + 1 = 2!"
            Dim Encrypted = Run(Window, "Encrypt A", Tekst)
            Assert.NotEqual(Tekst, Encrypted)
            Assert.Equal(Tekst, Run(Window, "Decrypt A", Encrypted))
        End Using
    End Sub
End Class
