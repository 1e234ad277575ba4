Namespace My.Resources

    'Recursos do programa (My Project/Resources.resx).
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("InstaladorServidor_Gestão_Comercial.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AlvaTo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AlvaTo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InstalacaoXAMPP() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("InstalacaoXAMPP"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
