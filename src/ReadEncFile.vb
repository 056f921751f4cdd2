''' <summary>
''' Reads and writes the company's encrypted backup files (Backup\&lt;company&gt;\Ntat.dll, the
''' notes document; FT.dll when it is not plain XML) with the DES pair of CODEC, so EncRead
''' returns exactly the text that EncWrite was given.
''' </summary>
Public Class ReadEncFile
    Private Const FileKey As String = "QtNtFile"

    Public Function EncRead(ByVal FilePath As String) As String
        Return CODEC.Decrypt(System.IO.File.ReadAllText(FilePath).Trim, FileKey)
    End Function

    Public Sub EncWrite(ByVal FilePath As String, ByVal Text As String)
        System.IO.File.WriteAllText(FilePath, CODEC.Encrypt(If(Text, ""), FileKey))
    End Sub
End Class
