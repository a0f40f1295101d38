Namespace Global.SrrCommon

    ''' <summary>
    ''' MD5 digest of a text as a hex string, computed with the framework's own MD5.
    ''' </summary>
    Public Class MD5

        Public Function DigestStrToHexStr(ByVal str As String) As String
            Dim hexStr As New System.Text.StringBuilder
            Using hasher As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                For Each digestByte As Byte In hasher.ComputeHash(System.Text.Encoding.UTF8.GetBytes(str))
                    hexStr.Append(digestByte.ToString("x2"))
                Next
            End Using
            Return hexStr.ToString()
        End Function

    End Class

End Namespace
