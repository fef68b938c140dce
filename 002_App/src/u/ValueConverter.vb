Namespace u
    Friend NotInheritable Class ValueConverter
        Private Sub New()
        End Sub

        Public Shared Function Encode(ByVal text As String) As String
            Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(text))
        End Function

        '''<summary>Hash of a file's bytes as hex text; a missing file hashes as empty content.</summary>
        Public Shared Function cwd(ByVal path As String) As String
            Return Hex(If(IO.File.Exists(path), IO.File.ReadAllBytes(path), New Byte() {}))
        End Function

        '''<summary>Hash of a text as hex.</summary>
        Public Shared Function cwe(ByVal text As String) As String
            Return Hex(System.Text.Encoding.UTF8.GetBytes(text))
        End Function

        Private Shared Function Hex(ByVal data As Byte()) As String
            Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                Return BitConverter.ToString(md5.ComputeHash(data)).Replace("-", "")
            End Using
        End Function
    End Class
End Namespace
