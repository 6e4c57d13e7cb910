' Stand-in for COM's Scripting.FileSystemObject (no COM here): CreateObject finds this class by
' its ProgId. Only the members that Form_AU calls, doing the real file work.
Imports System.IO

<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Sub DeleteFolder(ByVal folderSpec As String)
        Directory.Delete(folderSpec, True)
    End Sub

    ' source may end in a wildcard ("./update/myhouse/*.*"); each matching file goes into destination.
    Public Sub CopyFile(ByVal source As String, ByVal destination As String)
        For Each f In Directory.GetFiles(Path.GetDirectoryName(source), Path.GetFileName(source))
            File.Copy(f, Path.Combine(destination, Path.GetFileName(f)), True)
        Next
    End Sub

    ' Each folder matching source is copied, with its contents, into destination.
    Public Sub CopyFolder(ByVal source As String, ByVal destination As String)
        For Each d In Directory.GetDirectories(Path.GetDirectoryName(source), Path.GetFileName(source))
            Dim target = Path.Combine(destination, Path.GetFileName(d))
            Directory.CreateDirectory(target)
            CopyFile(Path.Combine(d, "*"), target)
            CopyFolder(Path.Combine(d, "*"), target)
        Next
    End Sub
End Class
