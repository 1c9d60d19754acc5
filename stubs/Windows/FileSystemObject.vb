' Stand-in for the COM class "Scripting.FileSystemObject" (Microsoft Scripting Runtime, scrrun.dll).
' CreateObject("Scripting.FileSystemObject") finds this class through its ProgId.
' Only FolderExists, which frmMain calls late-bound (fso.folderexists(path)).
Namespace Scripting
    <System.Runtime.InteropServices.ComVisible(True)>
    <System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        ' True when the folder exists. The path is taken as given: under Mono on Linux a
        ' "\"-joined path is one literal file name, the same for every other caller.
        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            If String.IsNullOrEmpty(FolderSpec) Then Return False
            Return Directory.Exists(FolderSpec)
        End Function
    End Class
End Namespace
