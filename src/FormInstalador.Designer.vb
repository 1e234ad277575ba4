<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInstalador
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormInstalador))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btniniciar = New System.Windows.Forms.Button()
        Me.BackgroundWorkerInstalando = New System.ComponentModel.BackgroundWorker()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbtAutomatica = New System.Windows.Forms.RadioButton()
        Me.rbtManual = New System.Windows.Forms.RadioButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(244, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(377, 109)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Este instalador vai efetuar o download e instalação dos arquivos do Software de G" &
    "estão Comercial para você." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Este é o Instalador do SERVIDOR, então exe" &
    "culte isso APENAS NA MAQUINA SERVIDOR."
        '
        'btniniciar
        '
        Me.btniniciar.BackColor = System.Drawing.SystemColors.Control
        Me.btniniciar.ForeColor = System.Drawing.Color.Green
        Me.btniniciar.Location = New System.Drawing.Point(522, 220)
        Me.btniniciar.Name = "btniniciar"
        Me.btniniciar.Size = New System.Drawing.Size(96, 36)
        Me.btniniciar.TabIndex = 12
        Me.btniniciar.Text = "Iniciar"
        Me.btniniciar.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.AlvaTo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 244)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(244, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Como deseja continuar?"
        '
        'rbtAutomatica
        '
        Me.rbtAutomatica.AutoSize = True
        Me.rbtAutomatica.Enabled = False
        Me.rbtAutomatica.ForeColor = System.Drawing.Color.White
        Me.rbtAutomatica.Location = New System.Drawing.Point(248, 152)
        Me.rbtAutomatica.Name = "rbtAutomatica"
        Me.rbtAutomatica.Size = New System.Drawing.Size(186, 24)
        Me.rbtAutomatica.TabIndex = 17
        Me.rbtAutomatica.Text = "Instalação Automática"
        Me.rbtAutomatica.UseVisualStyleBackColor = True
        '
        'rbtManual
        '
        Me.rbtManual.AutoSize = True
        Me.rbtManual.Checked = True
        Me.rbtManual.ForeColor = System.Drawing.Color.White
        Me.rbtManual.Location = New System.Drawing.Point(248, 182)
        Me.rbtManual.Name = "rbtManual"
        Me.rbtManual.Size = New System.Drawing.Size(157, 24)
        Me.rbtManual.TabIndex = 18
        Me.rbtManual.TabStop = True
        Me.rbtManual.Text = "Instalação Manual"
        Me.rbtManual.UseVisualStyleBackColor = True
        '
        'FormInstalador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(630, 272)
        Me.Controls.Add(Me.rbtManual)
        Me.Controls.Add(Me.rbtAutomatica)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btniniciar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormInstalador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AlvaTo - Instalação do Servidor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btniniciar As Button
    Friend WithEvents BackgroundWorkerInstalando As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label2 As Label
    Friend WithEvents rbtAutomatica As RadioButton
    Friend WithEvents rbtManual As RadioButton
End Class
