' Stand-in for one member of Visual Basic's run-time library that fails under Mono: My.Computer.FileSystem.
' Mono's FileSystemProxy.DeleteFile(file, showUI, recycle) hands on to FileIO.FileSystem.DeleteDirectory and fails
' on every file, so step 8 could not delete CalmeDex.zip. FileSystemProxy cannot be derived from (its constructor is
' Friend), so My.Computer.FileSystem gives instead a FileIO.FileSystem, whose shared members are the ones the proxy
' calls (DeleteFile, DeleteDirectory, DirectoryExists, CopyFile, CopyDirectory), with the proxy's SpecialDirectories.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly SistemadeArquivos As New SistemadeArquivosProxy

        Public Shadows ReadOnly Property FileSystem As SistemadeArquivosProxy
            Get
                Return SistemadeArquivos
            End Get
        End Property
    End Class

    Friend Class SistemadeArquivosProxy
        Inherits Microsoft.VisualBasic.FileIO.FileSystem

        Public ReadOnly Property SpecialDirectories As New Microsoft.VisualBasic.FileIO.SpecialDirectories
    End Class

End Namespace
