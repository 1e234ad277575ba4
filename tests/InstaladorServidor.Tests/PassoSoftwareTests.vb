Imports System.IO

' Step 8: download, install and start the management application, against the FTP stand-in.
Public Class PassoSoftwareTests

    ''' <summary>
    ''' These are the places where the tests expect step 8 to put things: the installer under
    ''' Documents\CalmeDex, the application in a nested CalmeDex folder, and a shortcut on the
    ''' Desktop.
    ''' </summary>
    Private ReadOnly Instalada As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "CalmeDex")
    Private ReadOnly Aplicacao As String = Path.Combine(Instalada, "CalmeDex", "AlvaTo - Gestao Comercial.exe")
    Private ReadOnly Atalho As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, "AlvaTo Gestao Comercial.lnk")

    Private Sub BaixarSoftware()
        NovaTela().btnBaixarSoftware.PerformClick()
        EsperarMensagem("Download efetuado com sucesso.", 90)
    End Sub

    <Fact>
    Public Sub BaixarSoftwareInstalaEIniciaAAplicacaoEmDocumentos()
        ' Removes the earlier install and shortcut, so every file asserted below must come from
        ' this run.
        If Directory.Exists(Instalada) Then Directory.Delete(Instalada, True)
        If File.Exists(Atalho) Then File.Delete(Atalho)
        Dim Iniciado As String = Path.Combine(Instalada, "CalmeDex", "iniciado.log")

        BaixarSoftware()

        Assert.True(File.Exists(Aplicacao))
        Assert.True(File.Exists(Path.Combine(Instalada, "CalmeDex", "ACBrLib.ini")))
        Assert.True(File.Exists(Path.Combine(Instalada, "InstaladorCalmeDex.exe")))
        Assert.False(File.Exists(Path.Combine(Temporarios, "CalmeDex.zip")))
        Assert.Contains("AlvaTo - Gestao Comercial.exe", File.ReadAllText(Atalho))
        Esperar(Function() File.Exists(Iniciado) AndAlso File.ReadAllLines(Iniciado).Length > 0, 30)
    End Sub

    <Fact>
    Public Sub BaixarSoftwareDeNovoAtualizaOsArquivosMenosOsDaACBr()
        ' Downloads first only when no earlier run left an install, then writes marker texts into
        ' the application and ACBrLib.ini, so the second download shows which files it replaces.
        If Not File.Exists(Path.Combine(Instalada, "InstaladorCalmeDex.exe")) Then
            If Directory.Exists(Instalada) Then Directory.Delete(Instalada, True)
            BaixarSoftware()
        End If
        Dim Configuracao As String = Path.Combine(Instalada, "CalmeDex", "ACBrLib.ini")
        File.WriteAllText(Aplicacao, "versão antiga")
        File.WriteAllText(Configuracao, "configuração do cliente")

        BaixarSoftware()

        ' The application is replaced while the ACBr configuration keeps the customer's text.
        Assert.NotEqual("versão antiga", File.ReadAllText(Aplicacao))
        Assert.Equal("configuração do cliente", File.ReadAllText(Configuracao))
    End Sub

End Class
