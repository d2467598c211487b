' Stand-in for the DESBytes COM library (clsDESBytes), which is not to be had here.
' EncryptBYTES turns a string into DES (ECB, PKCS7 padding) cipher text written as upper-case hex;
' DecryptBYTES turns such hex text back into the string. The key is this stand-in's own.
Imports System.Security.Cryptography
Imports System.Text

Namespace DESBytes
    Public Class clsDESBytes
        Private ReadOnly mKey As Byte() = Encoding.ASCII.GetBytes("StandIn8")

        Private Function Transform(ByVal data As Byte(), ByVal encrypt As Boolean) As Byte()
            Using des As DES = DES.Create()
                des.Mode = CipherMode.ECB
                des.Padding = PaddingMode.PKCS7
                des.Key = mKey
                Dim t As ICryptoTransform = If(encrypt, des.CreateEncryptor(), des.CreateDecryptor())
                Return t.TransformFinalBlock(data, 0, data.Length)
            End Using
        End Function

        Public Function EncryptBYTES(ByVal sIn As String) As String
            Dim sb As New StringBuilder()
            For Each b As Byte In Transform(Encoding.UTF8.GetBytes(sIn), True)
                sb.Append(b.ToString("X2"))
            Next
            Return sb.ToString()
        End Function

        Public Function DecryptBYTES(ByVal sIn As String) As String
            Dim data(sIn.Length \ 2 - 1) As Byte
            For i As Integer = 0 To data.Length - 1
                data(i) = Convert.ToByte(sIn.Substring(i * 2, 2), 16)
            Next
            Return Encoding.UTF8.GetString(Transform(data, False))
        End Function
    End Class
End Namespace
