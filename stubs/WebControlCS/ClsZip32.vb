' Stand-in for WebControlCS.ClsZip32: zips a folder (its files, with their paths relative to it)
' into one zip file through SharpZipLib.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Namespace Global.WebControlCS

    Public Class ClsZip32

        Public Sub CompressFolderSell32(ByVal folder As String, ByVal zipFile As String)
            Dim root As String = folder.Replace("\"c, Path.DirectorySeparatorChar).TrimEnd(Path.DirectorySeparatorChar)
            Using zip As New ZipOutputStream(File.Create(zipFile.Replace("\"c, Path.DirectorySeparatorChar)))
                For Each f As String In Directory.GetFiles(root, "*", SearchOption.AllDirectories)
                    Dim entry As New ZipEntry(f.Substring(root.Length + 1).Replace(Path.DirectorySeparatorChar, "/"c))
                    entry.DateTime = File.GetLastWriteTime(f)
                    zip.PutNextEntry(entry)
                    Using fs As FileStream = File.OpenRead(f)
                        fs.CopyTo(zip)
                    End Using
                Next
            End Using
        End Sub
    End Class

End Namespace
