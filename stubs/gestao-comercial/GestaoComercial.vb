' Stand-in for the management application ("AlvaTo - Gestao Comercial.exe") that step 8 installs and starts.
' It only shows that it was started: it appends a line to iniciado.log beside its own .exe
' (the program starts it by a path with backslashes, which MONO_IOMAP maps but the path's folder does not show).
Imports System.IO

Module GestaoComercial

    Sub Main()
        Dim Pasta As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar))
        File.AppendAllText(Path.Combine(Pasta, "iniciado.log"), "Gestão Comercial iniciada em " & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & Environment.NewLine)
    End Sub

End Module
