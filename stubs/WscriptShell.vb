' Stand-in for Windows' shell object "Wscript.Shell", which CreateObject makes in CriarAtalho.
' Only what CriarAtalho calls: CreateShortcut(path) giving an object with TargetPath and Save().
' Save writes the shortcut as a small text file at that path naming its target.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Wscript.Shell")>
Public Class WscriptShell

    Public Function CreateShortcut(CaminhoAtalho As String) As Atalho
        Return New Atalho With {.FullName = CaminhoAtalho}
    End Function

    Public Class Atalho
        Public Property FullName As String
        Public Property TargetPath As String

        Public Sub Save()
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(FullName)))
            File.WriteAllText(FullName, "TargetPath=" & TargetPath & vbCrLf)
        End Sub
    End Class

End Class
