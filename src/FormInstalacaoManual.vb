Imports MySql.Data.MySqlClient
Imports System.IO
''' <summary>
''' Drives a manual, step-by-step server setup in which each button runs one step on its own
''' BackgroundWorker: download or install XAMPP, check MySQL, prepare the database, fill default
''' records, import an SQL dump, or fetch the application. Every button follows the same cycle. It
''' switches ProgressBar1 to marquee, shows lblinformacoes, disables itself, grows the form to
''' TamanhoProcessamento and starts its worker. The worker's DoWork calls a Boolean routine on
''' FormInstalacaoAutomatica and reports the outcome in a message box, and RunWorkerCompleted hides
''' the progress UI and shrinks the form back to TamanhoNormal. Form fields carry state between
''' steps: the temp path, the FTP folder, and the master login and company data captured from
''' FormDadosdaInstalação, which both the defaults worker and the dump import read.
''' </summary>
Public Class FormInstalacaoManual

    Dim CaminhoLocal, CaminhoFTP As String
    ''' <summary>
    ''' Temp folder with a trailing backslash, so file and folder names can be appended directly, as
    ''' in ArquivosTemporarios &amp; "Xampp.zip".
    ''' </summary>
    Dim ArquivosTemporarios As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
    Dim MeusDocumentos As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\"
    ''' <summary>
    ''' Both sizes are 629 wide; the 528-high processing size is 65 pixels taller than the 463-high
    ''' normal size, which makes room for the progress bar and status label while a worker runs.
    ''' </summary>
    Dim TamanhoProcessamento As New Point(629, 528)
    Dim TamanhoNormal As New Point(629, 463)
    Dim UsuarioBancodeDadosRoot As String = "root",
        SenhaBancodeDadosRoot As String = ""
    ''' <summary>
    ''' Master login used by the defaults worker and by the dump import connection; it keeps this
    ''' initial value until the data dialog is confirmed in btnPreencherPadroes_Click, which
    ''' overwrites both fields.
    ''' </summary>
    Dim UsuarioMasterSistema As String = "alvato",
        SenhaMasterSistema As String = "SENHA_BANCO"
    ''' <summary>
    ''' Company data copied from FormDadosdaInstalação when its dialog returns OK, then passed as
    ''' strings to AlterarTabelaGeral by the defaults worker.
    ''' </summary>
    Dim CodigoComercio, Chave, RazaoSocial, NomeFantasia, CNPJ, Tel, CEP, UF, Cidade, Bairro, Logradouro, Numero, Complemento, Tel2, WhatsApp, Email As String
    Dim BackupNuvem, AcessoRemoto, UsoFiscal As Boolean

    'Baixando o Xampp
    Private Sub btnBaixarXampp_Click(sender As Object, e As EventArgs) Handles btnBaixarXampp.Click

        'Local onde irá descompactar o programa
        CaminhoLocal = My.Computer.FileSystem.SpecialDirectories.Temp
        ' CreateDirectory does nothing if the folder already exists, so repeated clicks are
        ' harmless here.
        Directory.CreateDirectory(CaminhoLocal)
        CaminhoLocal &= "\"

        'Caminho do arquivo no FTP
        CaminhoFTP = "ftp://ftp.alvato.example/AlvaTo/DownloadsSoftwares"

        ' Each button disables itself before starting its worker, which keeps RunWorkerAsync from
        ' being called again while that worker is busy; a busy BackgroundWorker throws
        ' InvalidOperationException on a second start.
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Baixando o XAMPP..."
        btnBaixarXampp.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerBaixarXampp.RunWorkerAsync()

    End Sub
    'Baixa o Xampp
    Private Sub BackgroundWorkerBaixarXampp_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBaixarXampp.DoWork

        Dim USUARIO As String = "USUARIO_FTP"
        Dim SENHA As String = "SENHA_FTP"

        ' DownloadFile is synchronous and runs on the worker thread; a network or login failure
        ' throws, and the exception reaches RunWorkerCompleted as e.Error instead of crashing the
        ' form.
        Dim Baixar As New System.Net.WebClient()
        Baixar.Credentials = New System.Net.NetworkCredential(USUARIO, SENHA)

        'Baixando o Instalador do DB
        If Directory.Exists(ArquivosTemporarios & "Xampp") Then

            ' DefaultButton2 makes "No" the default answer, so pressing Enter keeps the copy
            ' already extracted; on "No" nothing is downloaded and the flow falls through to the
            ' zip check below.
            If MsgBox("O Arquivo XAMPP já consta no computador, deseja baixa-lo novamente?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "AlvaTo - Servidor") = MsgBoxResult.Yes Then

                Me.BackgroundWorkerBaixarXampp.ReportProgress(1)
                ' Only the extracted folder is removed; the next DownloadFile writes over any
                ' Xampp.zip already in temp, and removing the folder is what makes the extraction
                ' step below run again.
                My.Computer.FileSystem.DeleteDirectory(ArquivosTemporarios & "Xampp", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Me.BackgroundWorkerBaixarXampp.ReportProgress(2)
                Baixar.DownloadFile(CaminhoFTP & "/Xampp.zip", ArquivosTemporarios & "Xampp.zip")
            End If
        Else

            Me.BackgroundWorkerBaixarXampp.ReportProgress(3)
            ' Controls belong to the UI thread, so the label is changed through Invoke;
            ' ReportProgress(3) on the previous line sets the same text through the
            ' ProgressChanged handler.
            Invoke(Sub() lblinformacoes.Text = "Baixando XAMPP...")
            Baixar.DownloadFile(CaminhoFTP & "/Xampp.zip", ArquivosTemporarios & "Xampp.zip")

        End If

        ' This check also runs when the user declined a new download, so an extracted folder with
        ' no zip beside it still ends in this error message.
        If Not File.Exists(ArquivosTemporarios & "Xampp.zip") Then

            MessageBox.Show("O Arquivo ZIP não está no local, verifique se ele foi baixado corretamente.", "Não Existe ZIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            'Verificando se o xampp já foi extraido
            If Not Directory.Exists(ArquivosTemporarios & "Xampp") Then

                Me.BackgroundWorkerBaixarXampp.ReportProgress(4)
                ' The archive is extracted into the temp root, so the folder names inside the zip
                ' decide the layout; the installer step expects Xampp\Xampp\xamppx64installer.exe
                ' beneath temp.
                System.IO.Compression.ZipFile.ExtractToDirectory(ArquivosTemporarios & "Xampp.zip", ArquivosTemporarios)
            End If
            MsgBox("Xampp baixado com sucesso.", vbInformation, FormInstalacaoAutomatica.NomeMensagens)
        End If

    End Sub
    'Muda as informações do Label, para mostrar o procedimento que está sendo realizado.
    Private Sub BackgroundWorkerBaixarXampp_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerBaixarXampp.ProgressChanged
        ' ProgressPercentage carries a step code rather than a percentage: 1 delete, 2
        ' re-download, 3 first download, 4 extract; any other value leaves the label unchanged.
        If e.ProgressPercentage = 1 Then
            lblinformacoes.Text = "Deletando Arquivo XAMPP..."

        ElseIf e.ProgressPercentage = 2 Then
            lblinformacoes.Text = "Baixando novo XAMPP..."

        ElseIf e.ProgressPercentage = 3 Then
            lblinformacoes.Text = "Baixando XAMPP..."

        ElseIf e.ProgressPercentage = 4 Then
            lblinformacoes.Text = "Extraindo arquivo de instalação..."
        End If
    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerBaixarXampp_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerBaixarXampp.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Arquivo Baixado com Sucesso."
        Me.Size = TamanhoNormal
        ' e.Error is set only when DoWork threw, for example when DownloadFile failed; only then
        ' is the button re-enabled, so a successful download cannot be started a second time from
        ' this form.
        If e.Error IsNot Nothing Then
            MsgBox("Desculpe, mais não foi possivel baixar o XAMPP." & vbCrLf & vbCrLf & e.Error.Message, MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
            btnBaixarXampp.Enabled = True
        End If
    End Sub

    'Instalando o Xampp
    Private Sub btnInstalarXampp_Click(sender As Object, e As EventArgs) Handles btnInstalarXampp.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Instalando o XAMPP..."
        btnInstalarXampp.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerInstalarXAMPP.RunWorkerAsync()

    End Sub
    'Instala o Xampp
    Private Sub BackgroundWorkerInstalarXAMPP_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerInstalarXAMPP.DoWork

        ' The fixed default install path is the only test for an existing install; XAMPP installed
        ' anywhere else is not detected here.
        If File.Exists("C:\xampp\xampp-control.exe") Then
            MsgBox("Desculpe, mais parece que o XAMPP já esta instalado.", vbExclamation, FormInstalacaoAutomatica.NomeMensagens)
            Exit Sub
        End If

        MsgBox("ATENÇÃO!!!" & vbCrLf & vbCrLf & "É de suma importancia que o XAMPP seja instalado no diretorio padrão (C:\xampp). Caso contrario, a instalação do Mysql terá que ser completamente Manual.", vbExclamation, FormInstalacaoAutomatica.NomeMensagens)

        ' Launches the installer from the folder the download step extracted, so this step
        ' succeeds only after btnBaixarXampp has run on this machine; only the Boolean result is
        ' used.
        If FormInstalacaoAutomatica.InstalarOXampp(ArquivosTemporarios & "Xampp\Xampp\xamppx64installer.exe") = False Then
            MsgBox("Desculpe, mais não foi possivel instalar o Xampp neste computador.", vbExclamation)
        Else

            MsgBox("Xampp instalado com sucesso.", vbInformation, FormInstalacaoAutomatica.NomeMensagens)
        End If

    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerInstalarXAMPP_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerInstalarXAMPP.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal
    End Sub

    'Instalando o Mysql
    Private Sub btnInstalarMySQL_Click(sender As Object, e As EventArgs) Handles btnInstalarMySQL.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Instalando o MySQL..."
        btnInstalarMySQL.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerInstalarMysql.RunWorkerAsync()

    End Sub
    'Instala o Mysql
    Private Sub BackgroundWorkerInstalarMysql_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerInstalarMysql.DoWork

        ' Only the Boolean result matters here: failure shows a warning and DoWork still ends
        ' normally, so RunWorkerCompleted restores the form the same way in both cases and the
        ' button stays disabled.
        If FormInstalacaoAutomatica.ExecultarMysql() = False Then
            MsgBox("Erro ao execultar o Mysql.", vbExclamation, FormInstalacaoAutomatica.NomeMensagens)
        Else

            MsgBox("MySQL execultado e instalado com sucesso.", vbInformation, FormInstalacaoAutomatica.NomeMensagens)
        End If

    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerInstalarMysql_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerInstalarMysql.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal
    End Sub

    'Verificando se o Mysql foi instalado corretamente.
    Private Sub btnVerificarMySQL_Click(sender As Object, e As EventArgs) Handles btnVerificarMySQL.Click

        ' Runs synchronously on the UI thread without a worker; the button is disabled only when
        ' MySQL reports as running, so the check can be repeated until it succeeds.
        If FormInstalacaoAutomatica.VerificaseoMysqlestaemExecucao() = False Then

            MsgBox("Aparentemente o MySQL não está sendo executado.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        Else

            MsgBox("O MySQL está sendo execultado.", MsgBoxStyle.Information, FormInstalacaoAutomatica.NomeMensagens)

            btnVerificarMySQL.Enabled = False
        End If

    End Sub

    'Criando o Usuario para o Banco de Dados.
    Private Sub btnCriarUsuario_Click(sender As Object, e As EventArgs) Handles btnCriarUsuario.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Criando Usuario para a conexão com o banco de dados..."
        btnCriarUsuario.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerCriaUsuario.RunWorkerAsync()


    End Sub
    'Cria o Usuario
    Private Sub BackgroundWorkerCriaUsuario_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerCriaUsuario.DoWork

        ' Same pattern as the other database steps: the outcome is shown from inside DoWork, and
        ' the completed handler never re-enables the button, so each step runs once per form
        ' session.
        If FormInstalacaoAutomatica.CriarUsuarioDB() = False Then

            MsgBox("Não foi possivel criar o usuario para acesso do sistema ao banco de dados.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        Else

            MsgBox("Usuário do banco de dados cadastrado com sucesso.", MsgBoxStyle.Information, FormInstalacaoAutomatica.NomeMensagens)
        End If

    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerCriaUsuario_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerCriaUsuario.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal
    End Sub

    'Criando o Banco de Dados.
    Private Sub btnCriaDB_Click(sender As Object, e As EventArgs) Handles btnCriaDB.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Efetuando o Create Table no Banco de Dados..."
        btnCriaDB.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerCriarDB.RunWorkerAsync()

    End Sub
    'Criando o DB.
    Private Sub BackgroundWorkerCriarDB_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerCriarDB.DoWork

        ' Failure here only shows a warning; no exception is raised, so RunWorkerCompleted treats
        ' success and failure alike.
        If FormInstalacaoAutomatica.CriaBancodeDados() = False Then

            MsgBox("Não foi possivel efetuar o 'Create Table' no banco de dados.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        Else

            MsgBox("'Create Table' efetuado com sucesso.", MsgBoxStyle.Information, FormInstalacaoAutomatica.NomeMensagens)
        End If

    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerCriarDB_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerCriarDB.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal
    End Sub

    'Preenchendo Padrões do DB
    Private Sub btnPreencherDB_Click(sender As Object, e As EventArgs) Handles btnPreencherDB.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Efetuando o Create Table no Banco de Dados..."
        btnPreencherDB.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerPreencherDB.RunWorkerAsync()

    End Sub
    'Preenchendo o DB.
    Private Sub BackgroundWorkerPreencherDB_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerPreencherDB.DoWork

        ' The warning text calls this step a restore of an empty database; the outcome is reported
        ' the same way as the other steps, and the button is not re-enabled afterwards.
        If FormInstalacaoAutomatica.ImportaroBancodeDados() = False Then

            MsgBox("Não foi possivel restaurar o banco de dados zerado.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        Else

            MsgBox("O Preenchimento do banco de dados efetuado com sucesso.", MsgBoxStyle.Information, FormInstalacaoAutomatica.NomeMensagens)
        End If
    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerPreencherDB_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerPreencherDB.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal
    End Sub

    'Criando Chaves Secundárias do DB
    Private Sub btnCriarChavesDB_Click(sender As Object, e As EventArgs) Handles btnCriarChavesDB.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Efetuando o Create Table no Banco de Dados..."
        btnCriarChavesDB.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerCriarChavesDB.RunWorkerAsync()

    End Sub
    Private Sub BackgroundWorkerCriarChavesDB_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerCriarChavesDB.DoWork

        ' Separate worker for the secondary keys; it follows the same success or failure reporting
        ' as the table creation and filling steps.
        If FormInstalacaoAutomatica.CriarChavesdoBancodeDados() = False Then

            MsgBox("Não foi possivel criar as chaves secundárias do banco de dados.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        Else

            MsgBox("Chaves secundárias banco de dados efetuado com sucesso.", MsgBoxStyle.Information, FormInstalacaoAutomatica.NomeMensagens)
        End If

    End Sub
    Private Sub BackgroundWorkerCriarChavesDB_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerCriarChavesDB.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal
    End Sub

    'Preenchendo Cadastro do Usuário Master
    Private Sub btnPreencherPadroes_Click(sender As Object, e As EventArgs) Handles btnPreencherPadroes.Click

        MsgBox(FormInstalacaoAutomatica.ConectaBancoLocal)

        ' FormDadosdaInstalação is the default form instance and keeps its control values between
        ' openings, so the fields are reset here to present a blank form each time; the due-day
        ' box is reset to 10 and the test box is checked by default.
        FormDadosdaInstalação.nometxt.Clear()
        FormDadosdaInstalação.cnpjtxt.Clear()
        FormDadosdaInstalação.chavetxt.Clear()
        FormDadosdaInstalação.logintxt.Clear()
        FormDadosdaInstalação.senhatxt.Clear()
        FormDadosdaInstalação.nomefantasiatxt.Clear()
        FormDadosdaInstalação.telefonetxt.Clear()
        FormDadosdaInstalação.ceptxt.Clear()
        FormDadosdaInstalação.cmbestado.Text = ""
        FormDadosdaInstalação.cidadetxt.Clear()
        FormDadosdaInstalação.bairrotxt.Clear()
        FormDadosdaInstalação.logradourotxt.Clear()
        FormDadosdaInstalação.ntxt.Clear()
        FormDadosdaInstalação.complementotxt.Clear()
        FormDadosdaInstalação.diavenctxt.Text = ""
        FormDadosdaInstalação.diavenctxt.Text = "10"
        FormDadosdaInstalação.chbteste.Checked = True
        FormDadosdaInstalação.telefone2txt.Clear()
        FormDadosdaInstalação.whatsapptxt.Clear()
        FormDadosdaInstalação.emailtxt.Clear()
        FormDadosdaInstalação.chbacessoremoto.Checked = False
        FormDadosdaInstalação.chbbackupnuvem.Checked = False
        FormDadosdaInstalação.chbMostrarSenha.Checked = False
        FormDadosdaInstalação.cnpjtxt.Enabled = True

        Dim Resultado As DialogResult = FormDadosdaInstalação.ShowDialog()

        ' Cancelling leaves every captured field as it was and returns before the progress UI
        ' appears or the worker starts.
        If Resultado <> DialogResult.OK Then

            Exit Sub
        Else

            ' These values replace the initial master login, and BackgroundWorkerSubirBancoZerado
            ' later uses them to connect, so this dialog should be completed before the dump
            ' import.
            UsuarioMasterSistema = FormDadosdaInstalação.logintxt.Text
            SenhaMasterSistema = FormDadosdaInstalação.senhatxt.Text

            CodigoComercio = FormDadosdaInstalação.codigotxt.Text
            RazaoSocial = FormDadosdaInstalação.nometxt.Text
            NomeFantasia = FormDadosdaInstalação.nomefantasiatxt.Text
            CNPJ = FormDadosdaInstalação.cnpjtxt.Text
            Tel = FormDadosdaInstalação.telefonetxt.Text
            CEP = FormDadosdaInstalação.ceptxt.Text
            UF = FormDadosdaInstalação.cmbestado.Text
            Cidade = FormDadosdaInstalação.cidadetxt.Text
            Bairro = FormDadosdaInstalação.bairrotxt.Text
            Logradouro = FormDadosdaInstalação.logradourotxt.Text
            Numero = FormDadosdaInstalação.ntxt.Text
            Complemento = FormDadosdaInstalação.complementotxt.Text
            Tel2 = FormDadosdaInstalação.telefone2txt.Text
            WhatsApp = FormDadosdaInstalação.whatsapptxt.Text
            Email = FormDadosdaInstalação.emailtxt.Text

            BackupNuvem = FormDadosdaInstalação.chbbackupnuvem.Checked
            AcessoRemoto = FormDadosdaInstalação.chbacessoremoto.Checked
            UsoFiscal = FormDadosdaInstalação.chbusofiscal.Checked

            Chave = FormDadosdaInstalação.chavetxt.Text

            ' Shows the login, password and installation key just entered so the user can record
            ' them before the defaults are written.
            MsgBox("Anote as informações para não esquecer!!" & vbCrLf & vbCrLf & "Usuario: " & UsuarioMasterSistema & vbCrLf & "Senha: " & SenhaMasterSistema & vbCrLf & "Chave de Instalação: " & Chave)

        End If

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Cadastrando Usuario Maste..."
        btnPreencherPadroes.Enabled = False
        Me.Size = TamanhoProcessamento

        ' All captured fields are assigned on the UI thread before the worker starts, so DoWork
        ' reads a complete set of values.
        BackgroundWorkerPreencherPadroes.RunWorkerAsync()

    End Sub
    'Preenchendo Padrões
    Private Sub BackgroundWorkerPreencherPadroes_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerPreencherPadroes.DoWork

        ' Each default-record step runs even if an earlier one failed; each failure shows only its
        ' own message and the remaining steps continue.
        If FormInstalacaoAutomatica.CadastraFuncionarioMaster(UsuarioMasterSistema, SenhaMasterSistema) = False Then

            MsgBox("Não foi possivel cadastrar o Usuario Master no Sistema.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        End If

        ' The class's only ProgressChanged handler belongs to BackgroundWorkerBaixarXampp, so
        ' codes 11 to 16 from this worker change no label on the form.
        Me.BackgroundWorkerPreencherPadroes.ReportProgress(11)
        ' CStr turns each Boolean into "True" or "False", which is the text passed for the fiscal
        ' use, cloud backup and remote access options.
        If FormInstalacaoAutomatica.AlterarTabelaGeral(RazaoSocial, NomeFantasia, CEP, Cidade, Bairro, Logradouro, Numero, Complemento, UF, Tel2, WhatsApp, CodigoComercio, CNPJ, CStr(UsoFiscal), CStr(BackupNuvem), CStr(AcessoRemoto), Chave) = False Then

            MsgBox("Não foi possivel cadastrar as informações na Tabela Geral.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        End If

        Me.BackgroundWorkerPreencherPadroes.ReportProgress(12)
        If FormInstalacaoAutomatica.CadastrandoClienteConsumidor() = False Then

            MsgBox("Não foi possivel cadastrar as informações de Cliente 'Consumidor' no sistema.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        End If

        Me.BackgroundWorkerPreencherPadroes.ReportProgress(13)
        If FormInstalacaoAutomatica.CadastrandoFornecedorConsumidor() = False Then

            MsgBox("Não foi possivel cadastrar as informações do Fornecedor 'Consumidor' no sistema.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        End If

        Me.BackgroundWorkerPreencherPadroes.ReportProgress(14)
        If FormInstalacaoAutomatica.CadastrandoCaixas() = False Then

            MsgBox("Não foi possivel cadastrar os 'Caixas' no sistema.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        End If

        Me.BackgroundWorkerPreencherPadroes.ReportProgress(15)
        If FormInstalacaoAutomatica.CadastrandoTabelasdePrecos() = False Then

            MsgBox("Não foi possivel cadastrar as Tabelas de Preços no sistema.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        End If

        Me.BackgroundWorkerPreencherPadroes.ReportProgress(16)
        If FormInstalacaoAutomatica.CadastrandoFormasdePagamentos() = False Then

            MsgBox("Não foi possivel cadastrar as Formas de Pagamento.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        End If

    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerPreencherPadroes_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerPreencherPadroes.RunWorkerCompleted

        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal

        ' This message appears whenever the worker finishes, including after steps that reported
        ' failures.
        MsgBox("Procedimento Finalizado.")

    End Sub

    'Baixando o Aplicativo do PDV Gestão Comercial
    Private Sub btnBaixarSoftware_Click(sender As Object, e As EventArgs) Handles btnBaixarSoftware.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Baixando o Aplicativo da Gestão Comercial..."
        btnBaixarSoftware.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerBaixarSoftware.RunWorkerAsync()

    End Sub
    'Efetuando baixa do PDV da Gestão Comercial
    Private Sub BackgroundWorkerBaixarSoftware_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerBaixarSoftware.DoWork

        'Local onde irá descompactar o programa
        CaminhoLocal = My.Computer.FileSystem.SpecialDirectories.Temp
        ' CaminhoLocal is shared with btnBaixarXampp_Click and is reassigned here on the worker
        ' thread; it ends with a backslash before being passed as the local destination.
        Directory.CreateDirectory(CaminhoLocal)
        CaminhoLocal &= "\"

        'Caminho do arquivo no FTP
        CaminhoFTP = "ftp://ftp.alvato.example/AlvaTo/DownloadsSoftwares/CalmeDex"

        ' Receives the remote application folder and the local temp folder; only its Boolean
        ' result decides which message is shown.
        If FormInstalacaoAutomatica.EfetuarDownloadPDV(CaminhoFTP, CaminhoLocal) = False Then

            MsgBox("Não foi possivel baixar e instalar a Aplicação da Gestão Comercial.", MsgBoxStyle.Exclamation, FormInstalacaoAutomatica.NomeMensagens)
        Else

            MsgBox("Download efetuado com sucesso.", MsgBoxStyle.Information, FormInstalacaoAutomatica.NomeMensagens)
        End If
    End Sub
    'Trabalho do backgroud finalizado.
    Private Sub BackgroundWorkerBaixarSoftware_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerBaixarSoftware.RunWorkerCompleted
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Instalado com sucesso."
        Me.Size = TamanhoNormal
    End Sub

    'Evento de Fechamento do Aplicativo Totalmente, quando clicado no X
    Private Sub FormInstalacaoManual_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    Private Sub btnSubirDBZerado_Click(sender As Object, e As EventArgs) Handles btnSubirDBZerado.Click

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Efetuando o Create Table no Banco de Dados..."
        btnSubirDBZerado.Enabled = False
        Me.Size = TamanhoProcessamento

        BackgroundWorkerSubirBancoZerado.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Imports the SQL dump shipped beside the executable. Any exception thrown before the Try
    ''' block, such as a failed login or missing privilege, ends DoWork with an error and nothing is
    ''' imported.
    ''' </summary>
    Private Sub BackgroundWorkerSubirBancoZerado_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerSubirBancoZerado.DoWork

        ' Define a string de conexão
        Dim connString As String = $"server=localhost;user={UsuarioMasterSistema};password={SenhaMasterSistema};"

        ' Caminho completo do arquivo SQL dentro da pasta de saída
        Dim sqlFilePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "evrivan.sql")

        ' Cria e abre a conexão
        Using conn As New MySql.Data.MySqlClient.MySqlConnection(connString)
            conn.Open()

            ' Configura as variáveis global para importar o arquivo SQL
            Dim aumentarLimites As String = "set global net_buffer_length=1000000; 
                                           set global max_allowed_packet=1000000000;"

            ' Both SET statements are sent in one command, separated by a semicolon.
            Using cmdAumentarLimites As New MySqlCommand(aumentarLimites, conn)
                cmdAumentarLimites.ExecuteNonQuery()
            End Using

            Try
                Using cmd As New MySqlCommand()
                    ' MySqlBackup takes the command at construction, but it only needs the
                    ' connection when ImportFromFile runs, so assigning cmd.Connection on the next
                    ' line is early enough.
                    Using mb As New MySqlBackup(cmd)
                        cmd.Connection = conn
                        mb.ImportFromFile(sqlFilePath)
                    End Using
                End Using

                'Apaga o Arquivo SQL
                File.Delete(sqlFilePath)
                MsgBox("Banco de dados instalado com sucesso.")
            Catch ex As Exception
                MsgBox("Desculpe, mas ocorreu um erro ao efetuar a importação." & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "AlvaTo - Instalação do Servidor")
            Finally
                ' Reseta as variáveis global
                Dim restaurarLimites As String = "SET GLOBAL net_buffer_length = 16384;                                                   
                                               SET GLOBAL max_allowed_packet = 4194304;"

                Using cmdRestaurarLimites As New MySqlCommand(restaurarLimites, conn)
                    cmdRestaurarLimites.ExecuteNonQuery()
                End Using

                ' The surrounding Using would also dispose the connection; closing it here follows
                ' the reset of the limits.
                conn.Close()
            End Try

        End Using
    End Sub
    Private Sub BackgroundWorkerSubirBancoZerado_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerSubirBancoZerado.RunWorkerCompleted

        ' The button is disabled again on completion whatever the outcome, so the dump can be
        ' imported at most once per form session.
        btnSubirDBZerado.Enabled = False
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Visible = False
        lblinformacoes.Visible = False
        lblinformacoes.Text = "Banco de Dados instalado com sucesso."
        Me.Size = TamanhoNormal

    End Sub

End Class
