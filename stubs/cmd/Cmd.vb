' Stand-in for Windows' cmd.exe, as ExecultarMysql and VerificaseoMysqlestaemExecucao drive it:
' it reads the lines written to its standard input and runs each one.
'   net start mysql    starts the MariaDB server of this machine (stand-in for XAMPP's MySQL)
'   sc query MySQL     prints the service's state: RUNNING when the server answers on port 3306, STOPPED when not
'   cd / copy          their plain equivalent; mysqld --install does nothing (the server is installed as a service already)
Imports System.IO
Imports System.Net.Sockets

Module Cmd

    Function Main() As Integer
        Dim Linha As String = Console.ReadLine()
        Do While Linha IsNot Nothing
            Executar(Linha.Trim())
            Linha = Console.ReadLine()
        Loop
        Return 0
    End Function

    Private Sub Executar(Linha As String)
        Dim Partes As String() = Linha.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If Partes.Length = 0 Then Return
        Dim Comando As String = Partes(0).ToLowerInvariant()
        If Comando = "cd" AndAlso Partes.Length > 1 Then
            If Directory.Exists(Partes(1)) Then
                Directory.SetCurrentDirectory(Partes(1))
            Else
                Console.WriteLine("O sistema não pode encontrar o caminho especificado.")
            End If
        ElseIf Comando = "copy" AndAlso Partes.Length > 2 Then
            Dim Origem As String = Expandir(Partes(1))
            If File.Exists(Origem) Then
                File.Copy(Origem, Expandir(Partes(2)), True)
                Console.WriteLine("        1 arquivo(s) copiado(s).")
            Else
                Console.WriteLine("O sistema não pode encontrar o arquivo especificado.")
            End If
        ElseIf Comando.EndsWith("mysqld.exe") OrElse Comando.EndsWith("mysqld") Then
            ' O servidor já é um serviço desta máquina: nada a instalar.
        ElseIf Comando = "net" AndAlso Partes.Length > 2 AndAlso Partes(1).ToLowerInvariant() = "start" AndAlso Partes(2).ToLowerInvariant() = "mysql" Then
            Dim Servico As Process = Process.Start(New ProcessStartInfo("service", "mariadb start") With {.UseShellExecute = False})
            Servico.WaitForExit()
            If Servico.ExitCode = 0 AndAlso ServidorResponde() Then
                Console.WriteLine("O serviço de MySQL foi iniciado com êxito.")
            Else
                Console.WriteLine("O serviço de MySQL não pôde ser iniciado.")
            End If
        ElseIf Comando = "sc" AndAlso Partes.Length > 2 AndAlso Partes(1).ToLowerInvariant() = "query" Then
            Console.WriteLine("SERVICE_NAME: " & Partes(2))
            Console.WriteLine("        TYPE               : 10  WIN32_OWN_PROCESS")
            If ServidorResponde() Then
                Console.WriteLine("        STATE              : 4  RUNNING")
            Else
                Console.WriteLine("        STATE              : 1  STOPPED")
            End If
        Else
            Console.Error.WriteLine("'" & Partes(0) & "' não é reconhecido como um comando interno ou externo.")
        End If
    End Sub

    Private Function Expandir(Caminho As String) As String
        Return Caminho.Trim(""""c).Replace("%cd%", Directory.GetCurrentDirectory()).Replace("%windir%", Path.GetTempPath().TrimEnd("/"c))
    End Function

    Private Function ServidorResponde() As Boolean
        Try
            Using Cliente As New TcpClient()
                Cliente.Connect("127.0.0.1", 3306)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

End Module
