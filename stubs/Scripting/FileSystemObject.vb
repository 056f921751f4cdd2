' Stand-in for the Scripting runtime's FileSystemObject (scrrun.dll): the file copy the code calls.
Namespace Global.Scripting

    Public Class FileSystemObject
        Public Sub CopyFile(ByVal source As String, ByVal destination As String, Optional ByVal overWriteFiles As Boolean = True)
            IO.File.Copy(source, destination, overWriteFiles)
        End Sub
    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

End Namespace
