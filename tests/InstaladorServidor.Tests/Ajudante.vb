Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Helpers of the tests: answers the program's message boxes and waits while pumping the window messages.
Public Module Ajudante

    ' Texts of the message boxes shown, in order.
    Public ReadOnly Mensagens As New ConcurrentQueue(Of String)
    ' Answers for the Yes/No boxes, in order; No when empty.
    Public ReadOnly Respostas As New ConcurrentQueue(Of DialogResult)
    Private Vigia As Thread

    Public Sub IniciarRespostas()
        Dim Descartada As String = Nothing
        Do While Mensagens.TryDequeue(Descartada)
        Loop
        Dim Resposta As DialogResult
        Do While Respostas.TryDequeue(Resposta)
        Loop
        If Vigia IsNot Nothing Then Return
        Vigia = New Thread(AddressOf Vigiar) With {.IsBackground = True}
        Vigia.Start()
    End Sub

    Private Sub Vigiar()
        Dim Respondidas As New HashSet(Of Form)
        Do
            Thread.Sleep(150)
            Try
                For Each Caixa As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Caixa.GetType().Name <> "MessageBoxForm" OrElse Respondidas.Contains(Caixa) OrElse Not Caixa.Visible Then Continue For
                    Dim Tipo As Type = Caixa.GetType()
                    Dim Texto As String = CStr(Tipo.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Caixa))
                    Dim Botoes As MessageBoxButtons = CType(Tipo.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Caixa), MessageBoxButtons)
                    Dim Resposta As DialogResult = DialogResult.OK
                    If Botoes = MessageBoxButtons.YesNo AndAlso Not Respostas.TryDequeue(Resposta) Then Resposta = DialogResult.No
                    Respondidas.Add(Caixa)
                    Mensagens.Enqueue(Texto)
                    Caixa.BeginInvoke(Sub() Caixa.DialogResult = Resposta)
                Next
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Sub

    ' Pumps the messages of this thread until the condition holds; fails after the time given.
    Public Sub Esperar(Condicao As Func(Of Boolean), Optional Segundos As Integer = 60)
        Dim Limite As DateTime = DateTime.Now.AddSeconds(Segundos)
        Do Until Condicao()
            If DateTime.Now > Limite Then Throw New TimeoutException("Mensagens: " & String.Join(" | ", Mensagens))
            Application.DoEvents()
            Thread.Sleep(50)
        Loop
    End Sub

    ' Waits for a message box whose text holds the given part.
    Public Sub EsperarMensagem(Parte As String, Optional Segundos As Integer = 60)
        Esperar(Function() Mensagens.Any(Function(m) m.Contains(Parte)), Segundos)
    End Sub

End Module

' The state the steps work on: this machine's folders, the MariaDB server and the manual screen.
Public Module Estado

    Public ReadOnly Temporarios As String = IO.Path.GetTempPath()
    Public Const ControleXampp As String = "C:\xampp\xampp-control.exe"
    Public ReadOnly PastaXampp As String = IO.Path.Combine(Temporarios, "Xampp")
    Public ReadOnly InstaladorXampp As String = IO.Path.Combine(PastaXampp, "Xampp", "xamppx64installer.exe")
    ' The XAMPP zip on the FTP stand-in.
    Public ReadOnly XamppNoServidor As String = IO.Path.Combine(Raiz(), "stubs", "out", "ftp", "AlvaTo", "DownloadsSoftwares", "Xampp.zip")
    Private Const ConexaoRoot As String = "server=localhost;user=root;password=;"

    ' A new manual installation screen, shown (never closed: closing it ends the program).
    Public Function NovaTela() As FormInstalacaoManual
        IniciarRespostas()
        Dim Tela As New FormInstalacaoManual()
        Tela.Show()
        Return Tela
    End Function

    ' The installer extracted as step 1 leaves it, from the FTP stand-in's zip.
    Public Sub PrepararInstalador()
        If IO.File.Exists(InstaladorXampp) Then Return
        If IO.Directory.Exists(PastaXampp) Then IO.Directory.Delete(PastaXampp, True)
        IO.Compression.ZipFile.ExtractToDirectory(XamppNoServidor, Temporarios)
    End Sub

    ' The checkout's folder.
    Public Function Raiz() As String
        Dim Pasta As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(Pasta, "stubs"))
            Pasta = IO.Path.GetDirectoryName(Pasta.TrimEnd("/"c))
        Loop
        Return Pasta
    End Function

    ' Runs SQL as root on this machine's server and gives the first value of the first row.
    Public Function Sql(Comando As String, ParamArray Valores As Object()) As Object
        Using Conexao As New MySql.Data.MySqlClient.MySqlConnection(ConexaoRoot)
            Conexao.Open()
            Using Executar As New MySql.Data.MySqlClient.MySqlCommand(Comando, Conexao)
                For i As Integer = 0 To Valores.Length - 1
                    Executar.Parameters.AddWithValue("@p" & i, Valores(i))
                Next
                Return Executar.ExecuteScalar()
            End Using
        End Using
    End Function

    ' The database user of step 5 and the blank database of step 6, as those steps leave them.
    Public Sub PrepararBanco()
        If CInt(Sql("SELECT COUNT(*) FROM mysql.user WHERE user='alvato'")) = 0 Then
            Sql("CREATE USER 'alvato'@'%' IDENTIFIED BY 'SENHA_BANCO'; GRANT ALL PRIVILEGES ON *.* TO 'alvato'@'%';")
        End If
        Sql("DROP DATABASE IF EXISTS evrivan")
        Using Conexao As New MySql.Data.MySqlClient.MySqlConnection(ConexaoRoot)
            Conexao.Open()
            Call New MySql.Data.MySqlClient.MySqlScript(Conexao, IO.File.ReadAllText(IO.Path.Combine(Raiz(), "src", "evrivan.sql"))).Execute()
        End Using
        Sql("DELETE FROM DATABASE_NAME.tabclientes")
    End Sub

    ' Fills the "Dados da Instalação" dialog as a user does: the CNPJ typed and left, then the required fields.
    Public Sub Preencher(Dados As FormDadosdaInstalação, Cnpj As String)
        DigitarCnpj(Dados, Cnpj)
        Esperar(Function() Not Dados.cnpjtxt.Enabled OrElse Dados.nometxt.Enabled, 30)
        Dados.diavenctxt.Text = "10"
        Dados.logintxt.Text = "master"
        Dados.senhatxt.Text = "segredo1"
        Dados.emailtxt.Text = "contato@exemplo.com"
        Dados.telefone2txt.Text = "(11) 4000-0000"
        Dados.whatsapptxt.Text = "(11) 90000-1111"
    End Sub

    ' Types the CNPJ and leaves the field, which checks it and looks the company up.
    Public Sub DigitarCnpj(Dados As FormDadosdaInstalação, Cnpj As String)
        Dados.cnpjtxt.Focus()
        Dados.cnpjtxt.Text = Cnpj
        Dados.logintxt.Focus()
    End Sub

    Public Sub Servico(Acao As String)
        Dim Processo As Process = Process.Start(New ProcessStartInfo("service", "mariadb " & Acao) With {.UseShellExecute = False})
        Processo.WaitForExit()
    End Sub

    Public Function ServidorResponde() As Boolean
        Try
            Using Cliente As New Net.Sockets.TcpClient("127.0.0.1", 3306)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

End Module
