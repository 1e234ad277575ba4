Imports System.Text.RegularExpressions

' The "Dados da Instalação" dialog: CNPJ look-up, options, key and the registration on the vendor database.
Public Class DadosdaInstalacaoTests

    ''' <summary>
    ''' Clears the queued message texts and Yes/No answers, then empties the vendor table, so each
    ''' check below starts counting rows with Registros from zero.
    ''' </summary>
    Private Sub Recomecar()
        IniciarRespostas()
        Sql("DELETE FROM DATABASE_NAME.tabclientes")
    End Sub

    ''' <summary>
    ''' Resets before creating the dialog, unlike Registrar, which leaves resetting to its caller so
    ''' that one test can register twice against the same rows.
    ''' </summary>
    Private Function NovoDialogo() As FormDadosdaInstalação
        Recomecar()
        Dim Dados As New FormDadosdaInstalação()
        Dados.Show()
        Return Dados
    End Function

    ' A new dialog filled for the CNPJ given, with the key typed (none: "Ainda não tenho a chave"), and "Próximo" clicked.
    Private Function Registrar(Chave As String) As FormDadosdaInstalação
        Dim Dados As New FormDadosdaInstalação()
        Dados.Show()
        Preencher(Dados, "11222333000181")
        ' An empty key leaves chbteste as the dialog sets it, which the tests treat as having no
        ' key yet; otherwise the box is unchecked first, because the first test shows that
        ' chavetxt is enabled only while chbteste is unchecked.
        If Chave <> "" Then
            Dados.chbteste.Checked = False
            Dados.chavetxt.Text = Chave
        End If
        ' The click handler runs before PerformClick returns, and the watcher thread answers any
        ' boxes it shows, so callers can read DialogResult right away: OK when registered, Cancel
        ' when refused, None when stopped.
        Dados.btnFinalizarInstalacao.PerformClick()
        Return Dados
    End Function

    Private Function Registros() As Long
        Return CLng(Sql("SELECT COUNT(*) FROM DATABASE_NAME.tabclientes"))
    End Function

    <Fact>
    Public Sub ProximoRegistraAInstalacaoComOsDadosDoCNPJ()
        Dim Dados As FormDadosdaInstalação = NovoDialogo()
        Preencher(Dados, "11222333000181")
        Assert.Equal("PADARIA PAO DOURADO LTDA", Dados.nometxt.Text)
        Assert.Equal("SAO PAULO", Dados.cidadetxt.Text)
        Assert.False(Dados.cnpjtxt.Enabled)

        ' The show-password box switches the mask between none (NullChar) and '*'; the trial box
        ' disables the key field while checked.
        Dados.chbMostrarSenha.Checked = True
        Assert.Equal(ControlChars.NullChar, Dados.senhatxt.PasswordChar)
        Dados.chbMostrarSenha.Checked = False
        Assert.Equal("*"c, Dados.senhatxt.PasswordChar)
        Dados.chbteste.Checked = False
        Assert.True(Dados.chavetxt.Enabled)
        Dados.chbteste.Checked = True
        Assert.False(Dados.chavetxt.Enabled)

        Dados.btnFinalizarInstalacao.PerformClick()

        Assert.Equal(DialogResult.OK, Dados.DialogResult)
        ' The row is found by the CNPJ with its mask punctuation, so the dialog stores it
        ' formatted; a new row has sistemainstalado=0 and status=1, and its id is what codigotxt
        ' shows.
        Assert.Equal(Dados.codigotxt.Text, CStr(Sql("SELECT id_cliente FROM DATABASE_NAME.tabclientes WHERE cnpj='11.222.333/0001-81' AND sistemainstalado=0 AND status=1")))
    End Sub

    <Fact>
    Public Sub CNPJComDigitoErradoEhRecusadoEDesconhecidoAbreOsCamposParaDigitar()
        Dim Dados As FormDadosdaInstalação = NovoDialogo()
        ' These digits fail the check: the refusal message is already queued when DigitarCnpj
        ' returns, the field is emptied (punctuation and spaces stripped before comparing) and the
        ' name field stays locked.
        DigitarCnpj(Dados, "12345678000196")
        Assert.Contains("Desculpe, mais o CNPJ digitado está inválido.", Mensagens)
        Assert.Equal("", Dados.cnpjtxt.Text.Replace(".", "").Replace("/", "").Replace("-", "").Trim())
        Assert.False(Dados.nometxt.Enabled)

        DigitarCnpj(Dados, "45678901000175")
        EsperarMensagem("Não foi possível obter AS informações do CNPJ.")
        Assert.True(Dados.nometxt.Enabled)
        Assert.True(Dados.cidadetxt.Enabled)
        Assert.True(Dados.cnpjtxt.Enabled)
    End Sub

    <Fact>
    Public Sub MensalidadeSomaCinquentaACadaOpcional()
        Dim Dados As FormDadosdaInstalação = NovoDialogo()
        ' With all three options off the fee is 200, and each option checked adds 50: one gives
        ' 250, three give 350, formatted in the same culture as the label.
        Dados.chbusofiscal.Checked = False
        Dados.chbbackupnuvem.Checked = False
        Dados.chbacessoremoto.Checked = False
        Assert.Equal(FormatCurrency(200), Dados.valormensallbl.Text)
        Dados.chbusofiscal.Checked = True
        Assert.Equal(FormatCurrency(250), Dados.valormensallbl.Text)
        Dados.chbbackupnuvem.Checked = True
        Dados.chbacessoremoto.Checked = True
        Assert.Equal(FormatCurrency(350), Dados.valormensallbl.Text)
    End Sub

    <Fact>
    Public Sub ChaveEmBrancoEhGeradaDeOitoEhAceitaEOutrasSaoRecusadas()
        Recomecar()
        Registrar("")
        ' A blank key is generated as two groups of four capital letters or digits joined by a
        ' hyphen, stored in the only row.
        Assert.Matches(New Regex("^[A-Z0-9]{4}-[A-Z0-9]{4}$"), CStr(Sql("SELECT chave FROM DATABASE_NAME.tabclientes")))

        Recomecar()
        ' A five-character key is refused and no row is written.
        Registrar("ABC12")
        Assert.Contains("Desculpe, mais a 'Chave do Software' está incorreta.", Mensagens)
        Assert.Equal(0L, Registros())

        ' Eight characters are taken (under Mono the MaskedTextBox loses them when its mask comes back; see the README).
        Recomecar()
        ' The dialog closes with OK, no refusal is shown and exactly one row is written.
        Assert.Equal(DialogResult.OK, Registrar("ABCD1234").DialogResult)
        Assert.DoesNotContain("Desculpe, mais a 'Chave do Software' está incorreta.", Mensagens)
        Assert.Equal(1L, Registros())
    End Sub

    <Fact>
    Public Sub CampoObrigatorioVazioParaSemRegistrar()
        Dim Dados As FormDadosdaInstalação = NovoDialogo()
        Preencher(Dados, "11222333000181")
        ' Emptying one required field after a full fill stops the click before any insert, and
        ' DialogResult stays None, so the dialog remains open.
        Dados.emailtxt.Clear()
        Dados.btnFinalizarInstalacao.PerformClick()
        Assert.Contains("Desculpe, mais para continuar é obrigatório colocar um E-Mail para contato.", Mensagens)
        Assert.Equal(0L, Registros())
        Assert.Equal(DialogResult.None, Dados.DialogResult)
    End Sub

    <Fact>
    Public Sub CNPJEChaveJaRegistradosSaoAtualizadosOuRecusadosQuandoInstalados()
        Recomecar()
        ' Registers once with a key and keeps the id, so the next registration can be compared
        ' with it.
        Dim Codigo As String = Registrar("WXYZ5678").codigotxt.Text
        Assert.Equal(1L, Registros())

        ' Already there and not installed: updated.
        Sql("UPDATE DATABASE_NAME.tabclientes SET nome='Y', status=0")
        ' Registering the same CNPJ and key again, while not installed, updates that row in place:
        ' same id, still one row, status back to 1 and the name written again from the look-up.
        Dim Dados As FormDadosdaInstalação = Registrar("WXYZ5678")
        Assert.Equal(DialogResult.OK, Dados.DialogResult)
        Assert.Equal(Codigo, Dados.codigotxt.Text)
        Assert.Equal(1L, Registros())
        Assert.Equal("PAO DOURADO", Sql("SELECT nome FROM DATABASE_NAME.tabclientes WHERE status=1"))

        ' Already marked installed: refused.
        Sql("UPDATE DATABASE_NAME.tabclientes SET sistemainstalado=1, nome='Z'")
        ' Once the row is marked installed, the same registration is refused with Cancel, and the
        ' row keeps the name 'Z' set just before.
        Dados = Registrar("WXYZ5678")
        Assert.Contains(Mensagens, Function(m) m.Contains("já existe um servidor ativo com está chave e este CNPJ"))
        Assert.Equal(DialogResult.Cancel, Dados.DialogResult)
        Assert.Equal("Z", Sql("SELECT nome FROM DATABASE_NAME.tabclientes"))
    End Sub

End Class
