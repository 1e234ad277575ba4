Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports MySql.Data.MySqlClient

''' <summary>
''' Windows form that runs an unattended server setup. btniniciar_Click collects company and login
''' data through FormDadosdaInstalação and stores it in instance fields.
''' BackgroundWorkerInstalandoServidor then runs EfetuarDownloadXAMPP off the UI thread, which
''' chains every database step in a fixed order and reports numbered progress codes. ProgressChanged
''' turns those codes into label text. When that worker completes, BackgroundWorkerInstalandoPDV
''' downloads and launches the client application and then ends the process. The workers read the
''' fields, so the fields must be filled before RunWorkerAsync is called.
''' </summary>
Public Class FormInstalacaoAutomatica

    ''' <summary>
    ''' Field initializers run when the form instance is constructed, so IPServidor is evaluated
    ''' once at that moment. A later network change is not picked up. The string selects the evrivan
    ''' database and connects through the machine's IPv4 address rather than localhost. That is why
    ''' CriarUsuarioDB creates the account for host '%', and why this string works only after
    ''' CriarUsuarioDB and CriaBancodeDados have both succeeded. The User id and Pwd here must match
    ''' the account created in CriarUsuarioDB.
    ''' </summary>
    Public ConectaBancoLocal As String = "Server=" & IPServidor() & "; Port=3306; Database=evrivan; User id=alvato; Pwd=SENHA_BANCO;"
    ''' <summary>
    ''' Caption used by most of the message boxes in this form. Some dialogs pass their own caption
    ''' or Nothing instead.
    ''' </summary>
    Public NomeMensagens As String = "AlvaTo - Instalação do Servidor"

    ''' <summary>
    ''' Temp-folder path with a trailing backslash, set in btniniciar_Click before the server worker
    ''' starts. It is passed ByRef into EfetuarDownloadXAMPP, which builds the XAMPP installer path
    ''' from it and reassigns it. The PDV worker later reuses it as the download and extraction
    ''' folder for the application archive.
    ''' </summary>
    Private CaminhoLocal As String
    ''' <summary>
    ''' Base remote folder set in btniniciar_Click. EfetuarDownloadXAMPP appends "/Xampp.zip" to it.
    ''' EfetuarDownloadXAMPP receives it ByVal, so its own reassignment before the application
    ''' download never reaches this field. BackgroundWorkerInstalandoPDV therefore calls
    ''' EfetuarDownloadPDV with the value btniniciar_Click stored.
    ''' </summary>
    Private CaminhoFTP As String
    ''' <summary>
    ''' Concatenated directly into the CREATE DATABASE statement. It must name the same database as
    ''' the Database entry in ConectaBancoLocal, otherwise the later steps connect to a database
    ''' that was never created.
    ''' </summary>
    Private BancodeDados As String = "evrivan"
    ''' <summary>
    ''' Root credentials used by CriaBancodeDados, CriarUsuarioDB and AlterarSenhaRoot. They connect
    ''' to localhost without selecting a database, because these steps run before the application
    ''' account and the database exist.
    ''' </summary>
    Private UsuarioBancodeDadosRoot As String = "root"
    Private SenhaBancodeDadosRoot As String = ""
    ''' <summary>
    ''' Filled from the dialog's login and password boxes, then passed to CadastraFuncionarioMaster.
    ''' They are also shown back to the user in the confirmation message box.
    ''' </summary>
    Private UsuarioMasterSistema As String
    Private SenhaMasterSistema As String
    ''' <summary>
    ''' Text from the dialog's code box. AlterarTabelaGeral writes it into the integer id_cliente
    ''' column of tabgeral, so the server has to convert it from text.
    ''' </summary>
    Private CodigoComercio As String
    ''' <summary>
    ''' Installation key from the dialog. It is stored in tabgeral.chave, which is varchar(20), and
    ''' also shown to the user after the dialog closes.
    ''' </summary>
    Private Chave As String
    ''' <summary>
    ''' Company identity and address fields are copied from the dialog in btniniciar_Click and
    ''' forwarded as a group to AlterarTabelaGeral. Logradouro, Numero, Bairro, Cidade and UF are
    ''' also joined there into the single endereco column.
    ''' </summary>
    Private RazaoSocial As String
    Private NomeFantasia As String
    Private CNPJ As String
    Private Tel As String
    Private CEP As String
    Private UF As String
    Private Cidade As String
    Private Bairro As String
    Private Logradouro As String
    Private Numero As String
    Private Complemento As String
    ''' <summary>
    ''' This is the value AlterarTabelaGeral writes into the telefone column of tabgeral.
    ''' </summary>
    Private Tel2 As String
    Private WhatsApp As String
    Private Email As String
    ''' <summary>
    ''' Checkbox states from the dialog. AlterarTabelaGeral takes them as String parameters, so
    ''' Visual Basic turns each Boolean into "True" or "False" text on the call, and CBool turns it
    ''' back into a Boolean before the insert.
    ''' </summary>
    Private BackupNuvem As Boolean
    Private AcessoRemoto As Boolean
    Private UsoFiscal As Boolean

    ''' <summary>
    ''' Resolves this computer's own host name through DNS and walks the returned addresses in
    ''' order. It returns the text of the first IPv4 entry, skipping IPv6 entries. If no entry is
    ''' IPv4, the loop finds nothing and ip keeps its initial value, which leaves ConectaBancoLocal
    ''' without a usable server address.
    ''' </summary>
    Public Function IPServidor() As String
        Dim host As System.Net.IPHostEntry
        ' GetHostEntry throws SocketException when the name cannot be resolved. Because this
        ' function runs from a field initializer, such a failure would surface while the form
        ' itself is being constructed.
        host = System.Net.Dns.GetHostEntry(Dns.GetHostName())
        Dim ip As String = ""
        For Each adress As System.Net.IPAddress In host.AddressList
            ' The first match wins. On a machine with several IPv4 adapters, the result therefore
            ' depends on the order in which DNS lists the addresses.
            If adress.AddressFamily = AddressFamily.InterNetwork Then
                ip = adress.ToString()
                Exit For
            End If
        Next
        Return ip
    End Function

    ''' <summary>
    ''' Runs on the server worker thread and drives the whole server installation in sequence. It
    ''' optionally downloads, extracts and installs XAMPP and starts MySQL, then verifies the
    ''' service, creates the account and the database, builds the tables and keys, seeds the fixed
    ''' rows, and finally fetches the application. Each database step returns False on failure, and
    ''' this method then shows a message and returns False at once, so later steps never run after
    ''' an earlier one fails. Rows and objects created before the failure stay in the server.
    ''' </summary>
    Public Function EfetuarDownloadXAMPP(CaminhoFTP As String, ByRef CaminhoLocal As String) As Boolean
        Try
            ' Download and extraction folder for XAMPP, with a trailing backslash added so that
            ' file names can be appended directly.
            Dim CaminhodasBibliotecas As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\"

            ' When the XAMPP control panel already exists at the default path, the whole
            ' download-and-install block is skipped. A machine that already has XAMPP goes
            ' straight to the service check and the database steps.
            If File.Exists("C:\xampp\xampp-control.exe") = False Then
                Dim UsuarioFTP = "USUARIO_FTP"
                Dim SenhaFTP = "SENHA_FTP"
                ' WebClient handles the ftp URI with these credentials. DownloadFile blocks this
                ' worker thread until the transfer ends and throws WebException on failure, which
                ' the outer Catch turns into a False result.
                Dim myWebClient As New WebClient
                myWebClient.Credentials = New NetworkCredential(UsuarioFTP, SenhaFTP)
                ' A Xampp folder left in the temp directory by an earlier run triggers a question,
                ' with No as the default button. Answering No skips both deletion and download,
                ' and the flow continues with whatever zip is already present.
                If Directory.Exists(CaminhodasBibliotecas & "Xampp") = True Then
                    ' Comparing the Integer result with vbYes works because MsgBox returns a
                    ' MsgBoxResult enumeration whose Yes member has the same value.
                    Dim resultado As Integer = MsgBox("O Arquivo XAMPP já consta no computador, deseja baixa-lo novamente?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "AlvaTo - Servidor")
                    If resultado = vbYes Then
                        ' The numbers passed to ReportProgress are step codes that ProgressChanged
                        ' maps to label text, not percentages. The bar runs in marquee style and
                        ' ignores them. ReportProgress throws InvalidOperationException unless the
                        ' worker has WorkerReportsProgress enabled.
                        BackgroundWorkerInstalandoServidor.ReportProgress(1)
                        ' The old folder is removed permanently so that the extraction step below
                        ' sees no folder and unpacks the new archive. OnlyErrorDialogs means the
                        ' shell shows a dialog only if the delete fails.
                        My.Computer.FileSystem.DeleteDirectory(CaminhodasBibliotecas & "Xampp", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)

                        BackgroundWorkerInstalandoServidor.ReportProgress(2)
                        ' DownloadFile overwrites any earlier Xampp.zip of the same name in the
                        ' temp folder.
                        myWebClient.DownloadFile(CaminhoFTP & "/Xampp.zip", CaminhodasBibliotecas & "Xampp.zip")
                    End If
                Else
                    BackgroundWorkerInstalandoServidor.ReportProgress(3)
                    ' Invoke runs the label update on the UI thread, because controls must not be
                    ' touched from this worker thread. ProgressChanged sets the same text again
                    ' for code 3.
                    Invoke(Sub() lblinformacoes.Text = "Baixando XAMPP...")
                    myWebClient.DownloadFile(CaminhoFTP & "/Xampp.zip", CaminhodasBibliotecas & "Xampp.zip")
                End If

                'Realizando o download
                If File.Exists(CaminhodasBibliotecas & "Xampp.zip") = False Then
                    ' Reached when no Xampp.zip is present in the temp folder, for example when
                    ' the user declined a fresh download and the earlier archive was no longer
                    ' there. The installation stops at this point.
                    MessageBox.Show("O Arquivo ZIP não está no local, verifique se ele foi baixado corretamente.", "Não Existe ZIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    'Extraindo os arquivos do XAMPP
                    If Directory.Exists(CaminhodasBibliotecas & "Xampp") = False Then
                        ' Extraction runs only when the Xampp folder is absent, because
                        ' ZipFile.ExtractToDirectory throws IOException if any target file already
                        ' exists. The archive is unpacked into the temp root, so the archive
                        ' itself must supply the Xampp folder checked above.
                        BackgroundWorkerInstalandoServidor.ReportProgress(4)
                        ZipFile.ExtractToDirectory(CaminhodasBibliotecas & "Xampp.zip", CaminhodasBibliotecas)
                    End If

                    'Executando o instalador do XAMPP
                    BackgroundWorkerInstalandoServidor.ReportProgress(5)
                    ' This warning is shown before the installer because ExecultarMysql and the
                    ' check below look only at C:\xampp. An install to any other folder leaves the
                    ' service steps unable to proceed.
                    MsgBox("ATENÇÃO!!!" & vbCrLf & vbCrLf & "É de suma importancia que o XAMPP seja instalado no diretorio padrão (C:\xampp). Caso contrario, a instalação do Mysql terá que ser Manual.", MsgBoxStyle.Exclamation, NomeMensagens)
                    ' The control panel is checked again after extraction. If it is already
                    ' present, the installer and the MySQL start step are both skipped, and the
                    ' flow goes straight to the service verification.
                    If File.Exists("C:\xampp\xampp-control.exe") = False Then
                        ' The installer path is built from the CaminhoLocal parameter rather than
                        ' from CaminhodasBibliotecas. Through btniniciar_Click both hold the temp
                        ' folder with a trailing backslash, so the path resolves to
                        ' Temp\Xampp\Xampp\xamppx64installer.exe. InstalarOXampp blocks until the
                        ' installer process exits.
                        If InstalarOXampp(CaminhoLocal & "Xampp\Xampp\xamppx64installer.exe") = False Then
                            MsgBox("Desculpe, mais não foi possivel instalar o Banco de Dados neste computador.", MsgBoxStyle.Exclamation, Nothing)
                            Return False
                        Else
                            '''Executando o Mysql
                            BackgroundWorkerInstalandoServidor.ReportProgress(6)
                            ' Service registration and start run only right after a fresh install
                            ' by this method. An existing XAMPP installation is expected to have
                            ' MySQL running already.
                            If ExecultarMysql() = False Then
                                MsgBox("Erro ao execultar o Mysql.", MsgBoxStyle.Exclamation, NomeMensagens)
                                Return False
                            End If
                        End If
                    End If
                End If

            End If

            'Verificanso se o Mysql está em execução
            BackgroundWorkerInstalandoServidor.ReportProgress(7)
            ' Every path reaches this check, including the one where XAMPP was already installed.
            ' The remaining steps need the Windows service named MySQL to report RUNNING.
            If VerificaseoMysqlestaemExecucao() = False Then
                MsgBox("Erro ao verificar se o Mysql está em execução.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Criando o Usuario e senha no banco de dados
            BackgroundWorkerInstalandoServidor.ReportProgress(9)
            ' The account is created before the database, so progress code 9 is reported before
            ' code 8. CriarUsuarioDB is declared without a return type and returns Object holding
            ' a Boolean, so the comparison with False still evaluates as intended.
            If CriarUsuarioDB() = False Then
                MsgBox("O Banco de dados está instalado, foi inicializado, porem, não foi possivel criar as credenciais de acesso para o sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Cria o Banco de Dados vazio para receber os dados:
            BackgroundWorkerInstalandoServidor.ReportProgress(8)
            ' CREATE DATABASE has no IF NOT EXISTS clause. Running the installer a second time
            ' against the same server therefore stops here.
            If CriaBancodeDados() = False Then
                MsgBox("O Banco de dados está instalado, e foi inicializado, porem, não foi possivel criar as o Banco de Dados do sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Insere os dados no Banco de Dados:
            BackgroundWorkerInstalandoServidor.ReportProgress(16)
            ' The import connects through ConectaBancoLocal as the account created just before. It
            ' creates every table without keys or AUTO_INCREMENT, which CriarChavesdoBancodeDados
            ' adds next.
            If ImportaroBancodeDados() = False Then
                MsgBox("O Banco de dados está instalado, e foi inicializado, porem, não foi possivel importar os dados para o Banco de Dados do sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Cria as chaves do Banco de Dados:
            If CriarChavesdoBancodeDados() = False Then
                ' Key creation must follow the import because its ALTER TABLE statements need the
                ' tables to exist. Every insert below supplies explicit ids and relies on the
                ' primary keys and foreign keys added by this step.
                MsgBox("O Banco de dados está instalado, e foi inicializado, porem, não foi possivel criar as chaves do Banco de Dados do sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Cadastra o funcionario master:
            BackgroundWorkerInstalandoServidor.ReportProgress(10)
            ' The master employee is inserted only after the keys exist, so its fixed id 1 is
            ' protected by the primary key. The unique key on nome also applies to this row.
            If CadastraFuncionarioMaster(UsuarioMasterSistema, SenhaMasterSistema) = False Then
                MsgBox("Não foi possivel cadastrar o Usuario Master no Sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Insere os dados na Tabela Geral
            BackgroundWorkerInstalandoServidor.ReportProgress(11)
            ' The three Boolean fields go into String parameters and are converted to "True" or
            ' "False" text on the way in. AlterarTabelaGeral converts them back with CBool.
            If AlterarTabelaGeral(RazaoSocial, NomeFantasia, CEP, Cidade, Bairro, Logradouro, Numero, Complemento, UF, Tel2, WhatsApp, CodigoComercio, CNPJ, UsoFiscal, BackupNuvem, AcessoRemoto, Chave) = False Then
                MsgBox("Não foi possivel cadastrar as informações na Tabela Geral.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Insere o cliente "consumidor"
            BackgroundWorkerInstalandoServidor.ReportProgress(12)
            ' Inserts the fixed client row with id 1. tabvendas has a foreign key to tabclientes,
            ' so sales need a matching client row to exist.
            If CadastrandoClienteConsumidor() = False Then
                MsgBox("Não foi possivel cadastrar as informações de Cliente 'Consumidor' no sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Insere o fornecedor "consumidor"
            BackgroundWorkerInstalandoServidor.ReportProgress(13)
            ' Inserts the fixed supplier row with id 1 into tabfornecedores.
            If CadastrandoFornecedorConsumidor() = False Then
                MsgBox("Não foi possivel cadastrar as informações do Fornecedor 'Consumidor' no sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Insere os Caixas
            BackgroundWorkerInstalandoServidor.ReportProgress(14)
            ' Seeds the nine register rows into tabcaixas.
            If CadastrandoCaixas() = False Then
                MsgBox("Não foi possivel cadastrar os 'Caixas' no sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Insere as Tabelas de Preços Possiveis
            BackgroundWorkerInstalandoServidor.ReportProgress(15)
            ' Seeds price tables 1 to 3. The id_preco foreign keys in tab_prod_vendas,
            ' tab_prod_orcamento and tab_prod_precos can only point at ids that exist here.
            If CadastrandoTabelasdePrecos() = False Then
                MsgBox("Não foi possivel cadastrar as Tabelas de Preços no sistema.", MsgBoxStyle.Exclamation, NomeMensagens)
                Return False
            End If

            'Baixa a aplicação de gestão comercial:
            BackgroundWorkerInstalandoServidor.ReportProgress(17)
            ' CaminhoLocal is a ByRef parameter, so this assignment also changes the caller's
            ' variable. When the call comes from DoWork, that is the form field, and the value
            ' written is the same temp path btniniciar_Click already set. CreateDirectory does
            ' nothing when the folder already exists.
            CaminhoLocal = My.Computer.FileSystem.SpecialDirectories.Temp
            Directory.CreateDirectory(CaminhoLocal)
            CaminhoLocal &= "\"
            ' CaminhoFTP is a ByVal parameter, so pointing it at the application subfolder changes
            ' only this local copy. The form field keeps the base folder.
            CaminhoFTP = "ftp://ftp.alvato.example/AlvaTo/DownloadsSoftwares/CalmeDex"
            ' A failed application download only produces a message. The method still goes on to
            ' report code 100 and returns True, because the server part has already completed.
            If EfetuarDownloadPDV(CaminhoFTP, CaminhoLocal) = False Then
                MsgBox("Não foi possivel baixar e instalar a Aplicação da Gestão Comercial.", MsgBoxStyle.Exclamation, NomeMensagens)
            End If

            ' Code 100 makes ProgressChanged show the final success text.
            BackgroundWorkerInstalandoServidor.ReportProgress(100)
            MsgBox("Instalação finalizada com sucesso.")
            Return True

        Catch ex As Exception
            ' Any exception not caught by a step, such as a download failure, a Process.Start
            ' error or an extraction error, is shown as its full ToString text. The method then
            ' returns False, and any database objects created before the exception remain in
            ' place.
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Starts the given installer executable, waits for it to exit, and treats exit code 0 as
    ''' success. A nonzero code shows a message and returns False. Process.Start throws
    ''' Win32Exception when the path does not exist, and that exception is handled by the caller's
    ''' Catch.
    ''' </summary>
    Public Function InstalarOXampp(CaminhoEXEdoXampp As String) As Boolean
        ' Configurações para iniciar o processo de instalação
        Dim startInfo As New ProcessStartInfo(CaminhoEXEdoXampp)
        ' UseShellExecute must be False for standard output and standard error to be redirected.
        startInfo.UseShellExecute = False
        startInfo.RedirectStandardOutput = True
        startInfo.RedirectStandardError = True

        ' Inicia o processo de instalação
        Dim processoInstalacao As Process = Process.Start(startInfo)

        ' Espera até que o processo de instalação termine
        processoInstalacao.WaitForExit()

        ' Verifica o código de saída do processo
        Dim codigoSaida As Integer = processoInstalacao.ExitCode
        ' Exit code 0 counts as success even if the user installed XAMPP to another folder. That
        ' case is caught only later, when ExecultarMysql and the service check look at C:\xampp.
        If codigoSaida <> 0 Then
            ' Se o código de saída não for 0, houve um erro durante a instalação
            MsgBox("Erro ao efetuar a instalação do XAMPP.")

            ' Fecha os fluxos de saída e erro
            processoInstalacao.StandardOutput.Close()
            ' Both redirected streams are closed on the failure path before returning.
            processoInstalacao.StandardError.Close()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Feeds a fixed batch of commands to a hidden cmd process. The batch changes into the XAMPP
    ''' MySQL folder, copies my.ini into the Windows folder, registers mysqld as a service named
    ''' mysql, and starts it with net start. Returning True means only that cmd ran and exited
    ''' without an exception. Whether the service actually started is decided later by
    ''' VerificaseoMysqlestaemExecucao.
    ''' </summary>
    Public Function ExecultarMysql() As Boolean
        Dim xamppPath As String = "C:\xampp\xampp-control.exe"

        ' Verifica se o XAMPP já está no caminho padrão
        If Not File.Exists(xamppPath) Then
            ' Returns False without starting anything when the control panel is not at the default
            ' path. Every command below assumes the C:\xampp layout.
            MsgBox("Desculpe, mais o Xampp Control não está instalado na pasta padrão (C:\xampp\xampp-control.exe). Inicie o Mysql Manualmente.", MsgBoxStyle.Exclamation, NomeMensagens)
            Return False
        End If

        ' Verifica se o caminho do XAMPP Control Panel existe
        If Not File.Exists(xamppPath) Then
            MsgBox("Desculpe, mas o Xampp Control não está instalado na pasta padrão (C:\xampp\xampp-control.exe). Inicie o MySQL manualmente.", MsgBoxStyle.Exclamation, "NomeMensagens")
            Return False
        Else

            Try
                ' Comandos para instalar e iniciar o serviço do MySQL:
                Dim entrarNaPastaDoMysql As String = "cd C:\xampp\mysql"
                ' Sent immediately after the copy command so that it can serve as the reply if
                ' copy asks for confirmation to overwrite an existing my.ini. If no prompt
                ' appears, cmd receives it as an ordinary command line.
                Dim confirmarCopia As String = "s"
                ' %cd% is expanded by cmd when this line runs, after the cd above, so the source
                ' resolves to C:\xampp\mysql\bin\my.ini. %windir% names the Windows folder.
                Dim copiarMyIni As String = "copy ""%cd%\bin\my.ini"" %windir%\my.ini"
                ' Registers a Windows service named mysql that reads the same my.ini. Registration
                ' fails if a service with that name already exists, and this method still returns
                ' True in that case.
                Dim instalarServico As String = "bin\mysqld.exe --install mysql --defaults-file=""%cd%\bin\my.ini"""
                ' Starts the service that was just registered. VerificaseoMysqlestaemExecucao
                ' queries it as MySQL, and sc matches service names without regard to case.
                Dim iniciarServico As String = "net start mysql"

                ' Configurando o processo do prompt de comando
                Dim infoProcesso As New ProcessStartInfo("cmd.exe")
                infoProcesso.Verb = "runas" ' Executar como Administrador
                ' Standard input is redirected so that the commands can be written from this
                ' process instead of typed by a user.
                infoProcesso.RedirectStandardInput = True
                infoProcesso.RedirectStandardOutput = True
                infoProcesso.RedirectStandardError = True ' Redirecionar erros
                infoProcesso.UseShellExecute = False
                infoProcesso.CreateNoWindow = True

                ' Iniciando o processo do prompt de comando
                Dim processo As Process = Process.Start(infoProcesso)

                ' Criando um StreamWriter para enviar comandos ao prompt de comando
                Dim writer As StreamWriter = processo.StandardInput

                ' Enviando os comandos ao prompt de comando
                writer.WriteLine(entrarNaPastaDoMysql)
                writer.WriteLine(copiarMyIni)
                writer.WriteLine(confirmarCopia)
                writer.WriteLine(instalarServico)
                writer.WriteLine(iniciarServico)

                ' Closing standard input signals end of input, so cmd exits after the last
                ' command. Without this, the EndOfStream loop below would never finish, because
                ' cmd would keep waiting for more input.
                writer.Close()
                ' Lendo a saída do prompt de comando até o final do processo
                Dim output As String = ""
                ' Standard output is drained fully before WaitForExit, so cmd cannot block on a
                ' full pipe. The collected text is not examined afterwards.
                While Not processo.StandardOutput.EndOfStream
                    Dim line As String = processo.StandardOutput.ReadLine()
                    output += line & Environment.NewLine
                End While

                ' Aguardando o encerramento do processo
                processo.WaitForExit()
                processo.Close()
                ' Close releases the process handle. The True result reflects only that the batch
                ' ran, as described above.
                Return True
            Catch ex As Exception
                ' Reached when cmd cannot be started, for example when Process.Start fails.
                MsgBox("Erro ao iniciar o processo: " & ex.Message)
                Return False
            End Try

        End If
    End Function

    ''' <summary>
    ''' Runs "sc query MySQL" through a hidden cmd and returns True only when the captured output
    ''' contains the text RUNNING. A stopped or starting service, or a query for a service that does
    ''' not exist, produces output without that word and gives False.
    ''' </summary>
    Public Function VerificaseoMysqlestaemExecucao() As Boolean
        '' Executando o comando "sc query MySQL" para verificar o status do serviço MySQL

        Dim infoProcesso As New ProcessStartInfo("cmd.exe")
        infoProcesso.RedirectStandardInput = True
        infoProcesso.RedirectStandardOutput = True
        infoProcesso.RedirectStandardError = True ' Redirecionar erros
        infoProcesso.UseShellExecute = False
        infoProcesso.CreateNoWindow = True

        ' Iniciando o processo do prompt de comando
        Dim processo As Process = Process.Start(infoProcesso)

        ' Criando um StreamWriter para enviar comandos ao prompt de comando
        Dim writer As StreamWriter = processo.StandardInput

        ' Criando um StreamReader para ler a saída do prompt de comando
        Dim reader As StreamReader = processo.StandardOutput

        ' Executando o comando para consultar o status do serviço MySQL
        writer.WriteLine("sc query MySQL")
        ' Closing the writer lets cmd reach end of input and exit, which is what allows ReadToEnd
        ' below to return.
        writer.Close()

        ' Lendo a saída do comando
        Dim output As String = reader.ReadToEnd()

        ' Aguardando o encerramento do processo
        processo.WaitForExit()
        ' The whole output has been read before WaitForExit, so the wait cannot block on a full
        ' output pipe.
        processo.Close()

        ' Verificando se o serviço MySQL está em execução
        If output.Contains("RUNNING") Then
            ' Contains is case-sensitive, so the match relies on sc printing the state name in
            ' upper case.
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Connects to localhost as root and creates the database named by BancodeDados. Any server
    ''' error, including an existing database of that name, is shown in a message box and turned
    ''' into False.
    ''' </summary>
    Public Function CriaBancodeDados() As Boolean
        ' String de conexão

        Dim connectionString As String = "server=localhost;user=" & UsuarioBancodeDadosRoot & ";password=" & SenhaBancodeDadosRoot & ";"
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(connectionString)
                connection.Open()

                ' Comando SQL para criar o banco de dados do sistema
                Dim createDBQuery As String = "CREATE DATABASE " & BancodeDados & ";"
                Dim createDBCmd As New MySqlCommand(createDBQuery, connection)
                ' Executar o comando para criar o banco de dados
                createDBCmd.ExecuteNonQuery()
                ' Returning inside the Using block still disposes the connection before the value
                ' reaches the caller.
                Return True
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro ao Criar o Banco de Dados: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates every application table, with columns, defaults and character sets, by sending a
    ''' single multi-statement script over ConectaBancoLocal. Tables are created without primary
    ''' keys, indexes or AUTO_INCREMENT, and CriarChavesdoBancodeDados must run next to add them.
    ''' </summary>
    Public Function ImportaroBancodeDados() As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para criar as Tabelas no Banco de Dados
                Dim ComandoSQL As String = "-- phpMyAdmin SQL Dump
-- version 5.2.1
-- https://www.phpmyadmin.net/
--
-- Host: 127.0.0.1
-- Tempo de geração: 25-Mar-2024 às 22:28
-- Versão do servidor: 10.4.32-MariaDB
-- versão do PHP: 8.1.25

SET SQL_MODE = 'NO_AUTO_VALUE_ON_ZERO';
START TRANSACTION;
SET time_zone = '+00:00';


/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;
/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;
/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;
/*!40101 SET NAMES utf8mb4 */;

--
-- Banco de dados: `evrivan`
--

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabbancos`
--

CREATE TABLE `tabbancos` (
  `id_banco` int(11) NOT NULL,
  `nome` varchar(100) NOT NULL,
  `obs` varchar(50) NOT NULL,
  `client_id` varchar(100) NOT NULL,
  `client_secret` varchar(100) NOT NULL,
  `chave` varchar(100) NOT NULL,
  `token` varchar(100) NOT NULL,
  `validade` datetime DEFAULT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabcaixa`
--

CREATE TABLE `tabcaixa` (
  `id_lancamento` int(11) NOT NULL,
  `data` date NOT NULL,
  `tipo` varchar(20) NOT NULL,
  `descricao` varchar(255) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1,
  `caixa` int(11) NOT NULL,
  `id_fechamento` int(11) NOT NULL,
  `id_login` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabcaixas`
--

CREATE TABLE `tabcaixas` (
  `id_caixa` int(11) NOT NULL,
  `numerocaixa` int(11) NOT NULL,
  `caixafechado` tinyint(1) NOT NULL DEFAULT 0,
  `usardadosgerais` tinyint(1) NOT NULL DEFAULT 1,
  `razaosocial` varchar(50) NOT NULL,
  `nomefantasia` varchar(150) NOT NULL,
  `cnpj` varchar(30) NOT NULL,
  `ie` varchar(20) NOT NULL,
  `im` varchar(20) NOT NULL,
  `indRatISSQN` varchar(20) NOT NULL,
  `regtribISSQN` varchar(30) NOT NULL,
  `regimetributario` varchar(30) NOT NULL,
  `cep` varchar(9) NOT NULL,
  `uf` varchar(2) NOT NULL,
  `cidade` varchar(100) NOT NULL,
  `cmun` int(10) NOT NULL,
  `bairro` varchar(150) NOT NULL,
  `logradouro` varchar(150) NOT NULL,
  `n` varchar(30) NOT NULL,
  `complemento` varchar(50) NOT NULL,
  `cuf` int(11) NOT NULL,
  `telefone` varchar(100) NOT NULL,
  `whatsapp` varchar(100) NOT NULL,
  `endereco` varchar(255) NOT NULL,
  `status` tinyint(1) NOT NULL,
  `satcaixa` int(11) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabclientes`
--

CREATE TABLE `tabclientes` (
  `id_cliente` int(11) NOT NULL,
  `nome` varchar(150) NOT NULL,
  `cpf` varchar(20) DEFAULT NULL,
  `telefone` varchar(16) DEFAULT NULL,
  `celular` varchar(16) DEFAULT NULL,
  `whatsapp` varchar(16) DEFAULT NULL,
  `cep` varchar(9) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `cuf` int(11) NOT NULL DEFAULT 35,
  `cidade` varchar(100) DEFAULT NULL,
  `cmun` int(10) NOT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `logradouro` varchar(150) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(30) DEFAULT NULL,
  `pontodereferencia` varchar(255) DEFAULT NULL,
  `email` varchar(120) DEFAULT NULL,
  `obs` text DEFAULT NULL,
  `status` tinyint(1) NOT NULL,
  `taxaentrega` decimal(10,2) NOT NULL,
  `clienteespecial` tinyint(1) NOT NULL DEFAULT 0,
  `nomefantasia` varchar(100) NOT NULL,
  `indIEDest` varchar(50) NOT NULL DEFAULT '9- Não Contribuinte',
  `ie` varchar(20) NOT NULL,
  `isuf` varchar(20) NOT NULL,
  `id_tabelapreco` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabclientescopia`
--

CREATE TABLE `tabclientescopia` (
  `id_cliente` int(11) NOT NULL,
  `nome` varchar(150) NOT NULL,
  `cpf` varchar(20) DEFAULT NULL,
  `telefone` varchar(16) DEFAULT NULL,
  `celular` varchar(16) DEFAULT NULL,
  `whatsapp` varchar(16) DEFAULT NULL,
  `cep` varchar(9) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `logradouro` varchar(150) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(30) DEFAULT NULL,
  `pontodereferencia` varchar(255) DEFAULT NULL,
  `email` varchar(120) DEFAULT NULL,
  `obs` text DEFAULT NULL,
  `status` tinyint(1) NOT NULL,
  `taxaentrega` decimal(10,2) NOT NULL,
  `clienteespecial` tinyint(1) NOT NULL DEFAULT 0,
  `nomefantasia` varchar(100) NOT NULL,
  `ie` varchar(20) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabcompras`
--

CREATE TABLE `tabcompras` (
  `id_compra` int(11) NOT NULL,
  `id_vendedor` int(11) NOT NULL,
  `fornecedor` varchar(255) NOT NULL,
  `datadacompra` datetime NOT NULL,
  `observacoes` text NOT NULL,
  `status` tinyint(1) NOT NULL,
  `frete` decimal(10,2) NOT NULL,
  `tipoentrega` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabcontroleinterno`
--

CREATE TABLE `tabcontroleinterno` (
  `id_controle` int(11) NOT NULL,
  `id_item_tab_prod_compras` int(11) NOT NULL,
  `qntd` decimal(10,2) NOT NULL,
  `motivo` varchar(255) NOT NULL,
  `data` datetime NOT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabdespesas`
--

CREATE TABLE `tabdespesas` (
  `id_despesa` int(11) NOT NULL,
  `datacompra` date NOT NULL,
  `datavencimento` date NOT NULL,
  `meiodepagamento` varchar(50) NOT NULL,
  `descricao` varchar(255) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1,
  `fixa` tinyint(1) NOT NULL DEFAULT 0,
  `datafimfixo` date NOT NULL DEFAULT '3000-01-01',
  `departamento` varchar(100) NOT NULL,
  `categoria` varchar(100) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabdevolucoes`
--

CREATE TABLE `tabdevolucoes` (
  `id_devolucao` int(11) NOT NULL,
  `id_item` int(11) NOT NULL,
  `data` datetime NOT NULL,
  `qntd` decimal(10,2) NOT NULL,
  `motivo` varchar(255) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabequipamentossat`
--

CREATE TABLE `tabequipamentossat` (
  `id_sat` int(11) NOT NULL,
  `fabricantesat` varchar(11) NOT NULL,
  `paginaodigo` varchar(10) NOT NULL,
  `modeloinicializacao` int(11) NOT NULL,
  `layoutcfe` varchar(5) NOT NULL,
  `ambiente` int(11) NOT NULL,
  `caminhodllsat` text NOT NULL,
  `caminholog` text NOT NULL,
  `formatarxml` tinyint(1) NOT NULL,
  `formataruft8` tinyint(1) NOT NULL,
  `cnpjhouse` varchar(30) NOT NULL,
  `codativacaosat` varchar(20) NOT NULL,
  `numeroseriesat` int(11) NOT NULL,
  `assinatura` text NOT NULL,
  `localarqrequisicao` text NOT NULL,
  `localarqxmlaut` text NOT NULL,
  `localarqretorno` text NOT NULL,
  `salvarnoservidor` tinyint(1) NOT NULL,
  `salvarcfe` tinyint(1) NOT NULL,
  `salvarenvio` tinyint(1) NOT NULL,
  `salvarcfecanc` tinyint(1) NOT NULL,
  `separarpormes` tinyint(1) NOT NULL,
  `separarporano` tinyint(1) NOT NULL,
  `separarporcnpj` tinyint(1) NOT NULL,
  `passarcfeiniparalog` tinyint(1) NOT NULL,
  `xmlsignlib` int(2) NOT NULL,
  `cryptlib` varchar(100) NOT NULL,
  `pastaschemas` text NOT NULL,
  `tipoimpressao` int(2) NOT NULL,
  `impressora` varchar(200) NOT NULL,
  `ncopias` int(2) NOT NULL,
  `nomesoftwarehouse` varchar(100) NOT NULL,
  `sitesoftwarehouse` varchar(100) NOT NULL,
  `mensagemrodape` varchar(100) NOT NULL,
  `largpdv` int(11) NOT NULL,
  `margemtopo` int(11) NOT NULL,
  `margembaixo` int(11) NOT NULL,
  `margemesquerda` int(11) NOT NULL,
  `margemdireita` int(11) NOT NULL,
  `mostrarprevia` tinyint(1) NOT NULL,
  `mostrarsetup` tinyint(1) NOT NULL,
  `mostrarstatus` tinyint(1) NOT NULL,
  `qrcodelateral` tinyint(1) NOT NULL,
  `imprimirdeolhoimposto` tinyint(1) NOT NULL,
  `imprimircpfnaoinformado` tinyint(1) NOT NULL,
  `imprimirdesceacresc` tinyint(1) NOT NULL,
  `lognivel` int(1) NOT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabestoqueaberto`
--

CREATE TABLE `tabestoqueaberto` (
  `id_item` int(11) NOT NULL,
  `id_prodfechado` int(11) NOT NULL,
  `id_prodaberto` int(11) NOT NULL,
  `estoqueaberto` decimal(10,2) NOT NULL,
  `estoquerestante` decimal(10,2) NOT NULL,
  `validade` date NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabfechamentos`
--

CREATE TABLE `tabfechamentos` (
  `id_fechamento` int(11) NOT NULL,
  `datalancamento` datetime NOT NULL,
  `data` date NOT NULL,
  `caixa` varchar(5) NOT NULL,
  `id_loginpassa` int(11) NOT NULL,
  `id_loginrecebe` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabfolhafuncionario`
--

CREATE TABLE `tabfolhafuncionario` (
  `id_folha` int(11) NOT NULL,
  `id_funcionario` int(11) NOT NULL,
  `mesref` date NOT NULL,
  `datapagamento` date NOT NULL,
  `tipolancamento` varchar(20) NOT NULL,
  `categoria` varchar(100) NOT NULL,
  `motivo` varchar(255) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabfornecedores`
--

CREATE TABLE `tabfornecedores` (
  `id_fornecedor` int(11) NOT NULL,
  `razaosocial` varchar(100) NOT NULL,
  `nomefantasia` varchar(150) NOT NULL,
  `cnpj` varchar(30) DEFAULT NULL,
  `telefone` varchar(14) DEFAULT NULL,
  `celular` varchar(16) DEFAULT NULL,
  `whatsapp` varchar(16) DEFAULT NULL,
  `cep` varchar(9) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `logradouro` varchar(150) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(30) DEFAULT NULL,
  `pontodereferencia` varchar(255) DEFAULT NULL,
  `email` varchar(120) DEFAULT NULL,
  `obs` text DEFAULT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabfuncionarios`
--

CREATE TABLE `tabfuncionarios` (
  `id_funcionario` int(11) NOT NULL,
  `nome` varchar(150) NOT NULL,
  `cpf` varchar(20) DEFAULT NULL,
  `telefone` varchar(14) DEFAULT NULL,
  `celular` varchar(16) DEFAULT NULL,
  `whatsapp` varchar(16) DEFAULT NULL,
  `cep` varchar(9) DEFAULT NULL,
  `uf` varchar(2) DEFAULT NULL,
  `cidade` varchar(100) DEFAULT NULL,
  `bairro` varchar(100) DEFAULT NULL,
  `logradouro` varchar(150) DEFAULT NULL,
  `numero` varchar(20) DEFAULT NULL,
  `complemento` varchar(30) DEFAULT NULL,
  `pontodereferencia` varchar(255) DEFAULT NULL,
  `email` varchar(120) DEFAULT NULL,
  `obs` text DEFAULT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1,
  `login` varchar(20) NOT NULL,
  `senha` varchar(20) NOT NULL,
  `acessarsistema` varchar(5) NOT NULL DEFAULT 'False',
  `editarcliente` varchar(5) NOT NULL DEFAULT 'False',
  `desativarcliente` varchar(5) NOT NULL DEFAULT 'False',
  `ativarcliente` varchar(5) NOT NULL DEFAULT 'False',
  `editarproduto` varchar(5) NOT NULL DEFAULT 'False',
  `desativarproduto` varchar(5) NOT NULL DEFAULT 'False',
  `ativarproduto` varchar(5) NOT NULL DEFAULT 'False',
  `acessarcontroledecompras` varchar(5) NOT NULL DEFAULT 'False',
  `acessarcontroledevendas` varchar(5) NOT NULL DEFAULT 'False',
  `cadastrodefuncionarios` varchar(5) NOT NULL DEFAULT 'False',
  `cadastrodeprodutos` varchar(5) NOT NULL DEFAULT 'False',
  `efetuarcompra` varchar(5) NOT NULL DEFAULT 'False',
  `alterarpagamentos` varchar(5) NOT NULL DEFAULT 'False',
  `abrirrelatorios` varchar(5) NOT NULL DEFAULT 'False',
  `pagamentodefuncionarios` varchar(5) NOT NULL DEFAULT 'False',
  `acessarsalarios` varchar(5) NOT NULL DEFAULT 'False',
  `acessardespesas` varchar(5) NOT NULL DEFAULT 'False',
  `lancardespesa` varchar(5) NOT NULL DEFAULT 'False',
  `excluirdespesa` varchar(5) NOT NULL DEFAULT 'False',
  `cancelarvenda` varchar(5) NOT NULL DEFAULT 'False',
  `acessarcaixa` varchar(5) NOT NULL DEFAULT 'False',
  `excluircaixa` varchar(5) NOT NULL DEFAULT 'False',
  `lancarcaixaantigo` varchar(5) NOT NULL DEFAULT 'False',
  `cadastrarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `editarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `desativarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `ativarfornecedor` varchar(5) NOT NULL DEFAULT 'False',
  `acessatodososcaixas` varchar(5) NOT NULL DEFAULT 'False',
  `descontomaximo` decimal(10,2) NOT NULL,
  `passafechamento` varchar(5) NOT NULL DEFAULT 'False',
  `recebefechamento` varchar(5) NOT NULL DEFAULT 'False',
  `entradaemcaixa` varchar(5) NOT NULL DEFAULT 'False',
  `saidaemcaixa` varchar(5) NOT NULL DEFAULT 'False',
  `abrirfechamento` varchar(5) NOT NULL DEFAULT 'False',
  `excluirfechamento` varchar(5) NOT NULL DEFAULT 'False',
  `emitirorcamento` varchar(5) NOT NULL DEFAULT 'False',
  `emitircfe` varchar(5) NOT NULL DEFAULT 'False',
  `mudaprecovenda` varchar(5) NOT NULL DEFAULT 'False',
  `removeritem` varchar(5) NOT NULL DEFAULT 'False',
  `chaveunica` varchar(20) NOT NULL,
  `alterarvalormenos` varchar(5) NOT NULL DEFAULT 'False',
  `id_cliente` int(11) NOT NULL,
  `pedidocomovale` varchar(5) NOT NULL DEFAULT 'False',
  `baixadeestoque` varchar(5) NOT NULL DEFAULT 'False',
  `emitircfenovamente` tinyint(1) NOT NULL,
  `somentesuasvendas` tinyint(1) NOT NULL,
  `vervendadetodos` tinyint(1) NOT NULL,
  `restaurarsistema` tinyint(1) NOT NULL DEFAULT 0,
  `zerarcredito` tinyint(1) NOT NULL,
  `efetuardevolucao` tinyint(1) NOT NULL,
  `cancelardevolucao` tinyint(1) NOT NULL,
  `imprimirromaneio` tinyint(1) NOT NULL,
  `pedidoentregue` tinyint(1) NOT NULL,
  `emitirnfe` tinyint(1) NOT NULL,
  `controlenfe` tinyint(1) NOT NULL,
  `cancelarnfe` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabgeral`
--

CREATE TABLE `tabgeral` (
  `id_geral` int(11) NOT NULL,
  `ultimobackupnuvem` date NOT NULL,
  `versao` int(11) NOT NULL,
  `razaosocial` varchar(50) NOT NULL,
  `ie` varchar(20) NOT NULL,
  `im` varchar(20) NOT NULL,
  `indRatISSQN` varchar(20) NOT NULL,
  `endereco` varchar(100) NOT NULL,
  `nomefantasia` varchar(150) NOT NULL,
  `regimetributario` varchar(30) NOT NULL,
  `regtribISSQN` varchar(30) NOT NULL,
  `cep` varchar(9) NOT NULL,
  `cidade` varchar(100) NOT NULL,
  `cmun` int(10) NOT NULL DEFAULT 3550308,
  `bairro` varchar(150) NOT NULL,
  `logradouro` varchar(150) NOT NULL,
  `n` varchar(30) NOT NULL,
  `complemento` varchar(50) NOT NULL,
  `uf` varchar(2) NOT NULL,
  `cuf` int(11) NOT NULL DEFAULT 35,
  `telefone` varchar(100) NOT NULL,
  `whatsapp` varchar(100) NOT NULL,
  `logo` blob NOT NULL,
  `id_cliente` int(11) NOT NULL DEFAULT 8,
  `travarsistema` tinyint(1) NOT NULL,
  `viaduplaentrega` tinyint(1) NOT NULL DEFAULT 0,
  `emailcontabil` varchar(150) NOT NULL,
  `cnpj` varchar(30) NOT NULL,
  `chavesat` text NOT NULL,
  `codigoativacaosat` varchar(20) NOT NULL,
  `vendadegelado` tinyint(1) NOT NULL DEFAULT 1,
  `acrecimodebito` decimal(10,2) NOT NULL,
  `acrecimocredito` decimal(10,2) NOT NULL,
  `consumolocal` tinyint(1) NOT NULL,
  `aceitarpagvale` varchar(5) NOT NULL DEFAULT 'False',
  `imprimiraofinalizar` tinyint(1) NOT NULL DEFAULT 1,
  `cfop` varchar(5) NOT NULL DEFAULT '5405',
  `situacaotributaria` varchar(255) NOT NULL DEFAULT '102 - Tributada pelo Simples Nacional sem permissão de crédito.',
  `origemdamercadoria` varchar(255) NOT NULL DEFAULT '0 - Nacional, exceto as indicadas nos códigos 3, 4, 5 e 8.',
  `valoricms` decimal(10,2) NOT NULL DEFAULT 0.00,
  `porcicms` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stpis` varchar(255) NOT NULL DEFAULT '99 - Outras Operações',
  `valorpis` decimal(10,2) NOT NULL DEFAULT 0.00,
  `porcpis` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stcofins` varchar(255) NOT NULL DEFAULT '99 - Outras Operações',
  `valorcofins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `porccofins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `imprimirapix` tinyint(1) NOT NULL DEFAULT 1,
  `mostrarestoqueadicionaritem` tinyint(1) NOT NULL,
  `habilitarsite` tinyint(1) NOT NULL DEFAULT 0,
  `servidorsite` varchar(100) NOT NULL,
  `bancodedadossite` varchar(100) NOT NULL,
  `usuariosite` varchar(30) NOT NULL,
  `senhasite` varchar(30) NOT NULL,
  `portasite` varchar(5) NOT NULL,
  `imprimiretiquetacomlogo` tinyint(1) NOT NULL DEFAULT 0,
  `padraodeentrega` int(1) NOT NULL DEFAULT 0,
  `entregasomentecomtaxa` tinyint(1) NOT NULL DEFAULT 0,
  `carregarlistaprodutosvenda` tinyint(1) NOT NULL DEFAULT 0,
  `imprimirendentrega` tinyint(1) NOT NULL DEFAULT 0,
  `decimalnavenda` tinyint(1) NOT NULL DEFAULT 0,
  `chave` varchar(20) NOT NULL,
  `usofiscal` tinyint(1) NOT NULL DEFAULT 1,
  `backupnuvem` tinyint(1) NOT NULL DEFAULT 1,
  `acessoremoto` tinyint(1) NOT NULL DEFAULT 1,
  `bancoatualizado` tinyint(1) NOT NULL DEFAULT 1,
  `descontopix` decimal(10,2) NOT NULL,
  `ambientenfe` int(1) NOT NULL,
  `tpImpNFe` int(1) NOT NULL,
  `dadospfx` text NOT NULL,
  `numeroseriecert` varchar(200) NOT NULL,
  `senhacert` varchar(30) NOT NULL,
  `pastaNFe` text NOT NULL,
  `soldataentrega` tinyint(1) NOT NULL,
  `aceitarespitem` tinyint(1) NOT NULL,
  `mostrarfaturado` tinyint(1) NOT NULL,
  `imprimirassinaturacliente` tinyint(1) NOT NULL,
  `aceitacreditocliente` tinyint(1) NOT NULL,
  `multilojas` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabhistoricodeprocedimentos`
--

CREATE TABLE `tabhistoricodeprocedimentos` (
  `id_procedimento` int(11) NOT NULL,
  `data` datetime NOT NULL,
  `login` varchar(100) NOT NULL,
  `procedimento` text NOT NULL,
  `tela` varchar(50) NOT NULL,
  `computador` varchar(50) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tablistacompra`
--

CREATE TABLE `tablistacompra` (
  `id_item` int(11) NOT NULL,
  `id_produto` int(11) NOT NULL,
  `qntd` decimal(10,2) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabmontanteprodutos`
--

CREATE TABLE `tabmontanteprodutos` (
  `id_montante` int(11) NOT NULL,
  `id_produto` int(11) NOT NULL,
  `id_produtosec` int(11) NOT NULL,
  `qntd` decimal(10,2) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabnfe`
--

CREATE TABLE `tabnfe` (
  `id_nfe` int(11) NOT NULL,
  `id_cliente` int(11) NOT NULL,
  `dhEmi` datetime NOT NULL,
  `dhSaiEnt` datetime NOT NULL,
  `tpNF` varchar(20) NOT NULL,
  `idDest` varchar(30) NOT NULL,
  `tpAmb` varchar(20) NOT NULL,
  `tpImp` varchar(60) NOT NULL,
  `tpEmis` varchar(60) NOT NULL,
  `finNFe` varchar(30) NOT NULL,
  `indFinal` varchar(25) NOT NULL,
  `indPres` varchar(150) NOT NULL,
  `cMunFG` int(10) NOT NULL,
  `modFrete` varchar(50) NOT NULL,
  `status` tinyint(1) NOT NULL,
  `valorentrega` decimal(10,2) NOT NULL,
  `observacoes` text NOT NULL,
  `chave` varchar(255) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `taborcamentos`
--

CREATE TABLE `taborcamentos` (
  `id_orcamento` int(11) NOT NULL,
  `id_cliente` int(11) NOT NULL,
  `id_vendedor` int(11) NOT NULL,
  `data` datetime NOT NULL,
  `observacoes` text NOT NULL,
  `status` tinyint(1) NOT NULL,
  `valorentrega` decimal(10,2) NOT NULL,
  `tipoentrega` tinyint(1) NOT NULL,
  `ncaixa` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabpagamentoscadastrados`
--

CREATE TABLE `tabpagamentoscadastrados` (
  `id_pagamento` int(11) NOT NULL,
  `meiodepagamento` varchar(30) NOT NULL,
  `acrescimo` decimal(10,5) NOT NULL,
  `diasparacair` int(11) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabprodutos`
--

CREATE TABLE `tabprodutos` (
  `id_produto` int(11) NOT NULL,
  `nome` varchar(100) NOT NULL,
  `un` varchar(10) NOT NULL,
  `avisoestoque` decimal(10,0) NOT NULL,
  `estoque` decimal(10,0) NOT NULL,
  `custo` decimal(10,2) NOT NULL,
  `markup` decimal(10,2) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `codigodebarras` varchar(50) NOT NULL,
  `imagem` varchar(255) NOT NULL,
  `datacadastro` date NOT NULL,
  `dataalteracao` date NOT NULL,
  `status` tinyint(1) NOT NULL,
  `descricaodoproduto` text NOT NULL,
  `compraeouvenda` varchar(30) DEFAULT 'Compra e Venda',
  `tipodeproduto` int(1) NOT NULL,
  `qntdcaixa` decimal(10,2) NOT NULL,
  `departamento` varchar(30) NOT NULL,
  `categoria` varchar(30) NOT NULL,
  `qntdproduto` decimal(10,2) NOT NULL,
  `ncm` varchar(30) NOT NULL,
  `quentegelado` tinyint(1) NOT NULL,
  `valorgelado` decimal(10,2) NOT NULL,
  `CFOP` int(5) NOT NULL DEFAULT 5405,
  `CEST` varchar(20) NOT NULL,
  `situacaotributaria` varchar(200) NOT NULL DEFAULT '102 - Tributada pelo Simples Nacional sem permissão de crédito.',
  `origemdamercadoria` varchar(200) NOT NULL DEFAULT '0 - Nacional, exceto as indicadas nos códigos 3, 4, 5 e 8.',
  `valoricms` decimal(10,2) NOT NULL DEFAULT 0.00,
  `porcicms` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stpis` varchar(100) NOT NULL DEFAULT '99 - Outras Operações',
  `porcpis` decimal(10,2) NOT NULL DEFAULT 0.00,
  `valorpis` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stcofins` varchar(100) NOT NULL DEFAULT '99 - Outras Operações',
  `porcconfins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `valorcofins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `consumoloc` tinyint(1) NOT NULL DEFAULT 0,
  `valorconsumoloc` decimal(10,2) NOT NULL,
  `eantrib` varchar(30) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabsalarios`
--

CREATE TABLE `tabsalarios` (
  `id_salario` int(11) NOT NULL,
  `id_funcionario` int(11) NOT NULL,
  `dataajuste` date NOT NULL,
  `obs` varchar(255) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabservidores`
--

CREATE TABLE `tabservidores` (
  `id_servidor` int(11) NOT NULL,
  `nome` varchar(255) NOT NULL,
  `endereco` varchar(255) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabtabelasdepreco`
--

CREATE TABLE `tabtabelasdepreco` (
  `id_preco` int(11) NOT NULL,
  `nome` varchar(30) NOT NULL,
  `padrao` tinyint(1) NOT NULL,
  `status` tinyint(1) NOT NULL,
  `exclusivoclientes` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabtiposdeprodutos`
--

CREATE TABLE `tabtiposdeprodutos` (
  `id_tipo` int(11) NOT NULL,
  `nome` varchar(30) NOT NULL,
  `padrao` tinyint(1) NOT NULL,
  `status` tinyint(1) NOT NULL,
  `exclusivoclientes` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabvaloresfechamento`
--

CREATE TABLE `tabvaloresfechamento` (
  `id_lancamento` int(11) NOT NULL,
  `id_fechamento` int(11) NOT NULL,
  `pagamento` varchar(50) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `conferencia` decimal(10,2) NOT NULL,
  `diferenca` decimal(10,2) NOT NULL,
  `motivodiferenca` varchar(255) NOT NULL,
  `qntdlancamentos` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tabvendas`
--

CREATE TABLE `tabvendas` (
  `id_venda` int(11) NOT NULL,
  `id_cliente` int(11) NOT NULL,
  `id_vendedor` int(11) NOT NULL,
  `datadavenda` datetime NOT NULL,
  `observacoes` text NOT NULL,
  `status` tinyint(1) NOT NULL,
  `valorentrega` decimal(10,2) NOT NULL,
  `tipoentrega` tinyint(1) NOT NULL,
  `dataentrega` date DEFAULT NULL,
  `caixa` int(11) NOT NULL,
  `ncupom` int(11) NOT NULL,
  `endentregacons` varchar(255) NOT NULL,
  `motivocancelamento` varchar(255) NOT NULL,
  `chaveanf` varchar(100) NOT NULL,
  `chavecnf` varchar(100) NOT NULL,
  `documentocf` varchar(30) NOT NULL,
  `datacfe` datetime NOT NULL DEFAULT '2022-10-01 00:00:00',
  `datacancelamento` datetime NOT NULL DEFAULT '3000-01-01 00:00:00',
  `consumolocal` tinyint(1) NOT NULL,
  `motorista` varchar(255) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_nfe_nferef`
--

CREATE TABLE `tab_nfe_nferef` (
  `id_nferef` int(11) NOT NULL,
  `id_nfe` int(11) NOT NULL,
  `chave` varchar(100) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_nfe_vendas`
--

CREATE TABLE `tab_nfe_vendas` (
  `id_nfe_vendas` int(11) NOT NULL,
  `id_venda` int(11) NOT NULL,
  `id_nfe` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_pag_compras`
--

CREATE TABLE `tab_pag_compras` (
  `id_lancamento` int(11) NOT NULL,
  `id_compra` int(11) NOT NULL,
  `datalancamento` datetime DEFAULT NULL,
  `datapagamento` datetime NOT NULL DEFAULT '2020-01-01 00:00:00',
  `meiodepagamento` varchar(30) NOT NULL,
  `obs` varchar(100) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_pag_nfe`
--

CREATE TABLE `tab_pag_nfe` (
  `id_lancamento` int(11) NOT NULL,
  `id_nfe` int(11) NOT NULL,
  `datalancamento` datetime DEFAULT NULL,
  `datapagamento` datetime NOT NULL DEFAULT '2020-01-01 00:00:00',
  `meiodepagamento` varchar(30) NOT NULL,
  `obs` varchar(100) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `status` tinyint(1) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_pag_vendas`
--

CREATE TABLE `tab_pag_vendas` (
  `id_lancamento` int(11) NOT NULL,
  `id_venda` int(11) NOT NULL,
  `datalancamento` datetime DEFAULT NULL,
  `datapagamento` datetime NOT NULL DEFAULT '2020-01-01 00:00:00',
  `meiodepagamento` varchar(30) NOT NULL,
  `obs` varchar(100) NOT NULL,
  `valor` decimal(10,2) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1,
  `id_fechamento` int(11) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_swedish_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_prod_compras`
--

CREATE TABLE `tab_prod_compras` (
  `id_item` int(11) NOT NULL,
  `id_compra` int(11) DEFAULT NULL,
  `id_produto` int(11) NOT NULL,
  `datalancamento` date NOT NULL,
  `qntd` decimal(10,2) NOT NULL,
  `un` varchar(10) NOT NULL,
  `custototal` decimal(10,2) NOT NULL,
  `qntdestoque` decimal(10,2) NOT NULL,
  `fabricacao` date NOT NULL DEFAULT '3000-01-01',
  `validade` date NOT NULL DEFAULT '3000-01-01',
  `lote` varchar(20) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_prod_forn`
--

CREATE TABLE `tab_prod_forn` (
  `id_item` int(11) NOT NULL,
  `id_fornecedor` int(11) NOT NULL,
  `id_produto` int(11) NOT NULL,
  `custo` decimal(10,2) NOT NULL,
  `codcompra` varchar(20) NOT NULL,
  `status` tinyint(1) NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_prod_nfe`
--

CREATE TABLE `tab_prod_nfe` (
  `id_item` int(11) NOT NULL,
  `id_nfe` int(11) NOT NULL,
  `id_produto` int(11) NOT NULL,
  `id_preco` int(11) NOT NULL,
  `qntd` decimal(10,2) NOT NULL,
  `un` varchar(10) NOT NULL,
  `custototal` decimal(10,2) NOT NULL,
  `valortotal` decimal(10,2) NOT NULL,
  `descontototal` decimal(10,2) NOT NULL,
  `cfop` varchar(5) NOT NULL DEFAULT '5102',
  `porcentagemicms` decimal(10,2) NOT NULL,
  `valoricms` decimal(10,2) NOT NULL,
  `porcentagempis` decimal(10,2) NOT NULL,
  `valorpis` decimal(10,2) NOT NULL,
  `cest` varchar(20) NOT NULL,
  `situacaotributaria` varchar(100) NOT NULL DEFAULT '101',
  `origemdamercadoria` varchar(100) NOT NULL DEFAULT '0',
  `stpis` varchar(100) NOT NULL DEFAULT '99',
  `stcofins` varchar(100) NOT NULL DEFAULT '99',
  `porcconfins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `valorcofins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stipi` varchar(100) NOT NULL,
  `enquadramentoipi` varchar(100) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_prod_orcamento`
--

CREATE TABLE `tab_prod_orcamento` (
  `id_item` int(11) NOT NULL,
  `id_orcamento` int(11) NOT NULL,
  `id_produto` int(11) NOT NULL,
  `qntd` decimal(10,2) NOT NULL,
  `un` varchar(10) NOT NULL,
  `custototal` decimal(10,2) NOT NULL,
  `valortotal` decimal(10,2) NOT NULL,
  `id_preco` int(11) NOT NULL DEFAULT 1,
  `especificacoes` text NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_prod_precos`
--

CREATE TABLE `tab_prod_precos` (
  `id_lancamento` int(11) NOT NULL,
  `id_produto` int(11) NOT NULL,
  `id_preco` int(11) NOT NULL,
  `qntdinicio` decimal(10,2) NOT NULL DEFAULT 0.00,
  `qntdfim` decimal(10,2) NOT NULL DEFAULT 99999.00,
  `datainicio` date NOT NULL DEFAULT '2023-01-01',
  `datafim` date NOT NULL DEFAULT '3000-01-01',
  `valor` decimal(10,2) NOT NULL,
  `status` int(11) NOT NULL,
  `obs` text NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4 COLLATE=utf8mb4_general_ci;

-- --------------------------------------------------------

--
-- Estrutura da tabela `tab_prod_vendas`
--

CREATE TABLE `tab_prod_vendas` (
  `id_item` int(11) NOT NULL,
  `id_venda` int(11) NOT NULL,
  `id_produto` int(11) NOT NULL,
  `qntd` decimal(10,2) NOT NULL,
  `un` varchar(10) NOT NULL,
  `custototal` decimal(10,2) NOT NULL,
  `valortotal` decimal(10,2) NOT NULL,
  `descontototal` decimal(10,2) NOT NULL,
  `id_preco` int(11) NOT NULL DEFAULT 0,
  `cfop` varchar(5) NOT NULL DEFAULT '5102',
  `porcentagemicms` decimal(10,2) NOT NULL,
  `valoricms` decimal(10,2) NOT NULL,
  `porcentagempis` decimal(10,2) NOT NULL,
  `valorpis` decimal(10,2) NOT NULL,
  `cest` varchar(20) NOT NULL,
  `situacaotributaria` varchar(3) NOT NULL DEFAULT '101',
  `origemdamercadoria` varchar(1) NOT NULL DEFAULT '0',
  `stpis` varchar(2) NOT NULL DEFAULT '99',
  `stcofins` varchar(2) NOT NULL DEFAULT '99',
  `porcconfins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `valorcofins` decimal(10,2) NOT NULL DEFAULT 0.00,
  `stipi` varchar(2) NOT NULL,
  `enquadramentoipi` varchar(10) NOT NULL,
  `especificacoes` varchar(255) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=latin1 COLLATE=latin1_general_ci;


"

                ' The whole script is sent as one command, and the server runs its statements in
                ' order until the first error, which raises an exception here. CREATE TABLE
                ' commits implicitly in MySQL and MariaDB, so tables created before a failing
                ' statement remain. This command keeps the default CommandTimeout, unlike the key
                ' step.
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ' Executar o comando para criar as tabelas
                ComandoSQLCMD.ExecuteNonQuery()

                ' A True result means every CREATE TABLE in the script was executed.
                Return True
            End Using
        Catch ex As Exception
            ' The message text is the same as the one used by CriaBancodeDados and
            ' CriarChavesdoBancodeDados, so the text alone does not tell which of the three steps
            ' failed.
            MessageBox.Show("Erro ao Criar o Banco de Dados: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds primary keys, secondary indexes, AUTO_INCREMENT settings and foreign keys to the tables
    ''' built by ImportaroBancodeDados, using a second multi-statement script over
    ''' ConectaBancoLocal. It must run after the import and before any of the seeding inserts,
    ''' because those inserts rely on the keys.
    ''' </summary>
    Public Function CriarChavesdoBancodeDados() As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para criar as chaves das Tabelas no Banco de Dados
                Dim ComandoSQL As String = "
--
-- Índices para tabelas despejadas
--

--
-- Índices para tabela `tabbancos`
--
ALTER TABLE `tabbancos`
  ADD PRIMARY KEY (`id_banco`);

--
-- Índices para tabela `tabcaixa`
--
ALTER TABLE `tabcaixa`
  ADD PRIMARY KEY (`id_lancamento`);

--
-- Índices para tabela `tabcaixas`
--
ALTER TABLE `tabcaixas`
  ADD PRIMARY KEY (`id_caixa`);

--
-- Índices para tabela `tabclientes`
--
ALTER TABLE `tabclientes`
  ADD PRIMARY KEY (`id_cliente`);

--
-- Índices para tabela `tabclientescopia`
--
ALTER TABLE `tabclientescopia`
  ADD PRIMARY KEY (`id_cliente`);

--
-- Índices para tabela `tabcompras`
--
ALTER TABLE `tabcompras`
  ADD PRIMARY KEY (`id_compra`),
  ADD KEY `fk_tabvendas_id_vendedor` (`id_vendedor`);

--
-- Índices para tabela `tabcontroleinterno`
--
ALTER TABLE `tabcontroleinterno`
  ADD PRIMARY KEY (`id_controle`);

--
-- Índices para tabela `tabdespesas`
--
ALTER TABLE `tabdespesas`
  ADD PRIMARY KEY (`id_despesa`);

--
-- Índices para tabela `tabdevolucoes`
--
ALTER TABLE `tabdevolucoes`
  ADD PRIMARY KEY (`id_devolucao`);

--
-- Índices para tabela `tabequipamentossat`
--
ALTER TABLE `tabequipamentossat`
  ADD PRIMARY KEY (`id_sat`);

--
-- Índices para tabela `tabestoqueaberto`
--
ALTER TABLE `tabestoqueaberto`
  ADD PRIMARY KEY (`id_item`);

--
-- Índices para tabela `tabfechamentos`
--
ALTER TABLE `tabfechamentos`
  ADD PRIMARY KEY (`id_fechamento`);

--
-- Índices para tabela `tabfolhafuncionario`
--
ALTER TABLE `tabfolhafuncionario`
  ADD PRIMARY KEY (`id_folha`);

--
-- Índices para tabela `tabfornecedores`
--
ALTER TABLE `tabfornecedores`
  ADD PRIMARY KEY (`id_fornecedor`);

--
-- Índices para tabela `tabfuncionarios`
--
ALTER TABLE `tabfuncionarios`
  ADD PRIMARY KEY (`id_funcionario`),
  ADD UNIQUE KEY `razaosocial` (`nome`);

--
-- Índices para tabela `tabgeral`
--
ALTER TABLE `tabgeral`
  ADD PRIMARY KEY (`id_geral`);

--
-- Índices para tabela `tabhistoricodeprocedimentos`
--
ALTER TABLE `tabhistoricodeprocedimentos`
  ADD PRIMARY KEY (`id_procedimento`);

--
-- Índices para tabela `tabmontanteprodutos`
--
ALTER TABLE `tabmontanteprodutos`
  ADD PRIMARY KEY (`id_montante`);

--
-- Índices para tabela `tabnfe`
--
ALTER TABLE `tabnfe`
  ADD PRIMARY KEY (`id_nfe`);

--
-- Índices para tabela `taborcamentos`
--
ALTER TABLE `taborcamentos`
  ADD PRIMARY KEY (`id_orcamento`),
  ADD KEY `fk_tabvendas_id_cliente` (`id_cliente`),
  ADD KEY `fk_tabvendas_id_vendedor` (`id_vendedor`);

--
-- Índices para tabela `tabpagamentoscadastrados`
--
ALTER TABLE `tabpagamentoscadastrados`
  ADD PRIMARY KEY (`id_pagamento`);

--
-- Índices para tabela `tabprodutos`
--
ALTER TABLE `tabprodutos`
  ADD PRIMARY KEY (`id_produto`);

--
-- Índices para tabela `tabsalarios`
--
ALTER TABLE `tabsalarios`
  ADD PRIMARY KEY (`id_salario`);

--
-- Índices para tabela `tabservidores`
--
ALTER TABLE `tabservidores`
  ADD PRIMARY KEY (`id_servidor`);

--
-- Índices para tabela `tabtabelasdepreco`
--
ALTER TABLE `tabtabelasdepreco`
  ADD PRIMARY KEY (`id_preco`);

--
-- Índices para tabela `tabtiposdeprodutos`
--
ALTER TABLE `tabtiposdeprodutos`
  ADD PRIMARY KEY (`id_tipo`);

--
-- Índices para tabela `tabvaloresfechamento`
--
ALTER TABLE `tabvaloresfechamento`
  ADD PRIMARY KEY (`id_lancamento`);

--
-- Índices para tabela `tabvendas`
--
ALTER TABLE `tabvendas`
  ADD PRIMARY KEY (`id_venda`),
  ADD KEY `fk_tabvendas_id_cliente` (`id_cliente`),
  ADD KEY `fk_tabvendas_id_vendedor` (`id_vendedor`);

--
-- Índices para tabela `tab_nfe_nferef`
--
ALTER TABLE `tab_nfe_nferef`
  ADD PRIMARY KEY (`id_nferef`);

--
-- Índices para tabela `tab_nfe_vendas`
--
ALTER TABLE `tab_nfe_vendas`
  ADD PRIMARY KEY (`id_nfe_vendas`);

--
-- Índices para tabela `tab_pag_compras`
--
ALTER TABLE `tab_pag_compras`
  ADD PRIMARY KEY (`id_lancamento`);

--
-- Índices para tabela `tab_pag_nfe`
--
ALTER TABLE `tab_pag_nfe`
  ADD PRIMARY KEY (`id_lancamento`);

--
-- Índices para tabela `tab_pag_vendas`
--
ALTER TABLE `tab_pag_vendas`
  ADD PRIMARY KEY (`id_lancamento`),
  ADD KEY `fk_id_vendapag_id_venda` (`id_venda`);

--
-- Índices para tabela `tab_prod_compras`
--
ALTER TABLE `tab_prod_compras`
  ADD PRIMARY KEY (`id_item`),
  ADD KEY `fk_tab_prod_vendas_id_venda` (`id_compra`),
  ADD KEY `fk_tab_prod_vendas_id_produto` (`id_produto`);

--
-- Índices para tabela `tab_prod_forn`
--
ALTER TABLE `tab_prod_forn`
  ADD PRIMARY KEY (`id_item`);

--
-- Índices para tabela `tab_prod_nfe`
--
ALTER TABLE `tab_prod_nfe`
  ADD PRIMARY KEY (`id_item`),
  ADD KEY `fk_tab_prod_vendas_id_produto` (`id_produto`);

--
-- Índices para tabela `tab_prod_orcamento`
--
ALTER TABLE `tab_prod_orcamento`
  ADD PRIMARY KEY (`id_item`),
  ADD KEY `fk_tab_prod_vendas_id_venda` (`id_orcamento`),
  ADD KEY `fk_tab_prod_vendas_id_produto` (`id_produto`),
  ADD KEY `fk_tab_prod_orcamento_tabtabelasdepreco` (`id_preco`);

--
-- Índices para tabela `tab_prod_precos`
--
ALTER TABLE `tab_prod_precos`
  ADD PRIMARY KEY (`id_lancamento`),
  ADD KEY `fk_tab_prod_precos` (`id_produto`),
  ADD KEY `fk_tab_prod_precos_tabtabelasdepreco` (`id_preco`);

--
-- Índices para tabela `tab_prod_vendas`
--
ALTER TABLE `tab_prod_vendas`
  ADD PRIMARY KEY (`id_item`),
  ADD KEY `fk_tab_prod_vendas_id_venda` (`id_venda`),
  ADD KEY `fk_tab_prod_vendas_id_produto` (`id_produto`),
  ADD KEY `fk_tab_prod_vendas_tabtabelasdepreco` (`id_preco`);

--
-- AUTO_INCREMENT de tabelas despejadas
--

--
-- AUTO_INCREMENT de tabela `tabbancos`
--
ALTER TABLE `tabbancos`
  MODIFY `id_banco` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabcaixa`
--
ALTER TABLE `tabcaixa`
  MODIFY `id_lancamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabcaixas`
--
ALTER TABLE `tabcaixas`
  MODIFY `id_caixa` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabclientes`
--
ALTER TABLE `tabclientes`
  MODIFY `id_cliente` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabclientescopia`
--
ALTER TABLE `tabclientescopia`
  MODIFY `id_cliente` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabcompras`
--
ALTER TABLE `tabcompras`
  MODIFY `id_compra` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabcontroleinterno`
--
ALTER TABLE `tabcontroleinterno`
  MODIFY `id_controle` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabdespesas`
--
ALTER TABLE `tabdespesas`
  MODIFY `id_despesa` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabdevolucoes`
--
ALTER TABLE `tabdevolucoes`
  MODIFY `id_devolucao` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabequipamentossat`
--
ALTER TABLE `tabequipamentossat`
  MODIFY `id_sat` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabestoqueaberto`
--
ALTER TABLE `tabestoqueaberto`
  MODIFY `id_item` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabfechamentos`
--
ALTER TABLE `tabfechamentos`
  MODIFY `id_fechamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabfolhafuncionario`
--
ALTER TABLE `tabfolhafuncionario`
  MODIFY `id_folha` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabfornecedores`
--
ALTER TABLE `tabfornecedores`
  MODIFY `id_fornecedor` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabfuncionarios`
--
ALTER TABLE `tabfuncionarios`
  MODIFY `id_funcionario` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabgeral`
--
ALTER TABLE `tabgeral`
  MODIFY `id_geral` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabhistoricodeprocedimentos`
--
ALTER TABLE `tabhistoricodeprocedimentos`
  MODIFY `id_procedimento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabmontanteprodutos`
--
ALTER TABLE `tabmontanteprodutos`
  MODIFY `id_montante` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabnfe`
--
ALTER TABLE `tabnfe`
  MODIFY `id_nfe` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `taborcamentos`
--
ALTER TABLE `taborcamentos`
  MODIFY `id_orcamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabpagamentoscadastrados`
--
ALTER TABLE `tabpagamentoscadastrados`
  MODIFY `id_pagamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabprodutos`
--
ALTER TABLE `tabprodutos`
  MODIFY `id_produto` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabsalarios`
--
ALTER TABLE `tabsalarios`
  MODIFY `id_salario` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabservidores`
--
ALTER TABLE `tabservidores`
  MODIFY `id_servidor` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabtabelasdepreco`
--
ALTER TABLE `tabtabelasdepreco`
  MODIFY `id_preco` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabtiposdeprodutos`
--
ALTER TABLE `tabtiposdeprodutos`
  MODIFY `id_tipo` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabvaloresfechamento`
--
ALTER TABLE `tabvaloresfechamento`
  MODIFY `id_lancamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tabvendas`
--
ALTER TABLE `tabvendas`
  MODIFY `id_venda` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_nfe_nferef`
--
ALTER TABLE `tab_nfe_nferef`
  MODIFY `id_nferef` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_nfe_vendas`
--
ALTER TABLE `tab_nfe_vendas`
  MODIFY `id_nfe_vendas` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_pag_compras`
--
ALTER TABLE `tab_pag_compras`
  MODIFY `id_lancamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_pag_nfe`
--
ALTER TABLE `tab_pag_nfe`
  MODIFY `id_lancamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_pag_vendas`
--
ALTER TABLE `tab_pag_vendas`
  MODIFY `id_lancamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_prod_compras`
--
ALTER TABLE `tab_prod_compras`
  MODIFY `id_item` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_prod_forn`
--
ALTER TABLE `tab_prod_forn`
  MODIFY `id_item` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_prod_nfe`
--
ALTER TABLE `tab_prod_nfe`
  MODIFY `id_item` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_prod_orcamento`
--
ALTER TABLE `tab_prod_orcamento`
  MODIFY `id_item` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_prod_precos`
--
ALTER TABLE `tab_prod_precos`
  MODIFY `id_lancamento` int(11) NOT NULL AUTO_INCREMENT;

--
-- AUTO_INCREMENT de tabela `tab_prod_vendas`
--
ALTER TABLE `tab_prod_vendas`
  MODIFY `id_item` int(11) NOT NULL AUTO_INCREMENT;

--
-- Restrições para despejos de tabelas
--

--
-- Limitadores para a tabela `tabvendas`
--
ALTER TABLE `tabvendas`
  ADD CONSTRAINT `fk_tabvendas_tabclientes` FOREIGN KEY (`id_cliente`) REFERENCES `tabclientes` (`id_cliente`),
  ADD CONSTRAINT `fk_tabvendas_tabfuncionarios` FOREIGN KEY (`id_vendedor`) REFERENCES `tabfuncionarios` (`id_funcionario`);

--
-- Limitadores para a tabela `tab_pag_vendas`
--
ALTER TABLE `tab_pag_vendas`
  ADD CONSTRAINT `fk_tab_pag_vendas_tabvendas` FOREIGN KEY (`id_venda`) REFERENCES `tabvendas` (`id_venda`);

--
-- Limitadores para a tabela `tab_prod_compras`
--
ALTER TABLE `tab_prod_compras`
  ADD CONSTRAINT `fk_tab_prod_compras_tabcompras` FOREIGN KEY (`id_compra`) REFERENCES `tabcompras` (`id_compra`),
  ADD CONSTRAINT `fk_tab_prod_compras_tabprodutos` FOREIGN KEY (`id_produto`) REFERENCES `tabprodutos` (`id_produto`);

--
-- Limitadores para a tabela `tab_prod_orcamento`
--
ALTER TABLE `tab_prod_orcamento`
  ADD CONSTRAINT `fk_tab_prod_orcamento_taborcamentos` FOREIGN KEY (`id_orcamento`) REFERENCES `taborcamentos` (`id_orcamento`),
  ADD CONSTRAINT `fk_tab_prod_orcamento_tabprodutos` FOREIGN KEY (`id_produto`) REFERENCES `tabprodutos` (`id_produto`),
  ADD CONSTRAINT `fk_tab_prod_orcamento_tabtabelasdepreco` FOREIGN KEY (`id_preco`) REFERENCES `tabtabelasdepreco` (`id_preco`);

--
-- Limitadores para a tabela `tab_prod_precos`
--
ALTER TABLE `tab_prod_precos`
  ADD CONSTRAINT `fk_tab_prod_precos` FOREIGN KEY (`id_produto`) REFERENCES `tabprodutos` (`id_produto`),
  ADD CONSTRAINT `fk_tab_prod_precos_tabtabelasdepreco` FOREIGN KEY (`id_preco`) REFERENCES `tabtabelasdepreco` (`id_preco`);

--
-- Limitadores para a tabela `tab_prod_vendas`
--
ALTER TABLE `tab_prod_vendas`
  ADD CONSTRAINT `fk_tab_prod_vendas_tabprodutos` FOREIGN KEY (`id_produto`) REFERENCES `tabprodutos` (`id_produto`),
  ADD CONSTRAINT `fk_tab_prod_vendas_tabtabelasdepreco` FOREIGN KEY (`id_preco`) REFERENCES `tabtabelasdepreco` (`id_preco`),
  ADD CONSTRAINT `fk_tab_prod_vendas_tabvendas` FOREIGN KEY (`id_venda`) REFERENCES `tabvendas` (`id_venda`);
COMMIT;

/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;
/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;
/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;

"

                ' The script adds keys and indexes first, then AUTO_INCREMENT, then foreign keys.
                ' MySQL requires an AUTO_INCREMENT column to be indexed, and each foreign key
                ' needs a key on the referenced column, so reordering these sections would make
                ' statements fail. The script ends with COMMIT and with statements that restore
                ' the session's character-set variables.
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)

                ' Allows up to 600 seconds, far above the library's default of 30, because many
                ' ALTER TABLE statements run in this single command.
                ComandoSQLCMD.CommandTimeout = 600

                ' Executar o comando para criar as chaves
                ComandoSQLCMD.ExecuteNonQuery()

                ' A True result means every ALTER TABLE in the script was executed.
                Return True
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro ao Criar o Banco de Dados: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Connects as root and creates the application account for host '%', so it can log in from any
    ''' host, including through the machine's own IP as ConectaBancoLocal does. It then grants that
    ''' account every privilege. Declared without a return type, so it returns Object holding the
    ''' Boolean result.
    ''' </summary>
    Public Function CriarUsuarioDB()
        ' String de conexão

        Dim connectionString As String = "server=localhost;user=" & UsuarioBancodeDadosRoot & ";password=" & SenhaBancodeDadosRoot & ";"
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(connectionString)
                connection.Open()

                ' Comando SQL para criar o usuário do sistema
                Dim createUserQuery As String = "CREATE USER 'alvato'@'%' IDENTIFIED BY 'SENHA_BANCO';"
                Dim createUserCmd As New MySqlCommand(createUserQuery, connection)
                ' Executar o comando para criar o usuário
                createUserCmd.ExecuteNonQuery()

                ' The grant covers every database on the server, including evrivan, which
                ' CriaBancodeDados creates afterwards.
                Dim sql As String = "GRANT ALL PRIVILEGES ON *.* TO 'alvato'@'%';"
                Dim Alter As New MySqlCommand(sql, connection)
                ' Executar o comando para conceder as permissões totais
                Alter.ExecuteNonQuery()
                ' Both statements ran on the same root connection before it is disposed here.
                Return True
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes the password of root at localhost, connecting with the current root fields. The
    ''' fields are not updated afterwards, so any root connection built from them later in the same
    ''' run would still present the old password. ProgressChanged has label text for code 20 for
    ''' this step.
    ''' </summary>
    Private Function AlterarSenhaRoot() As Boolean
        ' String de conexão
        Dim connectionString As String = "server=localhost;user=" & UsuarioBancodeDadosRoot & ";password=" & SenhaBancodeDadosRoot & ";"

        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(connectionString)
                connection.Open()

                ' Comando SQL para alterar a senha do usuário "root"
                Dim alterPasswordQuery As String = "ALTER USER 'root'@'localhost' IDENTIFIED BY 'SENHA_ROOT';"
                Dim alterPasswordCmd As New MySqlCommand(alterPasswordQuery, connection)

                ' Executar o comando para alterar a senha
                alterPasswordCmd.ExecuteNonQuery()

                ' A True result means the ALTER USER statement was accepted by the server.
                Return True
            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts employee id 1 with the given login and password. The same login text is used as the
    ''' display name. Every permission column listed receives 'True', descontomaximo is set to
    ''' 100.00, and the personal fields receive fixed empty-pattern literals. A duplicate id or a
    ''' duplicate name violates the primary key or the unique key on nome, and the method then
    ''' returns False.
    ''' </summary>
    Public Function CadastraFuncionarioMaster(UsuarioSub As String, SenhaSub As String) As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para cadastrar o funcionário master
                Dim ComandoSQL As String = "INSERT INTO `tabfuncionarios` (`id_funcionario`, `nome`, `cpf`, `telefone`, `celular`, `whatsapp`, `cep`, `uf`, `cidade`, `bairro`, `logradouro`, `numero`, `complemento`, `pontodereferencia`, `email`, `obs`, `status`, `login`, `senha`, `acessarsistema`, `editarcliente`, `desativarcliente`, `ativarcliente`, `editarproduto`, `desativarproduto`, `ativarproduto`, `acessarcontroledecompras`, `acessarcontroledevendas`, `cadastrodefuncionarios`, `cadastrodeprodutos`, `efetuarcompra`, `alterarpagamentos`, `abrirrelatorios`, `pagamentodefuncionarios`, `acessarsalarios`, `acessardespesas`, `lancardespesa`, `excluirdespesa`, `cancelarvenda`, `acessarcaixa`, `excluircaixa`, `lancarcaixaantigo`, `cadastrarfornecedor`, `editarfornecedor`, `desativarfornecedor`, `ativarfornecedor`, `acessatodososcaixas`, `descontomaximo`, `passafechamento`, `recebefechamento`, `entradaemcaixa`, `saidaemcaixa`, `abrirfechamento`, `excluirfechamento`, `emitirorcamento`, `emitircfe`, `mudaprecovenda`, `removeritem`, `chaveunica`, `alterarvalormenos`, `id_cliente`, `pedidocomovale`, `baixadeestoque`, `emitircfenovamente`) VALUES
                                                    (1, @usuario, '   .   .   -', '(  )    -', '(  )     -', '(  )     -', '     -', '', '', '', '', '', '', '', '', '', 1, @usuario, @senha, 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', '100.00', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', 'True', '', 'True', 0, 'True', 'True', 0);"

                ' Executar o comando para cadastrar o funcionário
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ' Values are bound as parameters rather than concatenated into the SQL. @usuario
                ' appears twice in the statement and fills both nome and login from one parameter.
                ' login and senha are varchar(20) columns, while nome allows 150 characters.
                ComandoSQLCMD.Parameters.AddWithValue("@usuario", UsuarioSub)
                ComandoSQLCMD.Parameters.AddWithValue("@senha", SenhaSub)
                ' Inserts exactly one row. The columns not named in the column list take their
                ' table defaults.
                ComandoSQLCMD.ExecuteNonQuery()

                Return True

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro CadastraFuncionarioMaster: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the single configuration row of tabgeral with id_geral fixed at 1. It fills company
    ''' data from the parameters, sets NOW() as the last cloud-backup date, and writes fixed fiscal
    ''' and display defaults. Values given explicitly here override the column defaults from the
    ''' import script, for example stpis and stcofins. A second call fails on the primary key and
    ''' returns False.
    ''' </summary>
    Public Function AlterarTabelaGeral(RazaoSocialSub As String, NomeFantasiaSub As String, CEPSub As String, CidadeSub As String, BairroSub As String, LogradouroSub As String, NumeroSub As String, ComplementoSub As String, UFSub As String, Tel2Sub As String, WhatsAppSub As String, CodigoComercioSub As String, CNPJSub As String, UsoFiscalSub As String, BackupNuvemSub As String, AcessoRemotoSub As String, ChaveSub As String) As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para inserir os dados na Tabela Geral
                Dim ComandoSQL As String = "INSERT INTO `tabgeral` SET 
                                                            id_geral='1', 
                                                            ultimobackupnuvem=NOW(), 
                                                            versao='57', 
                                                            razaosocial=@razaosocial, 
                                                            endereco=@endereco, 
                                                            nomefantasia=@nomefantasia, 
                                                            cep=@cep, 
                                                            cidade=@cidade, 
                                                            bairro=@bairro, 
                                                            logradouro=@logradouro, 
                                                            n=@numero, 
                                                            complemento=@complemento, 
                                                            uf=@uf, 
                                                            telefone=@telefone, 
                                                            whatsapp=@whatsapp, 
                                                            id_cliente=@idcliente, 
                                                            travarsistema=0, 
                                                            viaduplaentrega=0, 
                                                            cnpj=@cnpj, 
                                                            vendadegelado=0, 
                                                            imprimiraofinalizar=0, 
                                                            cfop='5405', 
                                                            situacaotributaria='102 - Tributada pelo Simples Nacional sem permissão de crédito.', 
                                                            origemdamercadoria='0 - Nacional, exceto as indicadas nos códigos 3, 4, 5 e 8.', 
                                                            valoricms='0.00', 
                                                            porcicms='0.00', 
                                                            stpis='49 - Outras Operações de Saída', 
                                                            valorpis='0.00',
                                                            porcpis='0.00', 
                                                            stcofins='49 - Outras Operações de Saída', 
                                                            valorcofins='0.00', 
                                                            porccofins='0.00', 
                                                            imprimirapix=0, 
                                                            mostrarestoqueadicionaritem=0, 
                                                            habilitarsite=0, 
                                                            imprimiretiquetacomlogo=0,
                                                            chave=@chave, 
                                                            usofiscal=@usofiscal, 
                                                            backupnuvem=@backupnuvem, 
                                                            acessoremoto=@acessoremoto
                                                            ;"

                ' Executar o comando para inserir os dados
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ComandoSQLCMD.Parameters.AddWithValue("@razaosocial", RazaoSocialSub)
                ' Joins the address parts into one string. For example, Logradouro "Rua A", Numero
                ' "10", Bairro "Centro", Cidade "Campinas" and UF "SP" give "Rua A, 10, Centro,
                ' Campinas - SP".
                ComandoSQLCMD.Parameters.AddWithValue("@endereco", LogradouroSub & ", " & NumeroSub & ", " & BairroSub & ", " & CidadeSub & " - " & UFSub)
                ComandoSQLCMD.Parameters.AddWithValue("@nomefantasia", NomeFantasiaSub)
                ComandoSQLCMD.Parameters.AddWithValue("@cep", CEPSub)
                ComandoSQLCMD.Parameters.AddWithValue("@cidade", CidadeSub)
                ComandoSQLCMD.Parameters.AddWithValue("@bairro", BairroSub)
                ComandoSQLCMD.Parameters.AddWithValue("@logradouro", LogradouroSub)
                ComandoSQLCMD.Parameters.AddWithValue("@numero", NumeroSub)
                ComandoSQLCMD.Parameters.AddWithValue("@complemento", ComplementoSub)
                ComandoSQLCMD.Parameters.AddWithValue("@uf", UFSub)
                ' The telefone column receives the second phone field, Tel2Sub.
                ComandoSQLCMD.Parameters.AddWithValue("@telefone", Tel2Sub)
                ComandoSQLCMD.Parameters.AddWithValue("@whatsapp", WhatsAppSub)
                ' The company code text is bound to the integer id_cliente column, so the server
                ' performs the conversion.
                ComandoSQLCMD.Parameters.AddWithValue("@idcliente", CodigoComercioSub)
                ComandoSQLCMD.Parameters.AddWithValue("@cnpj", CNPJSub)
                ComandoSQLCMD.Parameters.AddWithValue("@chave", ChaveSub)
                ' CBool reverses the Boolean-to-String conversion made at the call. "True" becomes
                ' True and "False" becomes False. Any other text that is neither a Boolean word
                ' nor a number makes CBool throw InvalidCastException, which the Catch turns into
                ' False.
                ComandoSQLCMD.Parameters.AddWithValue("@usofiscal", CBool(UsoFiscalSub))
                ComandoSQLCMD.Parameters.AddWithValue("@backupnuvem", CBool(BackupNuvemSub))
                ComandoSQLCMD.Parameters.AddWithValue("@acessoremoto", CBool(AcessoRemotoSub))
                ' Inserts exactly one row, the id 1 configuration row.
                ComandoSQLCMD.ExecuteNonQuery()

                Return True

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts the fixed walk-in client as id 1, with status 1, zero delivery fee, uf 'SP' and
    ''' id_tabelapreco 0. A second run fails on the primary key and returns False.
    ''' </summary>
    Public Function CadastrandoClienteConsumidor() As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para cadastrar o cliente consumidor
                Dim ComandoSQL As String = "INSERT INTO `tabclientes` (`id_cliente`, `nome`, `cpf`, `telefone`, `celular`, `whatsapp`, `cep`, `uf`, `cidade`, `bairro`, `logradouro`, `numero`, `complemento`, `pontodereferencia`, `email`, `obs`, `status`, `taxaentrega`, `clienteespecial`, `nomefantasia`, `ie`, `id_tabelapreco`) VALUES
                                                    (1, 'CONSUMIDOR', '   .   .   -', '(  )    -', '(  ) .    -', '(  ) .    -', '     -', 'SP', '', '', '', '', '', '', '', '', 1, '0.00', 0, '', '', 0);"

                ' Executar o comando para cadastrar o cliente
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ' The statement has no parameters, so the same row is inserted on every call.
                ComandoSQLCMD.ExecuteNonQuery()

                Return True

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts the fixed supplier as id 1 with status 1. The obs column is given NULL, which its
    ''' DEFAULT NULL definition allows.
    ''' </summary>
    Public Function CadastrandoFornecedorConsumidor() As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para cadastrar o fornecedor consumidor
                Dim ComandoSQL As String = "INSERT INTO `tabfornecedores` (`id_fornecedor`, `razaosocial`, `nomefantasia`, `cnpj`, `telefone`, `celular`, `whatsapp`, `cep`, `uf`, `cidade`, `bairro`, `logradouro`, `numero`, `complemento`, `pontodereferencia`, `email`, `obs`, `status`) VALUES
                                                    (1, 'CONSUMIDOR', '', '__.___.___/____-__', '(__)____-____', '(__)_.____-____', '(__)_.____-____', '', '', '', '', '', '', '', '', '', NULL, 1);"

                ' Executar o comando para cadastrar o fornecedor
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ' The statement has no parameters, so the same row is inserted on every call.
                ComandoSQLCMD.ExecuteNonQuery()

                Return True

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts registers 1 to 9 in one multi-row INSERT. Each register has caixafechado 1, so all
    ''' start closed, and only register 1 gets status 1. The other columns take their table
    ''' defaults. Because it is a single statement, an error in any row inserts none of them.
    ''' </summary>
    Public Function CadastrandoCaixas() As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para cadastrar os caixas
                Dim ComandoSQL As String = "INSERT INTO `tabcaixas` (`id_caixa`, `numerocaixa`, `caixafechado`, `status`) VALUES
                                                    (1, 1, 1, 1),
                                                    (2, 2, 1, 0),
                                                    (3, 3, 1, 0),
                                                    (4, 4, 1, 0),
                                                    (5, 5, 1, 0),
                                                    (6, 6, 1, 0),
                                                    (7, 7, 1, 0),
                                                    (8, 8, 1, 0),
                                                    (9, 9, 1, 0);"

                ' Executar o comando para cadastrar os caixas
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ' Any duplicate id among 1 to 9 fails the whole statement and produces False.
                ComandoSQLCMD.ExecuteNonQuery()

                Return True

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts price tables 1 to 3 in one statement. Id 1 is the only one marked padrao, ids 1 and
    ''' 2 are active, and id 3 is inactive. None of them is marked exclusive to clients.
    ''' </summary>
    Public Function CadastrandoTabelasdePrecos() As Boolean
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para cadastrar as tabelas de preço
                Dim ComandoSQL As String = "INSERT INTO `tabtabelasdepreco` (`id_preco`, `nome`, `padrao`, `status`, `exclusivoclientes`) VALUES
                                                    (1, 'Valor Normal', 1, 1, 0),
                                                    (2, 'Valor Gelado', 0, 1, 0),
                                                    (3, 'Consumo Local', 0, 0, 0);"

                ' Executar o comando para cadastrar as tabelas de preço
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ' These ids are the only targets available to the id_preco foreign keys until more
                ' price tables are added.
                ComandoSQLCMD.ExecuteNonQuery()

                Return True

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts 23 payment methods with ids 1 to 23, all with zero surcharge and zero settlement
    ''' days. Eight of them are active: ids 1 to 6, 9 and 11. The rest are created inactive.
    ''' Declared without a return type, so it returns Object holding the Boolean result.
    ''' </summary>
    Public Function CadastrandoFormasdePagamentos()
        Try
            ' Estabelecer uma conexão com o banco de dados
            Using connection As New MySqlConnection(ConectaBancoLocal)
                connection.Open()

                ' Comando SQL para cadastrar as formas de pagamento
                Dim ComandoSQL As String = "INSERT INTO `tabpagamentoscadastrados` (`id_pagamento`, `meiodepagamento`, `acrescimo`, `diasparacair`, `status`) VALUES
                            (1, 'Dinheiro', 0.00, 0, 1),
                            (2, 'Cartão de Débito', 0.00, 0, 1),
                            (3, 'PIX', 0.00, 0, 1),
                            (4, 'Cartão de Crédito', 0.00, 0, 1),
                            (5, 'IFood', 0.00, 0, 1),
                            (6, 'Faturado', 0.00, 0, 1),
                            (7, 'Boleto', 0.00, 0, 0),
                            (8, 'Receber na Entrega', 0.00, 0, 0),
                            (9, 'Cheque', 0.00, 0, 1),
                            (10, 'Outro', 0.00, 0, 0),
                            (11, 'Vale', 0.00, 0, 1),
                            (12, 'PIX BankLine', 0.00, 0, 0),
                            (13, 'Cartão de Crédito 2x', 0.00, 0, 0),
                            (14, 'Cartão de Crédito 3x', 0.00, 0, 0),
                            (15, 'Cartão de Crédito 4x', 0.00, 0, 0),
                            (16, 'Cartão de Crédito 5x', 0.00, 0, 0),
                            (17, 'Cartão de Crédito 6x', 0.00, 0, 0),
                            (18, 'Cartão de Crédito 7x', 0.00, 0, 0),
                            (19, 'Cartão de Crédito 8x', 0.00, 0, 0),
                            (20, 'Cartão de Crédito 9x', 0.00, 0, 0),
                            (21, 'Cartão de Crédito 10x', 0.00, 0, 0),
                            (22, 'Cartão de Crédito 11x', 0.00, 0, 0),
                            (23, 'Cartão de Crédito 12x', 0.00, 0, 0);"

                ' Executar o comando para cadastrar as formas de pagamento
                Dim ComandoSQLCMD As New MySqlCommand(ComandoSQL, connection)
                ' A single multi-row INSERT. A duplicate id anywhere fails the whole statement and
                ' produces False.
                ComandoSQLCMD.ExecuteNonQuery()
                Return True

            End Using
        Catch ex As Exception
            MessageBox.Show("Erro: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' BackgroundWorker raises this event on the UI thread, so the label can be set directly here.
    ''' Each step code sent by ReportProgress selects one fixed text. A code with no branch leaves
    ''' the label unchanged.
    ''' </summary>
    Private Sub BackgroundWorkerInstalandoServidor_ProgressChanged(sender As Object, e As ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerInstalandoServidor.ProgressChanged
        If e.ProgressPercentage = 1 Then
            lblinformacoes.Text = "Deletando Arquivo XAMPP..."
        ElseIf e.ProgressPercentage = 2 Then
            lblinformacoes.Text = "Baixando novo XAMPP..."
        ElseIf e.ProgressPercentage = 3 Then
            lblinformacoes.Text = "Baixando XAMPP..."
        ElseIf e.ProgressPercentage = 4 Then
            lblinformacoes.Text = "Extraindo arquivo de instalação..."
        ElseIf e.ProgressPercentage = 5 Then
            lblinformacoes.Text = "Execultando instalador do XAMPP..."
        ElseIf e.ProgressPercentage = 6 Then
            lblinformacoes.Text = "Habilitando o banco de dados..."
        ElseIf e.ProgressPercentage = 7 Then
            lblinformacoes.Text = "Verificando se o banco de dados está em execução..."
        ElseIf e.ProgressPercentage = 8 Then
            lblinformacoes.Text = "Criando o Banco de Dados..."
        ElseIf e.ProgressPercentage = 9 Then
            lblinformacoes.Text = "Criando o usuario para o sistema no banco de dados..."
        ElseIf e.ProgressPercentage = 10 Then
            lblinformacoes.Text = "Cadastrando Login Master no sistema..."
        ElseIf e.ProgressPercentage = 11 Then
            lblinformacoes.Text = "Inserindo os dados da Tabela Geral no Sistema..."
        ElseIf e.ProgressPercentage = 12 Then
            lblinformacoes.Text = "Cadastrando Cliente 'Consumidor' no Sistema..."
        ElseIf e.ProgressPercentage = 13 Then
            lblinformacoes.Text = "Cadastrando Fornecedor 'Consumidor' no Sistema..."
        ElseIf e.ProgressPercentage = 14 Then
            lblinformacoes.Text = "Cadastrando Caixas no Sistema..."
        ElseIf e.ProgressPercentage = 15 Then
            lblinformacoes.Text = "Cadastrando Tabela de Preços no Sistema..."
        ElseIf e.ProgressPercentage = 16 Then
            lblinformacoes.Text = "Importando os dados para o Banco de Dados..."
        ElseIf e.ProgressPercentage = 17 Then
            lblinformacoes.Text = "Baixando os arquivos necessários para o Gestão Comercial."
        ElseIf e.ProgressPercentage = 20 Then
            lblinformacoes.Text = "Alterando a senha do usuario padrão do banco de dados..."
        ElseIf e.ProgressPercentage = 100 Then
            lblinformacoes.Text = "Procedimento realizado com sucesso!"

        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread when btniniciar_Click calls RunWorkerAsync. It passes the form
    ''' fields, so CaminhoLocal may be reassigned through the ByRef parameter.
    ''' </summary>
    Private Sub BackgroundWorkerInstalandoServidor_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerInstalandoServidor.DoWork
        ' The Boolean result is discarded, and EfetuarDownloadXAMPP catches its own exceptions.
        ' RunWorkerCompleted therefore fires the same way after success or failure.
        EfetuarDownloadXAMPP(CaminhoFTP, CaminhoLocal)
    End Sub

    ''' <summary>
    ''' Downloads the application archive into CaminhoLocal and installs or updates it under the
    ''' Documents folder. It deletes the archive, creates a desktop shortcut, waits five seconds and
    ''' launches the program. The inner Try covers extraction, copying and launch, and reports those
    ''' errors in a dialog titled for the zip file. The outer Try covers the download itself.
    ''' </summary>
    Public Function EfetuarDownloadPDV(CaminhoFTP As String, ByRef CaminhoLocal As String) As Boolean
        Try
            'Criando variaveis
            Dim CaminhodoMeusDocumentos As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\"
            Dim UsuarioFTP = "USUARIO_FTP"
            Dim SenhaFTP = "SENHA_FTP"

            'Cliente que realiza o Download
            Dim myWebClient As New WebClient
            myWebClient.Credentials = New NetworkCredential(UsuarioFTP, SenhaFTP)
            ' The download happens before the inner Try, so network or credential errors go to the
            ' outer Catch and show the full exception text.
            myWebClient.DownloadFile(CaminhoFTP & "/CalmeDex.zip", CaminhoLocal & "CalmeDex.zip")

            Try
                'Realizando o download
                If File.Exists(CaminhoLocal & "CalmeDex.zip") = False Then
                    MessageBox.Show("Arquivo ZIP não existe no local", "Não Existe ZIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    'Extraindo o arquivo e executando

                    'Se não existir ele extrai primeiro
                    If File.Exists(CaminhodoMeusDocumentos & "CalmeDex\InstaladorCalmeDex.exe") = False Then
                        ' This is the first-install branch, taken when the installer executable is
                        ' not yet present. The archive is unpacked straight into Documents, so the
                        ' archive's top-level folder becomes the application folder. If any file
                        ' from the archive already exists, ExtractToDirectory throws IOException
                        ' and the method returns False.
                        ZipFile.ExtractToDirectory(CaminhoLocal & "CalmeDex.zip", CaminhodoMeusDocumentos)
                    Else
                        ' This is the update branch. A folder left in the temp directory by an
                        ' earlier update is deleted first, because extracting onto existing files
                        ' throws.
                        If My.Computer.FileSystem.DirectoryExists(CaminhoLocal & "CalmeDex") = True Then
                            My.Computer.FileSystem.DeleteDirectory(CaminhoLocal & "CalmeDex", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                        End If
                        ' The archive is unpacked into the temp folder, and its contents are then
                        ' copied into the installed folder selectively.
                        ZipFile.ExtractToDirectory(CaminhoLocal & "CalmeDex.zip", CaminhoLocal)
                        ' Assumes the archive holds the program files two folder levels deep. The
                        ' copy below targets the matching nested path under Documents.
                        Dim CaminhoExtraido As String = CaminhoLocal & "CalmeDex\CalmeDex"
                        Dim files As String() = Directory.GetFiles(CaminhoExtraido)
                        For Each archive As String In files
                            ' Files whose names contain either excluded substring are not copied,
                            ' so the installed copies of those files are kept as they are. And
                            ' evaluates both Contains calls, and a file is copied only when
                            ' neither substring matches.
                            If Path.GetFileName(archive).Contains("ACBr") = False And Path.GetFileName(archive).Contains("dllsat") = False Then
                                ' The True argument overwrites existing files, so every other file
                                ' in the installed folder is replaced by the archive's version.
                                My.Computer.FileSystem.CopyFile(archive, CaminhodoMeusDocumentos & "CalmeDex\CalmeDex\" & Path.GetFileName(archive), True)
                            End If
                        Next
                        'Copiando Todas as Pastas
                        Dim folders As String() = Directory.GetDirectories(CaminhoExtraido)
                        For Each folder As String In folders
                            ' Every subfolder is copied with overwrite enabled. The name filter
                            ' above applies only to top-level files, not to files inside these
                            ' subfolders.
                            My.Computer.FileSystem.CopyDirectory(folder, CaminhodoMeusDocumentos & "CalmeDex\CalmeDex\" & Path.GetFileName(folder), True)
                        Next
                    End If
                    'Deletando o Zip do PDV
                    My.Computer.FileSystem.DeleteFile(CaminhoLocal & "CalmeDex.zip", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)

                    'criando atalho na área de trabalho:
                    CriarAtalho(CaminhodoMeusDocumentos & "CalmeDex\CalmeDex\AlvaTo - Gestao Comercial.exe")

                    'Execultando o PDV:
                    Thread.Sleep(5000)
                    ' Launches the installed executable through the shell and does not wait for
                    ' it. The method then returns True.
                    Process.Start(CaminhodoMeusDocumentos & "CalmeDex\CalmeDex\AlvaTo - Gestao Comercial.exe")
                End If

            Catch ex As Exception
                ' Reached for errors during extraction, copying, shortcut creation or launch.
                ' Files already copied before the error stay in place.
                MessageBox.Show("Erro : " & ex.Message, "Erro Arquivo ZIP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

            ' Also reached when the archive was not found after the download, because that case
            ' only shows a message.
            Return True

        Catch ex As Exception
            ' Outer handler for the download step and for the path setup before it.
            MsgBox(ex.ToString)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Creates a WScript.Shell COM object through late binding, which needs Option Strict Off. It
    ''' writes a .lnk file on the current user's desktop pointing at the given executable. Saving
    ''' over an existing shortcut with the same name replaces it.
    ''' </summary>
    Private Sub CriarAtalho(CaminhoLocalOriginal As String)
        Dim wshShell, shortcut
        wshShell = CreateObject("Wscript.Shell")

        Dim CaminhodeArea_De_Trabalho As String = My.Computer.FileSystem.SpecialDirectories.Desktop
        ' The shortcut name is fixed, so repeated installs keep a single desktop entry that always
        ' points at the latest target.
        shortcut = wshShell.CreateShortcut(CaminhodeArea_De_Trabalho & "\" & "AlvaTo Gestao Comercial.lnk")
        shortcut.TargetPath = CaminhoLocalOriginal
        shortcut.Save()
    End Sub

    ''' <summary>
    ''' Runs after the server worker completes, with the form's CaminhoFTP and CaminhoLocal fields.
    ''' Both branches finish with End, which terminates the whole process immediately. No form
    ''' closing events fire afterwards, and no other code of this form runs.
    ''' </summary>
    Private Sub BackgroundWorkerInstalandoPDV_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerInstalandoPDV.DoWork
        If EfetuarDownloadPDV(CaminhoFTP, CaminhoLocal) Then
            End
        Else
            MsgBox("Desculpe, mas ocorreu um erro ao efetuar o download e instalar o software. Por Gentileza, tente novamente.", MsgBoxStyle.Exclamation, "Instalador AlvaTo")
            End
        End If
    End Sub

    ''' <summary>
    ''' Resets FormDadosdaInstalação to its starting values and shows it modally. On OK it copies
    ''' the entered data into this form's fields and then starts the server worker. Cancel returns
    ''' without changing anything.
    ''' </summary>
    Private Sub btniniciar_Click(sender As Object, e As EventArgs) Handles btniniciar.Click
        ' FormDadosdaInstalação is the project's default instance, which keeps its control values
        ' between ShowDialog calls. The controls are therefore cleared explicitly, so a second
        ' attempt does not start with the previous entries.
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
        ' The due-day box is left at "10" as its starting value.
        FormDadosdaInstalação.diavenctxt.Text = "10"
        ' The test checkbox starts checked, while the remote-access, cloud-backup and
        ' show-password boxes below start unchecked.
        FormDadosdaInstalação.chbteste.Checked = True
        FormDadosdaInstalação.telefone2txt.Clear()
        FormDadosdaInstalação.whatsapptxt.Clear()
        FormDadosdaInstalação.emailtxt.Clear()
        FormDadosdaInstalação.chbacessoremoto.Checked = False
        FormDadosdaInstalação.chbbackupnuvem.Checked = False
        FormDadosdaInstalação.chbMostrarSenha.Checked = False
        ' The CNPJ box is re-enabled in case an earlier use of the dialog left it disabled.
        FormDadosdaInstalação.cnpjtxt.Enabled = True
        Dim dr As DialogResult
        dr = FormDadosdaInstalação.ShowDialog()
        ' The fields are written on the UI thread before RunWorkerAsync. DoWork reads them on the
        ' worker thread only after this point.
        If dr = DialogResult.OK Then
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

            ' Shows the master login, password and installation key so the user can write them
            ' down before the installation starts.
            MsgBox("Anote as informações para não esquecer!!" & vbCrLf & vbCrLf & "Usuario: " & UsuarioMasterSistema & vbCrLf & "Senha: " & SenhaMasterSistema & vbCrLf & "Chave de Instalação: " & Chave)
        Else
            ' Cancel leaves the worker idle and the button enabled, so the user can try again.
            Exit Sub
        End If

        ' Temp-folder path with a trailing backslash. EfetuarDownloadXAMPP builds the installer
        ' path from it, and EfetuarDownloadPDV uses it for the application archive.
        CaminhoLocal = My.Computer.FileSystem.SpecialDirectories.Temp
        Directory.CreateDirectory(CaminhoLocal)
        CaminhoLocal &= "\"
        ' Base remote folder. Only EfetuarDownloadXAMPP appends a file name to it directly.
        CaminhoFTP = "ftp://ftp.alvato.example/AlvaTo/DownloadsSoftwares"
        ' Marquee style animates the bar continuously and ignores Value, so the step codes sent
        ' through ReportProgress change only the label.
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.Visible = True
        lblinformacoes.Visible = True
        lblinformacoes.Text = "Iniciando a instalação do Servidor..."
        ' The button is disabled because calling RunWorkerAsync while the worker is busy throws
        ' InvalidOperationException. Nothing in this form enables it again, since the process ends
        ' after the second worker.
        btniniciar.Enabled = False
        ' Resizes the window to 715 by 527 while the progress bar and label are shown.
        Me.Size = New Point(715, 527)
        ' Starts EfetuarDownloadXAMPP on a background thread. This handler returns immediately, so
        ' the UI stays responsive.
        BackgroundWorkerInstalandoServidor.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Raised on the UI thread after the server worker finishes, whatever the outcome. It always
    ''' starts the application worker, which downloads and launches the program and then ends the
    ''' process.
    ''' </summary>
    Private Sub BackgroundWorkerInstalandoServidor_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerInstalandoServidor.RunWorkerCompleted
        BackgroundWorkerInstalandoPDV.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' End terminates the process as soon as the form closes. Closing the window during
    ''' installation therefore stops both workers in the middle of whatever step is running, and any
    ''' database objects already created stay in the server.
    ''' </summary>
    Private Sub FormInstalacaoAutomatica_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub
End Class
