' Stand-in for the public CNPJ service www.receitaws.com.br that FormDadosdaInstalação asks.
' An HTTPS server on this machine (the stubs script points the name at 127.0.0.1 and trusts its certificate):
' GET /v1/cnpj/<14 digits> answers the company's JSON from the data file (empresas.json), 404 for any other CNPJ.
' Use: receitaws.exe <empresas.json> <certificado.pfx> [porta]
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json.Linq

''' <summary>
''' Unlike the public service, every connection is served on its own background thread and answers
''' just one request before closing, and only TLS 1.2 is accepted.
''' </summary>
Module ReceitaWS

    Private Empresas As JObject
    Private Certificado As X509Certificate2

    Sub Main(args As String())
        Empresas = JObject.Parse(File.ReadAllText(args(0)))
        Certificado = New X509Certificate2(args(1), "")
        Dim Porta As Integer = If(args.Length > 2, CInt(args(2)), 443)
        Dim Servidor As New TcpListener(IPAddress.Loopback, Porta)
        Servidor.Start()
        Console.WriteLine("Serviço de CNPJ ouvindo em 127.0.0.1:" & Porta)
        Do
            Dim Cliente As TcpClient = Servidor.AcceptTcpClient()
            Dim Tarefa As New Thread(Sub() Atender(Cliente))
            Tarefa.IsBackground = True
            Tarefa.Start()
        Loop
    End Sub

    Private Sub Atender(Cliente As TcpClient)
        Try
            Using Conexao As TcpClient = Cliente, Ssl As New SslStream(Conexao.GetStream(), False)
                Ssl.AuthenticateAsServer(Certificado, False, System.Security.Authentication.SslProtocols.Tls12, False)
                Dim Leitor As New StreamReader(Ssl, Encoding.ASCII)
                Dim Pedido As String = Leitor.ReadLine()
                Do While Not String.IsNullOrEmpty(Leitor.ReadLine())
                Loop
                Dim Partes As String() = If(Pedido, "").Split(" "c)
                Dim Prefixo As String = "/v1/cnpj/"
                Dim Empresa As JToken = Nothing
                If Partes.Length > 1 AndAlso Partes(0) = "GET" AndAlso Partes(1).StartsWith(Prefixo) Then
                    Empresa = Empresas(Partes(1).Substring(Prefixo.Length))
                End If
                Dim Situacao As String = "200 OK"
                Dim Corpo As String
                If Empresa Is Nothing Then
                    Situacao = "404 Not Found"
                    Corpo = "{""status"": ""ERROR"", ""message"": ""CNPJ inválido""}"
                Else
                    Corpo = Empresa.ToString()
                End If
                Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Corpo)
                Dim Cabecalho As String = "HTTP/1.1 " & Situacao & vbCrLf & "Content-Type: application/json; charset=utf-8" & vbCrLf &
                    "Content-Length: " & Bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
                Dim BytesCabecalho As Byte() = Encoding.ASCII.GetBytes(Cabecalho)
                Ssl.Write(BytesCabecalho, 0, BytesCabecalho.Length)
                Ssl.Write(Bytes, 0, Bytes.Length)
                Ssl.Flush()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("Falha ao atender: " & ex.Message)
        End Try
    End Sub

End Module
