' Stand-in for the Windows COM class Scripting.FileSystemObject: only the members the program calls,
' doing the real checks on this machine's file system.
Namespace Scripting
    Public Class FileSystemObject
        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return System.IO.File.Exists(FileSpec)
        End Function

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return System.IO.Directory.Exists(FolderSpec)
        End Function
    End Class
End Namespace
