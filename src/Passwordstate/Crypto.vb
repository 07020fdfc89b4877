Imports System.Text

Namespace Passwordstate

    ''' <summary>
    ''' Light obfuscation for values the page writes into element ids, which the client script
    ''' decodes again, and into query strings for other pages.
    ''' </summary>
    Public Class Crypto

        ''' <summary>
        ''' The UTF-8 bytes of the value XOR the key's bytes (cycled), as lower-case hex: only
        ''' [0-9a-f] comes out, so the result is safe in an attribute, a script string and a URL
        ''' without further encoding.
        ''' </summary>
        Public Shared Function XOREncryption(ByVal Key As String, ByVal Value As String) As String
            Dim ValueBytes As Byte() = Encoding.UTF8.GetBytes(If(Value, ""))
            Dim KeyBytes As Byte() = Encoding.UTF8.GetBytes(Key)
            Dim Result As New StringBuilder
            For i As Integer = 0 To ValueBytes.Length - 1
                Result.Append((ValueBytes(i) Xor KeyBytes(i Mod KeyBytes.Length)).ToString("x2"))
            Next
            Return Result.ToString
        End Function

    End Class

End Namespace
