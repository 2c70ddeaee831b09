' Stand-in for the Scripting.FileSystemObject COM class (scrrun.dll), reached through
' CreateObject("Scripting.FileSystemObject"): only FolderExists is called.
Namespace Scripting

    <Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return IO.Directory.Exists(FolderSpec)
        End Function
    End Class

End Namespace
