<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInstalacaoManual
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnBaixarXampp = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblinformacoes = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnInstalarXampp = New System.Windows.Forms.Button()
        Me.btnInstalarMySQL = New System.Windows.Forms.Button()
        Me.btnCriarUsuario = New System.Windows.Forms.Button()
        Me.btnCriaDB = New System.Windows.Forms.Button()
        Me.btnPreencherDB = New System.Windows.Forms.Button()
        Me.btnPreencherPadroes = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BackgroundWorkerBaixarXampp = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerInstalarXAMPP = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerInstalarMysql = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerCriaUsuario = New System.ComponentModel.BackgroundWorker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnVerificarMySQL = New System.Windows.Forms.Button()
        Me.BackgroundWorkerCriarDB = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerPreencherDB = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerPreencherPadroes = New System.ComponentModel.BackgroundWorker()
        Me.btnBaixarSoftware = New System.Windows.Forms.Button()
        Me.BackgroundWorkerBaixarSoftware = New System.ComponentModel.BackgroundWorker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnCriarChavesDB = New System.Windows.Forms.Button()
        Me.BackgroundWorkerCriarChavesDB = New System.ComponentModel.BackgroundWorker()
        Me.btnSubirDBZerado = New System.Windows.Forms.Button()
        Me.BackgroundWorkerSubirBancoZerado = New System.ComponentModel.BackgroundWorker()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBaixarXampp
        '
        Me.btnBaixarXampp.BackColor = System.Drawing.SystemColors.Control
        Me.btnBaixarXampp.ForeColor = System.Drawing.Color.Green
        Me.btnBaixarXampp.Location = New System.Drawing.Point(400, 9)
        Me.btnBaixarXampp.Name = "btnBaixarXampp"
        Me.btnBaixarXampp.Size = New System.Drawing.Size(204, 33)
        Me.btnBaixarXampp.TabIndex = 33
        Me.btnBaixarXampp.Text = "Baixar XAMPP (DB)"
        Me.btnBaixarXampp.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 256)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(261, 149)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Está é uma instalação manual, onde é necessário execultar passo a passo." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Esta funcionalida" &
    "de é interessante, em possiveis falhas que ocorreram na instalação automática."
        '
        'lblinformacoes
        '
        Me.lblinformacoes.AutoSize = True
        Me.lblinformacoes.ForeColor = System.Drawing.Color.White
        Me.lblinformacoes.Location = New System.Drawing.Point(8, 433)
        Me.lblinformacoes.Name = "lblinformacoes"
        Me.lblinformacoes.Size = New System.Drawing.Size(210, 20)
        Me.lblinformacoes.TabIndex = 31
        Me.lblinformacoes.Text = "Informações da Instalação..."
        Me.lblinformacoes.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.InstaladorServidor_Gestão_Comercial.My.Resources.Resources.AlvaTo
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(226, 229)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 456)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(592, 23)
        Me.ProgressBar1.TabIndex = 30
        Me.ProgressBar1.Visible = False
        '
        'btnInstalarXampp
        '
        Me.btnInstalarXampp.BackColor = System.Drawing.SystemColors.Control
        Me.btnInstalarXampp.ForeColor = System.Drawing.Color.Green
        Me.btnInstalarXampp.Location = New System.Drawing.Point(400, 48)
        Me.btnInstalarXampp.Name = "btnInstalarXampp"
        Me.btnInstalarXampp.Size = New System.Drawing.Size(204, 33)
        Me.btnInstalarXampp.TabIndex = 34
        Me.btnInstalarXampp.Text = "Instalar XAMPP (DB)"
        Me.btnInstalarXampp.UseVisualStyleBackColor = False
        '
        'btnInstalarMySQL
        '
        Me.btnInstalarMySQL.BackColor = System.Drawing.SystemColors.Control
        Me.btnInstalarMySQL.ForeColor = System.Drawing.Color.Green
        Me.btnInstalarMySQL.Location = New System.Drawing.Point(400, 87)
        Me.btnInstalarMySQL.Name = "btnInstalarMySQL"
        Me.btnInstalarMySQL.Size = New System.Drawing.Size(204, 33)
        Me.btnInstalarMySQL.TabIndex = 35
        Me.btnInstalarMySQL.Text = "Instalar MySQL"
        Me.btnInstalarMySQL.UseVisualStyleBackColor = False
        '
        'btnCriarUsuario
        '
        Me.btnCriarUsuario.BackColor = System.Drawing.SystemColors.Control
        Me.btnCriarUsuario.ForeColor = System.Drawing.Color.Green
        Me.btnCriarUsuario.Location = New System.Drawing.Point(400, 165)
        Me.btnCriarUsuario.Name = "btnCriarUsuario"
        Me.btnCriarUsuario.Size = New System.Drawing.Size(204, 33)
        Me.btnCriarUsuario.TabIndex = 36
        Me.btnCriarUsuario.Text = "Criar Usuário"
        Me.btnCriarUsuario.UseVisualStyleBackColor = False
        '
        'btnCriaDB
        '
        Me.btnCriaDB.BackColor = System.Drawing.SystemColors.Control
        Me.btnCriaDB.ForeColor = System.Drawing.Color.Green
        Me.btnCriaDB.Location = New System.Drawing.Point(641, 204)
        Me.btnCriaDB.Name = "btnCriaDB"
        Me.btnCriaDB.Size = New System.Drawing.Size(204, 33)
        Me.btnCriaDB.TabIndex = 37
        Me.btnCriaDB.TabStop = False
        Me.btnCriaDB.Text = "Criar DB"
        Me.btnCriaDB.UseVisualStyleBackColor = False
        '
        'btnPreencherDB
        '
        Me.btnPreencherDB.BackColor = System.Drawing.SystemColors.Control
        Me.btnPreencherDB.ForeColor = System.Drawing.Color.Green
        Me.btnPreencherDB.Location = New System.Drawing.Point(641, 243)
        Me.btnPreencherDB.Name = "btnPreencherDB"
        Me.btnPreencherDB.Size = New System.Drawing.Size(204, 33)
        Me.btnPreencherDB.TabIndex = 38
        Me.btnPreencherDB.TabStop = False
        Me.btnPreencherDB.Text = "Criar Tabelas do DB"
        Me.btnPreencherDB.UseVisualStyleBackColor = False
        '
        'btnPreencherPadroes
        '
        Me.btnPreencherPadroes.BackColor = System.Drawing.SystemColors.Control
        Me.btnPreencherPadroes.ForeColor = System.Drawing.Color.Green
        Me.btnPreencherPadroes.Location = New System.Drawing.Point(400, 243)
        Me.btnPreencherPadroes.Name = "btnPreencherPadroes"
        Me.btnPreencherPadroes.Size = New System.Drawing.Size(204, 33)
        Me.btnPreencherPadroes.TabIndex = 39
        Me.btnPreencherPadroes.Text = "Preencher Padrões"
        Me.btnPreencherPadroes.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(318, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 20)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "1º Passo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(318, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 20)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "2º Passo:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(318, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 20)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "3º Passo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(318, 171)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 20)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "5º Passo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(318, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 20)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "6º Passo:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(318, 249)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 20)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "7º Passo:"
        '
        'BackgroundWorkerBaixarXampp
        '
        Me.BackgroundWorkerBaixarXampp.WorkerReportsProgress = True
        '
        'BackgroundWorkerInstalarXAMPP
        '
        Me.BackgroundWorkerInstalarXAMPP.WorkerReportsProgress = True
        '
        'BackgroundWorkerInstalarMysql
        '
        Me.BackgroundWorkerInstalarMysql.WorkerReportsProgress = True
        '
        'BackgroundWorkerCriaUsuario
        '
        Me.BackgroundWorkerCriaUsuario.WorkerReportsProgress = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(318, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 20)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "4º Passo:"
        '
        'btnVerificarMySQL
        '
        Me.btnVerificarMySQL.BackColor = System.Drawing.SystemColors.Control
        Me.btnVerificarMySQL.ForeColor = System.Drawing.Color.Green
        Me.btnVerificarMySQL.Location = New System.Drawing.Point(400, 126)
        Me.btnVerificarMySQL.Name = "btnVerificarMySQL"
        Me.btnVerificarMySQL.Size = New System.Drawing.Size(204, 33)
        Me.btnVerificarMySQL.TabIndex = 47
        Me.btnVerificarMySQL.Text = "Verificar MySQL"
        Me.btnVerificarMySQL.UseVisualStyleBackColor = False
        '
        'BackgroundWorkerCriarDB
        '
        Me.BackgroundWorkerCriarDB.WorkerReportsProgress = True
        '
        'BackgroundWorkerPreencherDB
        '
        Me.BackgroundWorkerPreencherDB.WorkerReportsProgress = True
        '
        'BackgroundWorkerPreencherPadroes
        '
        Me.BackgroundWorkerPreencherPadroes.WorkerReportsProgress = True
        '
        'btnBaixarSoftware
        '
        Me.btnBaixarSoftware.BackColor = System.Drawing.SystemColors.Control
        Me.btnBaixarSoftware.ForeColor = System.Drawing.Color.Green
        Me.btnBaixarSoftware.Location = New System.Drawing.Point(400, 282)
        Me.btnBaixarSoftware.Name = "btnBaixarSoftware"
        Me.btnBaixarSoftware.Size = New System.Drawing.Size(204, 54)
        Me.btnBaixarSoftware.TabIndex = 49
        Me.btnBaixarSoftware.Text = "Baixar Software de Gestão"
        Me.btnBaixarSoftware.UseVisualStyleBackColor = False
        '
        'BackgroundWorkerBaixarSoftware
        '
        Me.BackgroundWorkerBaixarSoftware.WorkerReportsProgress = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(318, 298)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 20)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "8º Passo:"
        '
        'btnCriarChavesDB
        '
        Me.btnCriarChavesDB.BackColor = System.Drawing.SystemColors.Control
        Me.btnCriarChavesDB.ForeColor = System.Drawing.Color.Green
        Me.btnCriarChavesDB.Location = New System.Drawing.Point(641, 282)
        Me.btnCriarChavesDB.Name = "btnCriarChavesDB"
        Me.btnCriarChavesDB.Size = New System.Drawing.Size(204, 33)
        Me.btnCriarChavesDB.TabIndex = 51
        Me.btnCriarChavesDB.TabStop = False
        Me.btnCriarChavesDB.Text = "Criar Chaves do DB"
        Me.btnCriarChavesDB.UseVisualStyleBackColor = False
        '
        'BackgroundWorkerCriarChavesDB
        '
        Me.BackgroundWorkerCriarChavesDB.WorkerReportsProgress = True
        '
        'btnSubirDBZerado
        '
        Me.btnSubirDBZerado.BackColor = System.Drawing.SystemColors.Control
        Me.btnSubirDBZerado.ForeColor = System.Drawing.Color.Green
        Me.btnSubirDBZerado.Location = New System.Drawing.Point(400, 204)
        Me.btnSubirDBZerado.Name = "btnSubirDBZerado"
        Me.btnSubirDBZerado.Size = New System.Drawing.Size(204, 33)
        Me.btnSubirDBZerado.TabIndex = 53
        Me.btnSubirDBZerado.Text = "Subir Banco de Dados"
        Me.btnSubirDBZerado.UseVisualStyleBackColor = False
        '
        'BackgroundWorkerSubirBancoZerado
        '
        Me.BackgroundWorkerSubirBancoZerado.WorkerReportsProgress = True
        '
        'FormInstalacaoManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(619, 424)
        Me.Controls.Add(Me.btnSubirDBZerado)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCriarChavesDB)
        Me.Controls.Add(Me.btnBaixarSoftware)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnVerificarMySQL)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnPreencherPadroes)
        Me.Controls.Add(Me.btnPreencherDB)
        Me.Controls.Add(Me.btnCriaDB)
        Me.Controls.Add(Me.btnCriarUsuario)
        Me.Controls.Add(Me.btnInstalarMySQL)
        Me.Controls.Add(Me.btnInstalarXampp)
        Me.Controls.Add(Me.btnBaixarXampp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblinformacoes)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormInstalacaoManual"
        Me.ShowIcon = False
        Me.Text = "AlvaTo - Instalação Manual para Servidor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnBaixarXampp As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents lblinformacoes As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents btnInstalarXampp As Button
    Friend WithEvents btnInstalarMySQL As Button
    Friend WithEvents btnCriarUsuario As Button
    Friend WithEvents btnCriaDB As Button
    Friend WithEvents btnPreencherDB As Button
    Friend WithEvents btnPreencherPadroes As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents BackgroundWorkerBaixarXampp As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerInstalarXAMPP As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerInstalarMysql As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerCriaUsuario As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label9 As Label
    Friend WithEvents btnVerificarMySQL As Button
    Friend WithEvents BackgroundWorkerCriarDB As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerPreencherDB As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerPreencherPadroes As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnBaixarSoftware As Button
    Friend WithEvents BackgroundWorkerBaixarSoftware As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label11 As Label
    Friend WithEvents btnCriarChavesDB As Button
    Friend WithEvents BackgroundWorkerCriarChavesDB As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnSubirDBZerado As Button
    Friend WithEvents BackgroundWorkerSubirBancoZerado As System.ComponentModel.BackgroundWorker
End Class
