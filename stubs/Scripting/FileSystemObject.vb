' Stand-in for Windows' COM class Scripting.FileSystemObject (scrrun.dll), which these machines lack.
' Only the members that the program calls, doing the real file work with System.IO.
Namespace Scripting
    Public Class FileSystemObject

        Public Sub DeleteFile(FileSpec As String, Optional Force As Boolean = False)
            If Force AndAlso IO.File.Exists(FileSpec) Then IO.File.SetAttributes(FileSpec, IO.FileAttributes.Normal)
            IO.File.Delete(FileSpec)
        End Sub

        Public Sub DeleteFolder(FolderSpec As String, Optional Force As Boolean = False)
            IO.Directory.Delete(FolderSpec, True)
        End Sub

        Public Sub CopyFile(Source As String, Destination As String, Optional OverWriteFiles As Boolean = True)
            IO.File.Copy(Source, Destination, OverWriteFiles)
        End Sub

    End Class
End Namespace
