<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDadosdaInstalação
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

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblinformacoes = New System.Windows.Forms.Label()
        Me.nometxt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cnpjtxt = New System.Windows.Forms.MaskedTextBox()
        Me.lblchave = New System.Windows.Forms.Label()
        Me.chavetxt = New System.Windows.Forms.MaskedTextBox()
        Me.logintxt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.senhatxt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chbMostrarSenha = New System.Windows.Forms.CheckBox()
        Me.btnFinalizarInstalacao = New System.Windows.Forms.Button()
        Me.codigotxt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.diavenctxt = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.telefone2txt = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.whatsapptxt = New System.Windows.Forms.MaskedTextBox()
        Me.emailtxt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.telefonetxt = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.complementotxt = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ceptxt = New System.Windows.Forms.MaskedTextBox()
        Me.bairrotxt = New System.Windows.Forms.TextBox()
        Me.ntxt = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.logradourotxt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nomefantasiatxt = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cidadetxt = New System.Windows.Forms.TextBox()
        Me.cmbestado = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chbteste = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.valormensallbl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chbacessoremoto = New System.Windows.Forms.CheckBox()
        Me.chbbackupnuvem = New System.Windows.Forms.CheckBox()
        Me.chbusofiscal = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.AlvaTo
        Me.PictureBox1.Location = New System.Drawing.Point(9, -36)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(723, 242)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'lblinformacoes
        '
        Me.lblinformacoes.AutoSize = True
        Me.lblinformacoes.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblinformacoes.Location = New System.Drawing.Point(157, 14)
        Me.lblinformacoes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblinformacoes.Name = "lblinformacoes"
        Me.lblinformacoes.Size = New System.Drawing.Size(91, 16)
        Me.lblinformacoes.TabIndex = 12
        Me.lblinformacoes.Text = "Razão Social:"
        '
        'nometxt
        '
        Me.nometxt.Enabled = False
        Me.nometxt.Location = New System.Drawing.Point(160, 31)
        Me.nometxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nometxt.Name = "nometxt"
        Me.nometxt.Size = New System.Drawing.Size(388, 22)
        Me.nometxt.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(3, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "CNPJ:"
        '
        'cnpjtxt
        '
        Me.cnpjtxt.Location = New System.Drawing.Point(6, 31)
        Me.cnpjtxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cnpjtxt.Mask = "00,000,000/0000-00"
        Me.cnpjtxt.Name = "cnpjtxt"
        Me.cnpjtxt.Size = New System.Drawing.Size(148, 22)
        Me.cnpjtxt.TabIndex = 0
        Me.cnpjtxt.Text = "11222333000181"
        '
        'lblchave
        '
        Me.lblchave.AutoSize = True
        Me.lblchave.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblchave.Location = New System.Drawing.Point(213, 190)
        Me.lblchave.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblchave.Name = "lblchave"
        Me.lblchave.Size = New System.Drawing.Size(123, 16)
        Me.lblchave.TabIndex = 16
        Me.lblchave.Text = "Chave do Software:"
        Me.lblchave.Visible = False
        '
        'chavetxt
        '
        Me.chavetxt.Location = New System.Drawing.Point(216, 207)
        Me.chavetxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chavetxt.Mask = "AAAA-AAAA"
        Me.chavetxt.Name = "chavetxt"
        Me.chavetxt.Size = New System.Drawing.Size(128, 22)
        Me.chavetxt.TabIndex = 13
        Me.chavetxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chavetxt.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'logintxt
        '
        Me.logintxt.Location = New System.Drawing.Point(6, 33)
        Me.logintxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.logintxt.Name = "logintxt"
        Me.logintxt.Size = New System.Drawing.Size(147, 22)
        Me.logintxt.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(3, 16)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Login:"
        '
        'senhatxt
        '
        Me.senhatxt.Location = New System.Drawing.Point(6, 75)
        Me.senhatxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.senhatxt.Name = "senhatxt"
        Me.senhatxt.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.senhatxt.Size = New System.Drawing.Size(147, 22)
        Me.senhatxt.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(2, 58)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Senha:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbMostrarSenha)
        Me.GroupBox1.Controls.Add(Me.logintxt)
        Me.GroupBox1.Controls.Add(Me.senhatxt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(573, 284)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(159, 125)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Master Sistema:"
        '
        'chbMostrarSenha
        '
        Me.chbMostrarSenha.AutoSize = True
        Me.chbMostrarSenha.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chbMostrarSenha.Location = New System.Drawing.Point(39, 100)
        Me.chbMostrarSenha.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chbMostrarSenha.Name = "chbMostrarSenha"
        Me.chbMostrarSenha.Size = New System.Drawing.Size(113, 20)
        Me.chbMostrarSenha.TabIndex = 2
        Me.chbMostrarSenha.Text = "Mostrar Senha"
        Me.chbMostrarSenha.UseVisualStyleBackColor = True
        '
        'btnFinalizarInstalacao
        '
        Me.btnFinalizarInstalacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinalizarInstalacao.ForeColor = System.Drawing.Color.Green
        Me.btnFinalizarInstalacao.Location = New System.Drawing.Point(573, 413)
        Me.btnFinalizarInstalacao.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnFinalizarInstalacao.Name = "btnFinalizarInstalacao"
        Me.btnFinalizarInstalacao.Size = New System.Drawing.Size(159, 41)
        Me.btnFinalizarInstalacao.TabIndex = 23
        Me.btnFinalizarInstalacao.Text = "Próximo"
        Me.btnFinalizarInstalacao.UseVisualStyleBackColor = True
        '
        'codigotxt
        '
        Me.codigotxt.Enabled = False
        Me.codigotxt.Location = New System.Drawing.Point(10, 30)
        Me.codigotxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.codigotxt.Name = "codigotxt"
        Me.codigotxt.Size = New System.Drawing.Size(85, 22)
        Me.codigotxt.TabIndex = 25
        Me.codigotxt.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(6, 11)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Cód. Cliente:"
        Me.Label5.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.diavenctxt)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.telefonetxt)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.complementotxt)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.chavetxt)
        Me.GroupBox2.Controls.Add(Me.lblchave)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.ceptxt)
        Me.GroupBox2.Controls.Add(Me.bairrotxt)
        Me.GroupBox2.Controls.Add(Me.ntxt)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.cnpjtxt)
        Me.GroupBox2.Controls.Add(Me.logradourotxt)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.nometxt)
        Me.GroupBox2.Controls.Add(Me.lblinformacoes)
        Me.GroupBox2.Controls.Add(Me.nomefantasiatxt)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.cidadetxt)
        Me.GroupBox2.Controls.Add(Me.cmbestado)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.chbteste)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(10, 153)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(557, 302)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Informações da Empresa"
        '
        'diavenctxt
        '
        Me.diavenctxt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.diavenctxt.Items.AddRange(New Object() {"", "10", "15", "20", "25"})
        Me.diavenctxt.Location = New System.Drawing.Point(107, 205)
        Me.diavenctxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.diavenctxt.Name = "diavenctxt"
        Me.diavenctxt.Size = New System.Drawing.Size(103, 24)
        Me.diavenctxt.TabIndex = 11
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.telefone2txt)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.whatsapptxt)
        Me.GroupBox4.Controls.Add(Me.emailtxt)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(6, 233)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(542, 62)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Contato"
        '
        'telefone2txt
        '
        Me.telefone2txt.Location = New System.Drawing.Point(6, 33)
        Me.telefone2txt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.telefone2txt.Name = "telefone2txt"
        Me.telefone2txt.Size = New System.Drawing.Size(112, 22)
        Me.telefone2txt.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(121, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 16)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "WhatsApp:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 16)
        Me.Label10.TabIndex = 303
        Me.Label10.Text = "Telefone 2:"
        '
        'whatsapptxt
        '
        Me.whatsapptxt.Location = New System.Drawing.Point(124, 33)
        Me.whatsapptxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.whatsapptxt.Name = "whatsapptxt"
        Me.whatsapptxt.Size = New System.Drawing.Size(112, 22)
        Me.whatsapptxt.TabIndex = 1
        '
        'emailtxt
        '
        Me.emailtxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.emailtxt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.emailtxt.Location = New System.Drawing.Point(242, 33)
        Me.emailtxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.emailtxt.MaxLength = 100
        Me.emailtxt.Name = "emailtxt"
        Me.emailtxt.Size = New System.Drawing.Size(294, 22)
        Me.emailtxt.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(239, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 302
        Me.Label9.Text = "E-Mail:"
        '
        'telefonetxt
        '
        Me.telefonetxt.Enabled = False
        Me.telefonetxt.Location = New System.Drawing.Point(6, 119)
        Me.telefonetxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.telefonetxt.Name = "telefonetxt"
        Me.telefonetxt.Size = New System.Drawing.Size(148, 22)
        Me.telefonetxt.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(104, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 16)
        Me.Label6.TabIndex = 298
        Me.Label6.Text = "Dia Vencimento:"
        '
        'complementotxt
        '
        Me.complementotxt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.complementotxt.Enabled = False
        Me.complementotxt.Location = New System.Drawing.Point(6, 206)
        Me.complementotxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.complementotxt.MaxLength = 30
        Me.complementotxt.Name = "complementotxt"
        Me.complementotxt.Size = New System.Drawing.Size(95, 22)
        Me.complementotxt.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(4, 189)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(94, 16)
        Me.Label20.TabIndex = 292
        Me.Label20.Text = "Complemento:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(468, 145)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 16)
        Me.Label17.TabIndex = 291
        Me.Label17.Text = "Nº:"
        '
        'ceptxt
        '
        Me.ceptxt.Enabled = False
        Me.ceptxt.Location = New System.Drawing.Point(160, 119)
        Me.ceptxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ceptxt.Mask = "00000-000"
        Me.ceptxt.Name = "ceptxt"
        Me.ceptxt.Size = New System.Drawing.Size(93, 22)
        Me.ceptxt.TabIndex = 4
        '
        'bairrotxt
        '
        Me.bairrotxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bairrotxt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.bairrotxt.Enabled = False
        Me.bairrotxt.Location = New System.Drawing.Point(6, 162)
        Me.bairrotxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.bairrotxt.MaxLength = 100
        Me.bairrotxt.Name = "bairrotxt"
        Me.bairrotxt.Size = New System.Drawing.Size(218, 22)
        Me.bairrotxt.TabIndex = 7
        '
        'ntxt
        '
        Me.ntxt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxt.Enabled = False
        Me.ntxt.Location = New System.Drawing.Point(471, 162)
        Me.ntxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxt.MaxLength = 20
        Me.ntxt.Name = "ntxt"
        Me.ntxt.Size = New System.Drawing.Size(77, 22)
        Me.ntxt.TabIndex = 9
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(156, 102)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 16)
        Me.Label31.TabIndex = 296
        Me.Label31.Text = "CEP:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(228, 145)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 16)
        Me.Label21.TabIndex = 290
        Me.Label21.Text = "Logradouro:"
        '
        'logradourotxt
        '
        Me.logradourotxt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.logradourotxt.Enabled = False
        Me.logradourotxt.Location = New System.Drawing.Point(230, 162)
        Me.logradourotxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.logradourotxt.MaxLength = 150
        Me.logradourotxt.Name = "logradourotxt"
        Me.logradourotxt.Size = New System.Drawing.Size(235, 22)
        Me.logradourotxt.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(3, 146)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 16)
        Me.Label18.TabIndex = 289
        Me.Label18.Text = "Bairro:"
        '
        'nomefantasiatxt
        '
        Me.nomefantasiatxt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.nomefantasiatxt.Enabled = False
        Me.nomefantasiatxt.Location = New System.Drawing.Point(6, 75)
        Me.nomefantasiatxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nomefantasiatxt.MaxLength = 150
        Me.nomefantasiatxt.Name = "nomefantasiatxt"
        Me.nomefantasiatxt.Size = New System.Drawing.Size(542, 22)
        Me.nomefantasiatxt.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(325, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 16)
        Me.Label19.TabIndex = 288
        Me.Label19.Text = "Cidade:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Telefone:"
        '
        'cidadetxt
        '
        Me.cidadetxt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cidadetxt.Enabled = False
        Me.cidadetxt.Location = New System.Drawing.Point(329, 119)
        Me.cidadetxt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cidadetxt.MaxLength = 100
        Me.cidadetxt.Name = "cidadetxt"
        Me.cidadetxt.Size = New System.Drawing.Size(219, 22)
        Me.cidadetxt.TabIndex = 6
        '
        'cmbestado
        '
        Me.cmbestado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbestado.Enabled = False
        Me.cmbestado.Items.AddRange(New Object() {"", "SP", "AC", "AL", "AP", "AM", "BA", "CE", "DF", "ES", "GO", "MA", "MT", "MS", "MG", "PA", "PB", "PR", "PE", "PI", "RJ", "RN", "RS", "RO", "RR", "SC", "SE", "SP", "TO"})
        Me.cmbestado.Location = New System.Drawing.Point(258, 118)
        Me.cmbestado.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbestado.Name = "cmbestado"
        Me.cmbestado.Size = New System.Drawing.Size(65, 24)
        Me.cmbestado.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(254, 102)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 16)
        Me.Label15.TabIndex = 271
        Me.Label15.Text = "UF:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(3, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 16)
        Me.Label22.TabIndex = 294
        Me.Label22.Text = "Nome Fantasia: "
        '
        'chbteste
        '
        Me.chbteste.AutoSize = True
        Me.chbteste.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chbteste.Location = New System.Drawing.Point(350, 209)
        Me.chbteste.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chbteste.Name = "chbteste"
        Me.chbteste.Size = New System.Drawing.Size(174, 20)
        Me.chbteste.TabIndex = 12
        Me.chbteste.Text = "Ainda não tenho a chave"
        Me.chbteste.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.valormensallbl)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.chbacessoremoto)
        Me.GroupBox3.Controls.Add(Me.chbbackupnuvem)
        Me.GroupBox3.Controls.Add(Me.chbusofiscal)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(573, 153)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(159, 128)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Opcionais do Sistema"
        '
        'valormensallbl
        '
        Me.valormensallbl.AutoSize = True
        Me.valormensallbl.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.valormensallbl.ForeColor = System.Drawing.Color.White
        Me.valormensallbl.Location = New System.Drawing.Point(3, 104)
        Me.valormensallbl.Name = "valormensallbl"
        Me.valormensallbl.Size = New System.Drawing.Size(58, 19)
        Me.valormensallbl.TabIndex = 2
        Me.valormensallbl.Text = "300,00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 19)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Valor Mensalidade:"
        '
        'chbacessoremoto
        '
        Me.chbacessoremoto.AutoSize = True
        Me.chbacessoremoto.Checked = True
        Me.chbacessoremoto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbacessoremoto.Location = New System.Drawing.Point(6, 60)
        Me.chbacessoremoto.Name = "chbacessoremoto"
        Me.chbacessoremoto.Size = New System.Drawing.Size(123, 20)
        Me.chbacessoremoto.TabIndex = 3
        Me.chbacessoremoto.Text = "Acesso Remoto"
        Me.chbacessoremoto.UseVisualStyleBackColor = True
        '
        'chbbackupnuvem
        '
        Me.chbbackupnuvem.AutoSize = True
        Me.chbbackupnuvem.Checked = True
        Me.chbbackupnuvem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbbackupnuvem.Location = New System.Drawing.Point(6, 40)
        Me.chbbackupnuvem.Name = "chbbackupnuvem"
        Me.chbbackupnuvem.Size = New System.Drawing.Size(140, 20)
        Me.chbbackupnuvem.TabIndex = 2
        Me.chbbackupnuvem.Text = "Backup em Nuvem"
        Me.chbbackupnuvem.UseVisualStyleBackColor = True
        '
        'chbusofiscal
        '
        Me.chbusofiscal.AutoSize = True
        Me.chbusofiscal.Checked = True
        Me.chbusofiscal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbusofiscal.Location = New System.Drawing.Point(6, 20)
        Me.chbusofiscal.Name = "chbusofiscal"
        Me.chbusofiscal.Size = New System.Drawing.Size(90, 20)
        Me.chbusofiscal.TabIndex = 0
        Me.chbusofiscal.Text = "Uso Fiscal"
        Me.chbusofiscal.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(572, 124)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 19)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "500,00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(572, 105)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 19)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Valor Adesão:"
        '
        'FormDadosdaInstalação
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(742, 461)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.codigotxt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnFinalizarInstalacao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(758, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(758, 500)
        Me.Name = "FormDadosdaInstalação"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AlvaTo - Finalizando Instalação do Servidor"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblinformacoes As System.Windows.Forms.Label
    Friend WithEvents nometxt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cnpjtxt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblchave As System.Windows.Forms.Label
    Friend WithEvents chavetxt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents logintxt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents senhatxt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chbMostrarSenha As System.Windows.Forms.CheckBox
    Friend WithEvents btnFinalizarInstalacao As System.Windows.Forms.Button
    Friend WithEvents codigotxt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chbteste As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents complementotxt As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ceptxt As System.Windows.Forms.MaskedTextBox
    Friend WithEvents bairrotxt As System.Windows.Forms.TextBox
    Friend WithEvents ntxt As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents logradourotxt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nomefantasiatxt As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cidadetxt As System.Windows.Forms.TextBox
    Private WithEvents Label15 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents whatsapptxt As MaskedTextBox
    Friend WithEvents telefonetxt As MaskedTextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents valormensallbl As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents chbacessoremoto As CheckBox
    Friend WithEvents chbbackupnuvem As CheckBox
    Friend WithEvents chbusofiscal As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents telefone2txt As MaskedTextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents emailtxt As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cmbestado As ComboBox
    Friend WithEvents diavenctxt As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
End Class
