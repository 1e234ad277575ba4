Imports System.IO

' Steps 5 to 7 of the manual installation, against this machine's MariaDB and the vendor database and CNPJ stand-ins.
Public Class PassosBancoTests

    <Fact>
    Public Sub CriarUsuarioCriaOUsuarioDoSistemaComTodosOsPrivilegios()
        ' Drops the user so the step must create it; the step's success is then proved by logging
        ' in with that user's password and reading its grants.
        Sql("DROP USER IF EXISTS 'alvato'@'%'")

        NovaTela().btnCriarUsuario.PerformClick()
        EsperarMensagem("Usuário do banco de dados cadastrado com sucesso.")

        Using Conexao As New MySql.Data.MySqlClient.MySqlConnection("server=localhost;user=alvato;password=SENHA_BANCO;")
            Conexao.Open()
            Using Permissoes As New MySql.Data.MySqlClient.MySqlCommand("SHOW GRANTS", Conexao)
                Assert.Contains("GRANT ALL PRIVILEGES ON *.*", CStr(Permissoes.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SubirBancodeDadosImportaOBancoZeradoEApagaOArquivo()
        ' PrepararBanco leaves the user in place; the database is then dropped, and the script is
        ' copied beside the test binaries, where the step is expected to import it and then delete
        ' it, which the wait below checks.
        PrepararBanco()
        Sql("DROP DATABASE evrivan")
        Dim Arquivo As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "evrivan.sql")
        File.Copy(Path.Combine(Raiz(), "src", "evrivan.sql"), Arquivo, True)

        NovaTela().btnSubirDBZerado.PerformClick()
        EsperarMensagem("Banco de dados instalado com sucesso.")
        Esperar(Function() Not File.Exists(Arquivo))

        ' The import must create seven tables, and the server's max_allowed_packet must be 4194304
        ' (4 × 1024 × 1024) afterwards.
        Assert.Equal(7L, CLng(Sql("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema='evrivan'")))
        Assert.Equal(4194304L, CLng(Sql("SELECT @@GLOBAL.max_allowed_packet")))
    End Sub

    <Fact>
    Public Sub PreencherPadroesCadastraAEmpresaEOLoginMasterComOsDadosDaInstalacao()
        PrepararBanco()
        Dim Tela As FormInstalacaoManual = NovaTela()
        Dim Dados As FormDadosdaInstalação = Global.InstaladorServidor_Gestão_Comercial.My.MyProject.Forms.FormDadosdaInstalação
        ' Clicking the button does not return while the registration dialog is open, so this timer
        ' fills the dialog once it is visible, on the thread that pumps its messages; it stops
        ' itself so it acts only once, and it closes the dialog if it is still open, so the step
        ' can go on.
        Dim Relogio As New Timer With {.Interval = 200}
        AddHandler Relogio.Tick, Sub()
                                     If Not Dados.Visible Then Return
                                     Relogio.Stop()
                                     Preencher(Dados, "12345678000195")
                                     Dados.chbbackupnuvem.Checked = True
                                     Dados.btnFinalizarInstalacao.PerformClick()
                                     If Dados.Visible Then Dados.Close()
                                 End Sub
        Relogio.Start()

        Tela.btnPreencherPadroes.PerformClick()
        EsperarMensagem("Procedimento Finalizado.")

        ' No box may report a failure, so every part of the procedure must have run.
        Assert.DoesNotContain(Mensagens, Function(m) m.Contains("Não foi possivel") OrElse m.StartsWith("Erro"))
        Dim Cliente As Object = Sql("SELECT id_cliente FROM DATABASE_NAME.tabclientes WHERE cnpj='12.345.678/0001-95'")
        Assert.Equal("master", Sql("SELECT login FROM evrivan.tabfuncionarios WHERE id_funcionario=1"))
        Assert.Equal("MERCADINHO BOA VIZINHANCA LTDA", Sql("SELECT razaosocial FROM evrivan.tabgeral WHERE id_cliente=@p0", Cliente))
        ' Remote access is off, so by the fee rule of the dialog tests, the 300.00 below means two
        ' options are on: cloud backup and one that the dialog leaves checked.
        Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM evrivan.tabgeral WHERE backupnuvem=1 AND acessoremoto=0 AND versao=57")))
        Assert.Equal("300.00", Sql("SELECT mensal FROM DATABASE_NAME.tabclientes"))
        ' The defaults the step inserts: a consumer customer and supplier, 9 tills, 3 price lists
        ' and 23 payment methods.
        Assert.Equal("CONSUMIDOR", Sql("SELECT nome FROM evrivan.tabclientes"))
        Assert.Equal("CONSUMIDOR", Sql("SELECT razaosocial FROM evrivan.tabfornecedores"))
        Assert.Equal(9L, CLng(Sql("SELECT COUNT(*) FROM evrivan.tabcaixas")))
        Assert.Equal(3L, CLng(Sql("SELECT COUNT(*) FROM evrivan.tabtabelasdepreco")))
        Assert.Equal(23L, CLng(Sql("SELECT COUNT(*) FROM evrivan.tabpagamentoscadastrados")))
    End Sub

    ' The automatic installation (its option stays disabled on the start window): what its worker runs once its
    ' dialog has filled the company's fields, here with XAMPP installed and its MySQL running.
    <Fact>
    Public Sub InstalacaoAutomaticaCriaOBancoComSuasChavesECadastraAEmpresa()
        ' Starts without the user or the database, with the installer extracted as step 1 leaves
        ' it and the message answers reset.
        Sql("DROP USER IF EXISTS 'alvato'@'%'")
        Sql("DROP DATABASE IF EXISTS evrivan")
        PrepararInstalador()
        IniciarRespostas()
        Dim Tela As New FormInstalacaoAutomatica()
        Assert.True(Tela.InstalarOXampp(InstaladorXampp))
        ' Sets every private String field that is still Nothing to "1", in place of the company
        ' fields the dialog would have filled, so the worker does not run on Nothing values.
        For Each Campo As Reflection.FieldInfo In GetType(FormInstalacaoAutomatica).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If Campo.FieldType Is GetType(String) AndAlso Campo.GetValue(Tela) Is Nothing Then Campo.SetValue(Tela, "1")
        Next

        Assert.True(Tela.EfetuarDownloadXAMPP("ftp://ftp.alvato.example/AlvaTo/DownloadsSoftwares", Temporarios))

        ' Version 57 in tabgeral, and id_cliente being auto_increment, show that the database was
        ' built with its keys.
        Assert.Equal(57, CInt(Sql("SELECT versao FROM evrivan.tabgeral")))
        Assert.Equal("auto_increment", Sql("SELECT extra FROM information_schema.columns WHERE table_schema='evrivan' AND table_name='tabclientes' AND column_name='id_cliente'"))
    End Sub

End Class
