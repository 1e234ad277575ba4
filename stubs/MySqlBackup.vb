' Stand-in for MySqlBackup.NET (the flavour built on MySql.Data), which is not served here.
' Only what FormInstalacaoManual calls: New(MySqlCommand), ImportFromFile(path) and Dispose.
' The file's SQL runs on the command's connection through MySql.Data's own MySqlScript.
Imports System.IO

Namespace Global.MySql.Data.MySqlClient

    Public Class MySqlBackup
        Implements IDisposable

        Private ReadOnly Comando As MySqlCommand

        Public Sub New(cmd As MySqlCommand)
            Comando = cmd
        End Sub

        Public Sub ImportFromFile(filePath As String)
            Dim Script As New MySqlScript(Comando.Connection, File.ReadAllText(filePath))
            Script.Execute()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
