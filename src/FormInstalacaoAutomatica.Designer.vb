<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormInstalacaoAutomatica
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormInstalacaoAutomatica))
        ProgressBar1 = New ProgressBar
        lblinformacoes = New Label
        BackgroundWorkerInstalandoServidor = New ComponentModel.BackgroundWorker
        Timer1 = New Timer(components)
        Label2 = New Label
        btniniciar = New Button
        PictureBox2 = New PictureBox
        PictureBox1 = New PictureBox
        BackgroundWorkerInstalandoPDV = New ComponentModel.BackgroundWorker
        CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(11, 451)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(678, 23)
        ProgressBar1.TabIndex = 22
        ProgressBar1.Visible = False
        ' 
        ' lblinformacoes
        ' 
        lblinformacoes.AutoSize = True
        lblinformacoes.ForeColor = Color.White
        lblinformacoes.Location = New Point(7, 428)
        lblinformacoes.Name = "lblinformacoes"
        lblinformacoes.Size = New Size(210, 20)
        lblinformacoes.TabIndex = 23
        lblinformacoes.Text = "Informações da Instalação..."
        lblinformacoes.Visible = False
        ' 
        ' BackgroundWorkerInstalandoServidor
        ' 
        BackgroundWorkerInstalandoServidor.WorkerReportsProgress = True
        ' 
        ' Timer1
        ' 
        Timer1.Interval = 2000
        ' 
        ' Label2
        ' 
        Label2.ForeColor = Color.White
        Label2.Location = New Point(7, 159)
        Label2.Name = "Label2"
        Label2.Size = New Size(250, 263)
        Label2.TabIndex = 25
        Label2.Text = resources.GetString("Label2.Text")
        ' 
        ' btniniciar
        ' 
        btniniciar.BackColor = SystemColors.Control
        btniniciar.ForeColor = Color.Green
        btniniciar.Location = New Point(530, 368)
        btniniciar.Name = "btniniciar"
        btniniciar.Size = New Size(159, 56)
        btniniciar.TabIndex = 26
        btniniciar.Text = "Iniciar Instalação"
        btniniciar.UseVisualStyleBackColor = False
        ' 
        ' PictureBox2
        ' 
        PictureBox2.Image = My.Resources.Resources.InstalacaoXAMPP
        PictureBox2.Location = New Point(263, 12)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(426, 350)
        PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox2.TabIndex = 28
        PictureBox2.TabStop = False
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Image = My.Resources.Resources.AlvaTo
        PictureBox1.Location = New Point(19, -26)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(226, 229)
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.TabIndex = 21
        PictureBox1.TabStop = False
        ' 
        ' BackgroundWorkerInstalandoPDV
        ' 
        ' 
        ' FormInstalacaoAutomatica
        ' 
        AutoScaleDimensions = New SizeF(9F, 20F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.Black
        ClientSize = New Size(699, 431)
        Controls.Add(PictureBox2)
        Controls.Add(btniniciar)
        Controls.Add(Label2)
        Controls.Add(lblinformacoes)
        Controls.Add(PictureBox1)
        Controls.Add(ProgressBar1)
        Font = New Font("Microsoft Sans Serif", 12F)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(4, 5, 4, 5)
        MaximizeBox = False
        MinimizeBox = False
        Name = "FormInstalacaoAutomatica"
        ShowIcon = False
        Text = "AlvaTo - Instalação Automática para Servidor"
        CType(PictureBox2, ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblinformacoes As Label
    Friend WithEvents BackgroundWorkerInstalandoServidor As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label2 As Label
    Friend WithEvents btniniciar As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents BackgroundWorkerInstalandoPDV As System.ComponentModel.BackgroundWorker
End Class
