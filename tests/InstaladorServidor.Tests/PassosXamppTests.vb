Imports System.IO

' Steps 1 to 4 of the manual installation, against the FTP, XAMPP installer and cmd.exe stand-ins.
Public Class PassosXamppTests

    <Fact>
    Public Sub BaixarXamppBaixaEExtraiOInstaladorEPerguntaAntesDeBaixarDeNovo()
        ' Removes both the extracted folder and the downloaded zip, so the first click starts from
        ' nothing and cannot reach the "already there" question.
        If Directory.Exists(PastaXampp) Then Directory.Delete(PastaXampp, True)
        File.Delete(Path.Combine(Temporarios, "Xampp.zip"))

        ' Not on the server: the failure is told and the step can be taken again.
        Dim Zip As Byte() = File.ReadAllBytes(XamppNoServidor)
        ' The zip bytes were read before deleting the server file, so the Finally block can
        ' restore it even if an assertion fails and later downloads still work.
        Dim Tela As FormInstalacaoManual = NovaTela()
        Try
            File.Delete(XamppNoServidor)
            Tela.btnBaixarXampp.PerformClick()
            EsperarMensagem("não foi possivel baixar o XAMPP")
            ' Waiting for the button to be enabled again shows that a failed download leaves the
            ' step available, which the next click relies on.
            Esperar(Function() Tela.btnBaixarXampp.Enabled)
        Finally
            File.WriteAllBytes(XamppNoServidor, Zip)
        End Try

        Tela.btnBaixarXampp.PerformClick()
        EsperarMensagem("Xampp baixado com sucesso.")
        Assert.True(File.Exists(InstaladorXampp))

        ' Already there: No keeps the extracted folder, Yes deletes it and downloads anew.
        File.WriteAllText(Path.Combine(PastaXampp, "marca.txt"), "")
        Tela = NovaTela()
        ' The queued No answers the download-again question, so the success message appears while
        ' marca.txt survives, proving the existing extraction is kept.
        Respostas.Enqueue(DialogResult.No)
        Tela.btnBaixarXampp.PerformClick()
        EsperarMensagem("Xampp baixado com sucesso.")
        Assert.Contains(Mensagens, Function(m) m.Contains("deseja baixa-lo novamente"))
        Assert.True(File.Exists(Path.Combine(PastaXampp, "marca.txt")))

        Tela = NovaTela()
        ' With Yes queued, marca.txt disappearing proves the folder was deleted before the new
        ' extraction.
        Respostas.Enqueue(DialogResult.Yes)
        Tela.btnBaixarXampp.PerformClick()
        EsperarMensagem("Xampp baixado com sucesso.")
        Assert.False(File.Exists(Path.Combine(PastaXampp, "marca.txt")))
        Assert.True(File.Exists(InstaladorXampp))
    End Sub

    <Fact>
    Public Sub InstalarXamppRodaOInstaladorExtraido()
        PrepararInstalador()
        ' ControleXampp is deleted so that its presence afterwards can only come from running the
        ' installer.
        File.Delete(ControleXampp)

        NovaTela().btnInstalarXampp.PerformClick()
        EsperarMensagem("Xampp instalado com sucesso.")
        Assert.True(File.Exists(ControleXampp))
    End Sub

    <Fact>
    Public Sub InstalarOXamppFalhaQuandoOInstaladorSaiComErro()
        IniciarRespostas()
        ' /bin/false exits with a nonzero code, so InstalarOXampp must return False and report the
        ' error message.
        Assert.False(New FormInstalacaoAutomatica().InstalarOXampp("/bin/false"))
        Assert.Contains("Erro ao efetuar a instalação do XAMPP.", Mensagens)
    End Sub

    <Fact>
    Public Sub InstalarMySQLRecusaSemOXamppControlEIniciaOServidorComEle()
        IniciarRespostas()
        File.Delete(ControleXampp)
        ' Without the control file the method refuses and returns False.
        Assert.False(New FormInstalacaoAutomatica().ExecultarMysql())
        Assert.Contains(Mensagens, Function(m) m.Contains("não está instalado na pasta padrão"))

        ' The installer is run again to restore ControleXampp, then the service is stopped, so a
        ' responding server afterwards comes from the MySQL button.
        PrepararInstalador()
        Assert.True(New FormInstalacaoAutomatica().InstalarOXampp(InstaladorXampp))
        Servico("stop")
        Assert.False(ServidorResponde())

        NovaTela().btnInstalarMySQL.PerformClick()
        EsperarMensagem("MySQL execultado e instalado com sucesso.")
        Assert.True(ServidorResponde())
    End Sub

    <Fact>
    Public Sub VerificarMySQLDizSeOServidorRoda()
        Servico("start")
        Dim Tela As FormInstalacaoManual = NovaTela()
        Tela.btnVerificarMySQL.PerformClick()
        Assert.Contains("O MySQL está sendo execultado.", Mensagens)
        ' A running server disables its check button, while a stopped one leaves it enabled so the
        ' check can be repeated.
        Assert.False(Tela.btnVerificarMySQL.Enabled)

        Try
            Servico("stop")
            Tela = NovaTela()
            Tela.btnVerificarMySQL.PerformClick()
            Assert.Contains("Aparentemente o MySQL não está sendo executado.", Mensagens)
            Assert.True(Tela.btnVerificarMySQL.Enabled)
        Finally
            ' The service is restarted even on failure, so later tests are not left with it
            ' stopped.
            Servico("start")
        End Try
    End Sub

End Class
