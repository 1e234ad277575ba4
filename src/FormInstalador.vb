''' <summary>
''' Clicking the start button opens the automatic or the manual installation form, depending on
''' which radio button is checked, then hides this form even when neither is checked.
''' </summary>
Public Class FormInstalador

    Sub btniniciar_Click(sender As Object, e As EventArgs) Handles btniniciar.Click
        If rbtAutomatica.Checked = True Then
            FormInstalacaoAutomatica.Show()
        ElseIf rbtManual.Checked = True Then
            FormInstalacaoManual.Show()
        End If
        Me.Hide()
    End Sub

    Private Sub FormInstalador_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
