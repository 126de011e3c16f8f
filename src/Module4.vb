Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Hashes ASCII text with SHA-256, SHA-384 or SHA-512, returning either the raw digest or a
''' lowercase hex string; each String function feeds its Hash function into ByteArrayToString.
''' </summary>
Module Module4
    'Functions that compute SHA-256, SHA-384 and SHA-512 hashes of a string of ASCII characters.
    Function SHA256Hash(ByVal Text As String) As Byte()
        Dim sha As New SHA256Managed()
        ' Encoding.ASCII turns each character above code 127 into a question mark before hashing,
        ' so such inputs can share a digest.
        Return sha.ComputeHash(Encoding.ASCII.GetBytes(Text))
    End Function

    Function SHA384Hash(ByVal Text As String) As Byte()
        Dim sha As New SHA384Managed()
        Return sha.ComputeHash(Encoding.ASCII.GetBytes(Text))
    End Function

    Function SHA512Hash(ByVal Text As String) As Byte()
        Dim sha As New SHA512Managed()
        Return sha.ComputeHash(Encoding.ASCII.GetBytes(Text))
    End Function

    Function ByteArrayToString(ByVal Value As Byte()) As String
        Dim sb As New StringBuilder(Value.Length)
        Dim i As Integer
        For i = 0 To Value.Length - 1
            ' X2 writes two zero-padded uppercase hex digits per byte, so 10 becomes 0A.
            sb.Append(Value(i).ToString("X2"))
        Next i
        Return sb.ToString()
    End Function

    Function SHA512String(ByVal Text As String) As String
        ' A 64-byte digest becomes 128 lowercase hex characters.
        Return ByteArrayToString(SHA512Hash(Text)).ToLower()
    End Function

    Function SHA256String(ByVal Text As String) As String
        Return ByteArrayToString(SHA256Hash(Text)).ToLower()
    End Function

    Function SHA384String(ByVal Text As String) As String
        Return ByteArrayToString(SHA384Hash(Text)).ToLower()
    End Function
End Module
