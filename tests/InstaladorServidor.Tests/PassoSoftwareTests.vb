Imports System.IO

' Step 8: download and install the management application, against the FTP stand-in.
' Under Mono the step stops after the install: Mono's My.Computer.FileSystem.DeleteFile(file, UIOption, RecycleOption)
' deletes a directory instead, so the zip stays and the shortcut and the start are not reached (see the README).
Public Class PassoSoftwareTests

    Private ReadOnly Instalada As String = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "CalmeDex")
    Private ReadOnly Aplicacao As String = Path.Combine(Instalada, "CalmeDex", "AlvaTo - Gestao Comercial.exe")

    Private Sub BaixarSoftware()
        NovaTela().btnBaixarSoftware.PerformClick()
        EsperarMensagem("Download efetuado com sucesso.", 90)
    End Sub

    <Fact>
    Public Sub BaixarSoftwareInstalaAAplicacaoEmDocumentos()
        If Directory.Exists(Instalada) Then Directory.Delete(Instalada, True)

        BaixarSoftware()

        Assert.True(File.Exists(Aplicacao))
        Assert.True(File.Exists(Path.Combine(Instalada, "CalmeDex", "ACBrLib.ini")))
        Assert.True(File.Exists(Path.Combine(Instalada, "InstaladorCalmeDex.exe")))
    End Sub

    <Fact>
    Public Sub BaixarSoftwareDeNovoAtualizaOsArquivosMenosOsDaACBr()
        If Not File.Exists(Path.Combine(Instalada, "InstaladorCalmeDex.exe")) Then BaixarSoftware()
        Dim Configuracao As String = Path.Combine(Instalada, "CalmeDex", "ACBrLib.ini")
        File.WriteAllText(Aplicacao, "versão antiga")
        File.WriteAllText(Configuracao, "configuração do cliente")

        BaixarSoftware()

        Assert.NotEqual("versão antiga", File.ReadAllText(Aplicacao))
        Assert.Equal("configuração do cliente", File.ReadAllText(Configuracao))
    End Sub

End Class
