''' <summary>
''' Checks the start window: the manual option is preselected and the automatic one disabled, and
''' Iniciar shows the project's default manual-installation form and hides this window; afterwards
''' the test only hides that form.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub IniciarAbreAInstalacaoManualEEscondeAJanelaInicial()
        Dim Inicio As New FormInstalador()
        Inicio.Show()
        Assert.True(Inicio.rbtManual.Checked)
        Assert.False(Inicio.rbtAutomatica.Enabled)

        Inicio.btniniciar.PerformClick()

        Assert.True(Global.InstaladorServidor_Gestão_Comercial.My.MyProject.Forms.FormInstalacaoManual.Visible)
        Assert.False(Inicio.Visible)
        Global.InstaladorServidor_Gestão_Comercial.My.MyProject.Forms.FormInstalacaoManual.Hide()
    End Sub

End Class
