' Stand-in for XAMPP's Windows installer (xamppx64installer.exe), shipped in the FTP stand-in's Xampp.zip.
' It installs what the program checks afterwards, XAMPP's control program C:\xampp\xampp-control.exe, and exits 0;
' 1 when it cannot write it. Under Mono the program looks for a file literally so named in its working directory,
' a name that MONO_IOMAP would turn into C:/xampp/..., so the file is made through libc.
Imports System.Runtime.InteropServices
Imports System.Text

Module Instalador

    <DllImport("libc", SetLastError:=True)>
    Private Function creat(caminho As String, modo As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function write(arquivo As Integer, dados As Byte(), tamanho As IntPtr) As IntPtr
    End Function
    <DllImport("libc")>
    Private Function close(arquivo As Integer) As Integer
    End Function

    Function Main() As Integer
        Dim Controle As String = "C:\xampp\xampp-control.exe"
        Dim Arquivo As Integer = creat(Controle, &O644)
        If Arquivo < 0 Then
            Console.Error.WriteLine("Falha na instalação: não foi possível criar " & Controle & " (erro " & Marshal.GetLastWin32Error() & ").")
            Return 1
        End If
        Dim Conteudo As Byte() = Encoding.ASCII.GetBytes("XAMPP Control Panel" & vbCrLf)
        write(Arquivo, Conteudo, New IntPtr(Conteudo.Length))
        close(Arquivo)
        Console.WriteLine("XAMPP instalado em C:\xampp.")
        Return 0
    End Function

End Module
