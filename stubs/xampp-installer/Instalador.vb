' Stand-in for XAMPP's Windows installer (xamppx64installer.exe), shipped in the FTP stand-in's Xampp.zip.
' It installs what the program checks afterwards, XAMPP's control program at C:\xampp\xampp-control.exe
' (under Mono a file so named in the working directory), and exits 0; 1 when it cannot write it.
Imports System.IO

Module Instalador

    Function Main() As Integer
        Dim Controle As String = "C:\xampp\xampp-control.exe"
        Try
            Dim Pasta As String = Path.GetDirectoryName(Controle)
            If Pasta <> "" Then Directory.CreateDirectory(Pasta)
            File.WriteAllText(Controle, "XAMPP Control Panel" & vbCrLf)
            Console.WriteLine("XAMPP instalado em C:\xampp.")
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("Falha na instalação: " & ex.Message)
            Return 1
        End Try
    End Function

End Module
