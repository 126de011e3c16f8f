Imports System.Security.Cryptography
Imports System.Text

Module Module4
    'Functions that compute SHA-256, SHA-384 and SHA-512 hashes of a string of ASCII characters.
    Function string1(ByVal FileContent As String) As Byte()
        Dim sha As New SHA256Managed()
        Return sha.ComputeHash(Encoding.ASCII.GetBytes(FileContent))
    End Function

    Function string2(ByVal FileContent As String) As Byte()
        Dim sha As New SHA384Managed()
        Return sha.ComputeHash(Encoding.ASCII.GetBytes(FileContent))
    End Function

    Function MD5string2(ByVal FileContent As String) As Byte()
        Dim sha As New SHA512Managed()
        Return sha.ComputeHash(Encoding.ASCII.GetBytes(FileContent))
    End Function

    Function ByteArrayToString(ByVal Value As Byte()) As String
        Dim sb As New StringBuilder(Value.Length)
        Dim i As Integer
        For i = 0 To Value.Length - 1
            sb.Append(Value(i).ToString("X2"))
        Next i
        Return sb.ToString()
    End Function

    Function MD5string(ByVal MD5string1 As String) As String
        Return ByteArrayToString(MD5string2(MD5string1)).ToLower()
    End Function

    Function str1(ByVal str12 As String) As String
        Return ByteArrayToString(string1(str12)).ToLower()
    End Function

    Function str2(ByVal str12 As String) As String
        Return ByteArrayToString(string2(str12)).ToLower()
    End Function
End Module
