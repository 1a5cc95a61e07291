''' <summary>
''' Returns the MD5 digest of a non-empty string as lowercase hexadecimal text.
''' </summary>
Public Class cMd5Hash
    Public Function Md5FromString(ByVal Source As String) As String
        Dim b() As Byte
        Dim Resultado As New System.Text.StringBuilder
        If String.IsNullOrEmpty(Source) Then
            Throw New System.ArgumentNullException
        End If

        b = System.Text.Encoding.Default.GetBytes(Source)
        b = System.Security.Cryptography.MD5.Create.ComputeHash(b)
        For i As Integer = 0 To b.Length - 1
            ' "x2" pads each byte to two hex digits, so 10 becomes "0a" and the 16-byte digest
            ' gives 32 characters.
            Resultado.Append(b(i).ToString("x2"))
        Next
        Return Resultado.ToString()
    End Function
End Class
