Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuCadastro = New System.Windows.Forms.MenuItem
        Me.mnuCadCliente = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.mnuSenha = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.mnuCadItem = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.mnuCadEmpresa = New System.Windows.Forms.MenuItem
        Me.mnuConta = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.mnuCopiarBanco = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.mnuRestaurarBanco = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuCalculadora = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.mnuCalendario = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuObterSerial = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.mnuEntrarSerial = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.mnuSerialAtual = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.mnuNetAcesso = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.mnuNetMovimento = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.mnuNetCliente = New System.Windows.Forms.MenuItem
        Me.mnuMyCliente = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuTutorial = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.mnuObter = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuLicenca = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuSobre = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlCadastroUp = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdCnpj = New System.Windows.Forms.RadioButton
        Me.rdCPF = New System.Windows.Forms.RadioButton
        Me.txtJuros = New System.Windows.Forms.TextBox
        Me.txtAniversario = New System.Windows.Forms.MaskedTextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmbUF = New System.Windows.Forms.ComboBox
        Me.txtCep = New System.Windows.Forms.MaskedTextBox
        Me.txtCpf = New System.Windows.Forms.MaskedTextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblNovoCadastro = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtLimite = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtRG = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDiaCadastro = New System.Windows.Forms.TextBox
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.txtComentario = New System.Windows.Forms.TextBox
        Me.txtInternet = New System.Windows.Forms.TextBox
        Me.txtTelefone = New System.Windows.Forms.TextBox
        Me.txtEndereco = New System.Windows.Forms.TextBox
        Me.txtCidade = New System.Windows.Forms.TextBox
        Me.btnZerar = New System.Windows.Forms.Button
        Me.btnExcluirC = New System.Windows.Forms.Button
        Me.btnNovoC = New System.Windows.Forms.Button
        Me.btnSalvarC = New System.Windows.Forms.Button
        Me.pnlConta = New System.Windows.Forms.Panel
        Me.pnlTotal = New System.Windows.Forms.Panel
        Me.lblTotalVenda = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtSaldo = New System.Windows.Forms.Label
        Me.lblTotalPagamento = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.pnlUp = New System.Windows.Forms.Panel
        Me.picConta = New System.Windows.Forms.PictureBox
        Me.dGridViewMovimento = New System.Windows.Forms.DataGridView
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.pnlCalendario = New System.Windows.Forms.Panel
        Me.picFecharCalendario = New System.Windows.Forms.PictureBox
        Me.calendario = New System.Windows.Forms.MonthCalendar
        Me.pnlPrevisao = New System.Windows.Forms.Panel
        Me.pnlBtnP = New System.Windows.Forms.Panel
        Me.btnSalvarP = New System.Windows.Forms.Button
        Me.btnNovoP = New System.Windows.Forms.Button
        Me.btnEfetivar = New System.Windows.Forms.Button
        Me.btnExcluirP = New System.Windows.Forms.Button
        Me.pnlEditarP = New System.Windows.Forms.Panel
        Me.txtHistoricoP = New System.Windows.Forms.TextBox
        Me.txtDiaP = New System.Windows.Forms.MaskedTextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtDinheiroP = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.picP = New System.Windows.Forms.PictureBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.dGridPagamento = New System.Windows.Forms.DataGridView
        Me.pnlDown = New System.Windows.Forms.Panel
        Me.pnlEditarContainer = New System.Windows.Forms.Panel
        Me.pnlEditarV = New System.Windows.Forms.Panel
        Me.txtDia = New System.Windows.Forms.MaskedTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.picCal2 = New System.Windows.Forms.PictureBox
        Me.txtHistorico = New System.Windows.Forms.ComboBox
        Me.txtValorUnitario = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.picJuros = New System.Windows.Forms.PictureBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtDinheiro = New System.Windows.Forms.TextBox
        Me.picItem = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.picTotal = New System.Windows.Forms.PictureBox
        Me.txtQuantidade = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.pnlBtnV = New System.Windows.Forms.Panel
        Me.btnExcluirM = New System.Windows.Forms.Button
        Me.btnSalvarM = New System.Windows.Forms.Button
        Me.btnNovoM = New System.Windows.Forms.Button
        Me.lblOp = New System.Windows.Forms.Label
        Me.pnlRd = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbTipo = New System.Windows.Forms.ComboBox
        Me.chkPagamento = New System.Windows.Forms.RadioButton
        Me.chkCompra = New System.Windows.Forms.RadioButton
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.lblDisponivel = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblLimite = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblJurosAno = New System.Windows.Forms.Label
        Me.lblJurosMes = New System.Windows.Forms.Label
        Me.lblJurosDia = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.cmbNome = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlCadastro = New System.Windows.Forms.Panel
        Me.pnlCadastroDown = New System.Windows.Forms.Panel
        Me.pnlBtnC = New System.Windows.Forms.Panel
        Me.pnlAnotar = New System.Windows.Forms.Panel
        Me.txtAnotar = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.txtConfig = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tstCadastro = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tstContaCorrente = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tstRelatorio = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tstVendas = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.tstPesquisar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tstCopiarBD = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.tstCalendario = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tstCalculadora = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tstSair = New System.Windows.Forms.ToolStripButton
        Me.pnlCadastroUp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnlConta.SuspendLayout()
        Me.pnlTotal.SuspendLayout()
        Me.pnlUp.SuspendLayout()
        CType(Me.picConta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dGridViewMovimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalendario.SuspendLayout()
        CType(Me.picFecharCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPrevisao.SuspendLayout()
        Me.pnlBtnP.SuspendLayout()
        Me.pnlEditarP.SuspendLayout()
        CType(Me.picP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dGridPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDown.SuspendLayout()
        Me.pnlEditarContainer.SuspendLayout()
        Me.pnlEditarV.SuspendLayout()
        CType(Me.picCal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picJuros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBtnV.SuspendLayout()
        Me.pnlRd.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCadastro.SuspendLayout()
        Me.pnlCadastroDown.SuspendLayout()
        Me.pnlBtnC.SuspendLayout()
        Me.pnlAnotar.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCadastro, Me.mnuConta, Me.MenuItem24, Me.MenuItem3, Me.MenuItem11, Me.MenuItem17, Me.MenuItem4})
        '
        'mnuCadastro
        '
        Me.mnuCadastro.Index = 0
        Me.mnuCadastro.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCadCliente, Me.MenuItem30, Me.mnuSenha, Me.MenuItem13, Me.mnuCadItem, Me.MenuItem14, Me.mnuCadEmpresa})
        Me.mnuCadastro.Text = "C&adastrar"
        '
        'mnuCadCliente
        '
        Me.mnuCadCliente.Index = 0
        Me.mnuCadCliente.Text = "&Cliente"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 1
        Me.MenuItem30.Text = "-"
        '
        'mnuSenha
        '
        Me.mnuSenha.Index = 2
        Me.mnuSenha.Text = "&Senha de Segurança"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 3
        Me.MenuItem13.Text = "-"
        '
        'mnuCadItem
        '
        Me.mnuCadItem.Index = 4
        Me.mnuCadItem.Text = "&Item do Histórico"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 5
        Me.MenuItem14.Text = "-"
        '
        'mnuCadEmpresa
        '
        Me.mnuCadEmpresa.Index = 6
        Me.mnuCadEmpresa.Text = "&Empresa "
        '
        'mnuConta
        '
        Me.mnuConta.Index = 1
        Me.mnuConta.Text = "&CCorrente"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 2
        Me.MenuItem24.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCopiarBanco, Me.MenuItem29, Me.mnuRestaurarBanco})
        Me.MenuItem24.Text = "&Banco de Dados"
        '
        'mnuCopiarBanco
        '
        Me.mnuCopiarBanco.Index = 0
        Me.mnuCopiarBanco.Text = "&Copiar banco de dados"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 1
        Me.MenuItem29.Text = "-"
        '
        'mnuRestaurarBanco
        '
        Me.mnuRestaurarBanco.Index = 2
        Me.mnuRestaurarBanco.Text = "&Restaurar banco de dados"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCalculadora, Me.MenuItem9, Me.mnuCalendario, Me.MenuItem10})
        Me.MenuItem3.Text = "&Utilitários"
        '
        'mnuCalculadora
        '
        Me.mnuCalculadora.Index = 0
        Me.mnuCalculadora.Text = "Calculadora"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "-"
        '
        'mnuCalendario
        '
        Me.mnuCalendario.Index = 2
        Me.mnuCalendario.Text = "Calendário"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 3
        Me.MenuItem10.Text = "-"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 4
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuObterSerial, Me.MenuItem20, Me.mnuEntrarSerial, Me.MenuItem33, Me.mnuSerialAtual})
        Me.MenuItem11.Text = "&Serial"
        '
        'mnuObterSerial
        '
        Me.mnuObterSerial.Index = 0
        Me.mnuObterSerial.Text = "&Obter Serial"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 1
        Me.MenuItem20.Text = "-"
        '
        'mnuEntrarSerial
        '
        Me.mnuEntrarSerial.Enabled = False
        Me.mnuEntrarSerial.Index = 2
        Me.mnuEntrarSerial.Text = "&Entrada do Serial "
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 3
        Me.MenuItem33.Text = "-"
        '
        'mnuSerialAtual
        '
        Me.mnuSerialAtual.Index = 4
        Me.mnuSerialAtual.Text = "&Serial Atual"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 5
        Me.MenuItem17.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNetAcesso, Me.MenuItem25, Me.mnuNetMovimento, Me.MenuItem23, Me.mnuNetCliente, Me.mnuMyCliente})
        Me.MenuItem17.Text = "&Internet"
        Me.MenuItem17.Visible = False
        '
        'mnuNetAcesso
        '
        Me.mnuNetAcesso.Enabled = False
        Me.mnuNetAcesso.Index = 0
        Me.mnuNetAcesso.Text = "&Acesso"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 1
        Me.MenuItem25.Text = "-"
        '
        'mnuNetMovimento
        '
        Me.mnuNetMovimento.Enabled = False
        Me.mnuNetMovimento.Index = 2
        Me.mnuNetMovimento.Text = "&Movimento"
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 3
        Me.MenuItem23.Text = "-"
        '
        'mnuNetCliente
        '
        Me.mnuNetCliente.Enabled = False
        Me.mnuNetCliente.Index = 4
        Me.mnuNetCliente.Text = "&Clientes"
        '
        'mnuMyCliente
        '
        Me.mnuMyCliente.Index = 5
        Me.mnuMyCliente.Text = "myCliente"
        Me.mnuMyCliente.Visible = False
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTutorial, Me.MenuItem18, Me.mnuObter, Me.MenuItem1, Me.mnuLicenca, Me.MenuItem2, Me.mnuSobre})
        Me.MenuItem4.Text = "A&juda"
        '
        'mnuTutorial
        '
        Me.mnuTutorial.Index = 0
        Me.mnuTutorial.Text = "&Tutorial"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 1
        Me.MenuItem18.Text = "-"
        '
        'mnuObter
        '
        Me.mnuObter.Index = 2
        Me.mnuObter.Text = "&Obter suporte"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'mnuLicenca
        '
        Me.mnuLicenca.Index = 4
        Me.mnuLicenca.Text = "&Licença de Uso"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
        '
        'mnuSobre
        '
        Me.mnuSobre.Index = 6
        Me.mnuSobre.Text = "&Sobre..."
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "MSAC0005.ICO")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "calendario.ico")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "labels.ico")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "MSAC0007.ICO")
        Me.ImageList1.Images.SetKeyName(13, "PROG0028.ICO")
        Me.ImageList1.Images.SetKeyName(14, "backup.ico")
        Me.ImageList1.Images.SetKeyName(15, "saldo.ico")
        Me.ImageList1.Images.SetKeyName(16, "saldo3.ico")
        Me.ImageList1.Images.SetKeyName(17, "saldo4.ico")
        Me.ImageList1.Images.SetKeyName(18, "saldo5.ico")
        Me.ImageList1.Images.SetKeyName(19, "soma.ico")
        Me.ImageList1.Images.SetKeyName(20, "cc.ico")
        Me.ImageList1.Images.SetKeyName(21, "cc2.ico")
        Me.ImageList1.Images.SetKeyName(22, "cadastro.gif")
        Me.ImageList1.Images.SetKeyName(23, "cadastro3.gif")
        Me.ImageList1.Images.SetKeyName(24, "cadastro.ico")
        Me.ImageList1.Images.SetKeyName(25, "sair2.ico")
        Me.ImageList1.Images.SetKeyName(26, "sair3.ico")
        Me.ImageList1.Images.SetKeyName(27, "search.ico")
        Me.ImageList1.Images.SetKeyName(28, "search2.gif")
        Me.ImageList1.Images.SetKeyName(29, "backup3.ico")
        Me.ImageList1.Images.SetKeyName(30, "cc3.ico")
        Me.ImageList1.Images.SetKeyName(31, "cadastro3.ico")
        '
        'pnlCadastroUp
        '
        Me.pnlCadastroUp.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCadastroUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCadastroUp.Controls.Add(Me.GroupBox2)
        Me.pnlCadastroUp.Controls.Add(Me.txtJuros)
        Me.pnlCadastroUp.Controls.Add(Me.txtAniversario)
        Me.pnlCadastroUp.Controls.Add(Me.Label35)
        Me.pnlCadastroUp.Controls.Add(Me.cmbUF)
        Me.pnlCadastroUp.Controls.Add(Me.txtCep)
        Me.pnlCadastroUp.Controls.Add(Me.txtCpf)
        Me.pnlCadastroUp.Controls.Add(Me.Label32)
        Me.pnlCadastroUp.Controls.Add(Me.lblNovoCadastro)
        Me.pnlCadastroUp.Controls.Add(Me.Label23)
        Me.pnlCadastroUp.Controls.Add(Me.txtLimite)
        Me.pnlCadastroUp.Controls.Add(Me.Label21)
        Me.pnlCadastroUp.Controls.Add(Me.txtRG)
        Me.pnlCadastroUp.Controls.Add(Me.Label9)
        Me.pnlCadastroUp.Controls.Add(Me.Label10)
        Me.pnlCadastroUp.Controls.Add(Me.Label2)
        Me.pnlCadastroUp.Controls.Add(Me.Label6)
        Me.pnlCadastroUp.Controls.Add(Me.Label7)
        Me.pnlCadastroUp.Controls.Add(Me.Label8)
        Me.pnlCadastroUp.Controls.Add(Me.Label12)
        Me.pnlCadastroUp.Controls.Add(Me.Label4)
        Me.pnlCadastroUp.Controls.Add(Me.Label3)
        Me.pnlCadastroUp.Controls.Add(Me.Label5)
        Me.pnlCadastroUp.Controls.Add(Me.txtDiaCadastro)
        Me.pnlCadastroUp.Controls.Add(Me.txtNome)
        Me.pnlCadastroUp.Controls.Add(Me.txtComentario)
        Me.pnlCadastroUp.Controls.Add(Me.txtInternet)
        Me.pnlCadastroUp.Controls.Add(Me.txtTelefone)
        Me.pnlCadastroUp.Controls.Add(Me.txtEndereco)
        Me.pnlCadastroUp.Controls.Add(Me.txtCidade)
        Me.pnlCadastroUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlCadastroUp.Location = New System.Drawing.Point(19, 3)
        Me.pnlCadastroUp.Name = "pnlCadastroUp"
        Me.pnlCadastroUp.Size = New System.Drawing.Size(686, 310)
        Me.pnlCadastroUp.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdCnpj)
        Me.GroupBox2.Controls.Add(Me.rdCPF)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Size = New System.Drawing.Size(118, 37)
        Me.GroupBox2.TabIndex = 91
        Me.GroupBox2.TabStop = False
        '
        'rdCnpj
        '
        Me.rdCnpj.AutoSize = True
        Me.rdCnpj.ForeColor = System.Drawing.Color.Blue
        Me.rdCnpj.Location = New System.Drawing.Point(58, 15)
        Me.rdCnpj.Name = "rdCnpj"
        Me.rdCnpj.Size = New System.Drawing.Size(56, 19)
        Me.rdCnpj.TabIndex = 1
        Me.rdCnpj.Text = "CNPJ"
        Me.rdCnpj.UseVisualStyleBackColor = True
        '
        'rdCPF
        '
        Me.rdCPF.AutoSize = True
        Me.rdCPF.Checked = True
        Me.rdCPF.ForeColor = System.Drawing.Color.Blue
        Me.rdCPF.Location = New System.Drawing.Point(5, 15)
        Me.rdCPF.Name = "rdCPF"
        Me.rdCPF.Size = New System.Drawing.Size(48, 19)
        Me.rdCPF.TabIndex = 0
        Me.rdCPF.TabStop = True
        Me.rdCPF.Text = "CPF"
        Me.rdCPF.UseVisualStyleBackColor = True
        '
        'txtJuros
        '
        Me.txtJuros.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtJuros.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJuros.Location = New System.Drawing.Point(509, 286)
        Me.txtJuros.MaxLength = 5
        Me.txtJuros.Name = "txtJuros"
        Me.txtJuros.Size = New System.Drawing.Size(70, 19)
        Me.txtJuros.TabIndex = 42
        Me.txtJuros.Text = "TextBox1"
        Me.txtJuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAniversario
        '
        Me.txtAniversario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAniversario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAniversario.Location = New System.Drawing.Point(80, 286)
        Me.txtAniversario.Mask = "00/00/0000"
        Me.txtAniversario.Name = "txtAniversario"
        Me.txtAniversario.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtAniversario.Size = New System.Drawing.Size(95, 19)
        Me.txtAniversario.TabIndex = 40
        Me.txtAniversario.ValidatingType = GetType(Date)
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(579, 288)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 16)
        Me.Label35.TabIndex = 90
        Me.Label35.Text = "% a.m."
        '
        'cmbUF
        '
        Me.cmbUF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbUF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbUF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUF.FormattingEnabled = True
        Me.cmbUF.Items.AddRange(New Object() {"AC", "AL", "AM", "AP", "BA", "CE", "DF", "ES", "GO", "MA", "MG", "MS", "MT", "PA", "PE", "PB", "PI", "PR", "RJ", "RN", "RO", "RR", "RS", "SC", "SE", "SP", "TO"})
        Me.cmbUF.Location = New System.Drawing.Point(441, 181)
        Me.cmbUF.MaxDropDownItems = 12
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(48, 28)
        Me.cmbUF.TabIndex = 36
        '
        'txtCep
        '
        Me.txtCep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCep.Location = New System.Drawing.Point(547, 182)
        Me.txtCep.Mask = "00000-000"
        Me.txtCep.Name = "txtCep"
        Me.txtCep.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtCep.Size = New System.Drawing.Size(110, 19)
        Me.txtCep.TabIndex = 37
        '
        'txtCpf
        '
        Me.txtCpf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCpf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpf.Location = New System.Drawing.Point(126, 76)
        Me.txtCpf.Mask = "000,000,000-00"
        Me.txtCpf.Name = "txtCpf"
        Me.txtCpf.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtCpf.Size = New System.Drawing.Size(191, 19)
        Me.txtCpf.TabIndex = 31
        Me.txtCpf.Text = "11122233344"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(472, 288)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 16)
        Me.Label32.TabIndex = 86
        Me.Label32.Text = "Juros"
        '
        'lblNovoCadastro
        '
        Me.lblNovoCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovoCadastro.ForeColor = System.Drawing.Color.Maroon
        Me.lblNovoCadastro.Location = New System.Drawing.Point(82, 9)
        Me.lblNovoCadastro.Name = "lblNovoCadastro"
        Me.lblNovoCadastro.Size = New System.Drawing.Size(187, 16)
        Me.lblNovoCadastro.TabIndex = 84
        Me.lblNovoCadastro.Text = "Entrada de novo cadastro"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(236, 289)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(68, 16)
        Me.Label23.TabIndex = 80
        Me.Label23.Text = "Lim.crédito"
        '
        'txtLimite
        '
        Me.txtLimite.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLimite.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimite.Location = New System.Drawing.Point(309, 287)
        Me.txtLimite.MaxLength = 10
        Me.txtLimite.Name = "txtLimite"
        Me.txtLimite.Size = New System.Drawing.Size(96, 19)
        Me.txtLimite.TabIndex = 41
        Me.txtLimite.Text = "txtLimite"
        Me.txtLimite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(356, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 16)
        Me.Label21.TabIndex = 78
        Me.Label21.Text = "RG"
        '
        'txtRG
        '
        Me.txtRG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRG.Location = New System.Drawing.Point(386, 77)
        Me.txtRG.MaxLength = 45
        Me.txtRG.Name = "txtRG"
        Me.txtRG.Size = New System.Drawing.Size(271, 19)
        Me.txtRG.TabIndex = 32
        Me.txtRG.Text = "txtRG"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(374, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Data do cadastro"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(509, 181)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 16)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Cep"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 218)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Internet"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "Coment"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 288)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "Aniversário"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(414, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 16)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "UF"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(8, 111)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "Telefone.."
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Endereço"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Cidade"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Nome...."
        '
        'txtDiaCadastro
        '
        Me.txtDiaCadastro.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDiaCadastro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDiaCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaCadastro.Location = New System.Drawing.Point(486, 9)
        Me.txtDiaCadastro.MaxLength = 10
        Me.txtDiaCadastro.Name = "txtDiaCadastro"
        Me.txtDiaCadastro.ReadOnly = True
        Me.txtDiaCadastro.Size = New System.Drawing.Size(119, 19)
        Me.txtDiaCadastro.TabIndex = 41
        Me.txtDiaCadastro.TabStop = False
        Me.txtDiaCadastro.Text = "txtDiaCadastro"
        '
        'txtNome
        '
        Me.txtNome.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(80, 40)
        Me.txtNome.MaxLength = 45
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(577, 19)
        Me.txtNome.TabIndex = 30
        Me.txtNome.Text = "txtNome"
        '
        'txtComentario
        '
        Me.txtComentario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario.Location = New System.Drawing.Point(80, 252)
        Me.txtComentario.MaxLength = 40
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(577, 19)
        Me.txtComentario.TabIndex = 39
        Me.txtComentario.Text = "txtComentario"
        '
        'txtInternet
        '
        Me.txtInternet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInternet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInternet.Location = New System.Drawing.Point(80, 217)
        Me.txtInternet.MaxLength = 45
        Me.txtInternet.Name = "txtInternet"
        Me.txtInternet.Size = New System.Drawing.Size(577, 19)
        Me.txtInternet.TabIndex = 38
        Me.txtInternet.Text = "txtInternet"
        '
        'txtTelefone
        '
        Me.txtTelefone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefone.Location = New System.Drawing.Point(80, 111)
        Me.txtTelefone.MaxLength = 35
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(577, 19)
        Me.txtTelefone.TabIndex = 33
        Me.txtTelefone.Text = "txtTelefone"
        '
        'txtEndereco
        '
        Me.txtEndereco.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(80, 146)
        Me.txtEndereco.MaxLength = 45
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(577, 19)
        Me.txtEndereco.TabIndex = 34
        Me.txtEndereco.Text = "txtEndereco"
        '
        'txtCidade
        '
        Me.txtCidade.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(80, 182)
        Me.txtCidade.MaxLength = 45
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(325, 19)
        Me.txtCidade.TabIndex = 35
        Me.txtCidade.Text = "txtCidade"
        '
        'btnZerar
        '
        Me.btnZerar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnZerar.Enabled = False
        Me.btnZerar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZerar.Location = New System.Drawing.Point(22, 166)
        Me.btnZerar.Name = "btnZerar"
        Me.btnZerar.Size = New System.Drawing.Size(130, 28)
        Me.btnZerar.TabIndex = 74
        Me.btnZerar.Text = "Zerar movimento"
        Me.ToolTip1.SetToolTip(Me.btnZerar, "Exclui todo o movimento e saldo para o cliente selecionado." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mantém o cadastro i" & _
                "nalterado.")
        Me.btnZerar.UseVisualStyleBackColor = False
        '
        'btnExcluirC
        '
        Me.btnExcluirC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcluirC.Enabled = False
        Me.btnExcluirC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirC.Location = New System.Drawing.Point(22, 130)
        Me.btnExcluirC.Name = "btnExcluirC"
        Me.btnExcluirC.Size = New System.Drawing.Size(130, 28)
        Me.btnExcluirC.TabIndex = 59
        Me.btnExcluirC.Text = "Excluir Cadastro"
        Me.ToolTip1.SetToolTip(Me.btnExcluirC, "Exclui o cliente do cadastro." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exclui, também, todo o movimento.")
        Me.btnExcluirC.UseVisualStyleBackColor = False
        '
        'btnNovoC
        '
        Me.btnNovoC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNovoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoC.Location = New System.Drawing.Point(22, 53)
        Me.btnNovoC.Name = "btnNovoC"
        Me.btnNovoC.Size = New System.Drawing.Size(130, 28)
        Me.btnNovoC.TabIndex = 58
        Me.btnNovoC.Text = "Novo Cadastro"
        Me.ToolTip1.SetToolTip(Me.btnNovoC, "Novo cadastro.")
        Me.btnNovoC.UseVisualStyleBackColor = False
        '
        'btnSalvarC
        '
        Me.btnSalvarC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSalvarC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarC.Location = New System.Drawing.Point(22, 19)
        Me.btnSalvarC.Name = "btnSalvarC"
        Me.btnSalvarC.Size = New System.Drawing.Size(130, 28)
        Me.btnSalvarC.TabIndex = 43
        Me.btnSalvarC.Text = "Salvar Cadastro"
        Me.btnSalvarC.UseVisualStyleBackColor = False
        '
        'pnlConta
        '
        Me.pnlConta.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlConta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConta.Controls.Add(Me.pnlTotal)
        Me.pnlConta.Controls.Add(Me.pnlUp)
        Me.pnlConta.Controls.Add(Me.txtHelp)
        Me.pnlConta.Location = New System.Drawing.Point(231, 12)
        Me.pnlConta.Name = "pnlConta"
        Me.pnlConta.Size = New System.Drawing.Size(703, 302)
        Me.pnlConta.TabIndex = 7
        '
        'pnlTotal
        '
        Me.pnlTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTotal.Controls.Add(Me.lblTotalVenda)
        Me.pnlTotal.Controls.Add(Me.Label28)
        Me.pnlTotal.Controls.Add(Me.txtSaldo)
        Me.pnlTotal.Controls.Add(Me.lblTotalPagamento)
        Me.pnlTotal.Controls.Add(Me.Label19)
        Me.pnlTotal.Controls.Add(Me.Label29)
        Me.pnlTotal.Location = New System.Drawing.Point(76, 274)
        Me.pnlTotal.Name = "pnlTotal"
        Me.pnlTotal.Size = New System.Drawing.Size(697, 26)
        Me.pnlTotal.TabIndex = 37
        '
        'lblTotalVenda
        '
        Me.lblTotalVenda.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTotalVenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVenda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalVenda.Location = New System.Drawing.Point(55, 1)
        Me.lblTotalVenda.Name = "lblTotalVenda"
        Me.lblTotalVenda.Size = New System.Drawing.Size(128, 20)
        Me.lblTotalVenda.TabIndex = 32
        Me.lblTotalVenda.Text = "0,00"
        Me.lblTotalVenda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 4)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 13)
        Me.Label28.TabIndex = 35
        Me.Label28.Text = "Vendas:"
        '
        'txtSaldo
        '
        Me.txtSaldo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSaldo.BackColor = System.Drawing.Color.Gainsboro
        Me.txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaldo.Location = New System.Drawing.Point(477, 1)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Size = New System.Drawing.Size(128, 20)
        Me.txtSaldo.TabIndex = 27
        Me.txtSaldo.Text = "0,00"
        Me.txtSaldo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPagamento
        '
        Me.lblTotalPagamento.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTotalPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPagamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTotalPagamento.Location = New System.Drawing.Point(259, 2)
        Me.lblTotalPagamento.Name = "lblTotalPagamento"
        Me.lblTotalPagamento.Size = New System.Drawing.Size(128, 20)
        Me.lblTotalPagamento.TabIndex = 36
        Me.lblTotalPagamento.Text = "0,00"
        Me.lblTotalPagamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(399, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 13)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Saldo atual...:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(186, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(69, 13)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "Pagamentos:"
        '
        'pnlUp
        '
        Me.pnlUp.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlUp.Controls.Add(Me.picConta)
        Me.pnlUp.Controls.Add(Me.dGridViewMovimento)
        Me.pnlUp.Location = New System.Drawing.Point(14, 14)
        Me.pnlUp.Name = "pnlUp"
        Me.pnlUp.Size = New System.Drawing.Size(671, 255)
        Me.pnlUp.TabIndex = 33
        '
        'picConta
        '
        Me.picConta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picConta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picConta.Dock = System.Windows.Forms.DockStyle.Left
        Me.picConta.Image = CType(resources.GetObject("picConta.Image"), System.Drawing.Image)
        Me.picConta.Location = New System.Drawing.Point(0, 0)
        Me.picConta.Name = "picConta"
        Me.picConta.Size = New System.Drawing.Size(28, 253)
        Me.picConta.TabIndex = 0
        Me.picConta.TabStop = False
        '
        'dGridViewMovimento
        '
        Me.dGridViewMovimento.AllowUserToAddRows = False
        Me.dGridViewMovimento.AllowUserToResizeRows = False
        Me.dGridViewMovimento.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dGridViewMovimento.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dGridViewMovimento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = " "
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridViewMovimento.DefaultCellStyle = DataGridViewCellStyle1
        Me.dGridViewMovimento.Location = New System.Drawing.Point(28, 0)
        Me.dGridViewMovimento.MultiSelect = False
        Me.dGridViewMovimento.Name = "dGridViewMovimento"
        Me.dGridViewMovimento.RowHeadersWidth = 21
        DataGridViewCellStyle2.NullValue = " "
        Me.dGridViewMovimento.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dGridViewMovimento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGridViewMovimento.Size = New System.Drawing.Size(285, 104)
        Me.dGridViewMovimento.TabIndex = 31
        '
        'txtHelp
        '
        Me.txtHelp.Location = New System.Drawing.Point(3, 275)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.Size = New System.Drawing.Size(53, 26)
        Me.txtHelp.TabIndex = 32
        Me.txtHelp.Text = "txtHelp"
        Me.txtHelp.Visible = False
        '
        'pnlCalendario
        '
        Me.pnlCalendario.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlCalendario.Controls.Add(Me.picFecharCalendario)
        Me.pnlCalendario.Controls.Add(Me.calendario)
        Me.pnlCalendario.Location = New System.Drawing.Point(221, 321)
        Me.pnlCalendario.Name = "pnlCalendario"
        Me.pnlCalendario.Size = New System.Drawing.Size(249, 192)
        Me.pnlCalendario.TabIndex = 87
        Me.pnlCalendario.Visible = False
        '
        'picFecharCalendario
        '
        Me.picFecharCalendario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picFecharCalendario.Image = CType(resources.GetObject("picFecharCalendario.Image"), System.Drawing.Image)
        Me.picFecharCalendario.Location = New System.Drawing.Point(219, 2)
        Me.picFecharCalendario.Name = "picFecharCalendario"
        Me.picFecharCalendario.Size = New System.Drawing.Size(16, 16)
        Me.picFecharCalendario.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFecharCalendario.TabIndex = 86
        Me.picFecharCalendario.TabStop = False
        '
        'calendario
        '
        Me.calendario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calendario.Location = New System.Drawing.Point(9, 18)
        Me.calendario.Name = "calendario"
        Me.calendario.ShowToday = False
        Me.calendario.TabIndex = 84
        Me.calendario.TitleBackColor = System.Drawing.Color.SteelBlue
        '
        'pnlPrevisao
        '
        Me.pnlPrevisao.AutoScroll = True
        Me.pnlPrevisao.BackColor = System.Drawing.Color.Silver
        Me.pnlPrevisao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPrevisao.Controls.Add(Me.pnlBtnP)
        Me.pnlPrevisao.Controls.Add(Me.pnlEditarP)
        Me.pnlPrevisao.Controls.Add(Me.Label25)
        Me.pnlPrevisao.Controls.Add(Me.dGridPagamento)
        Me.pnlPrevisao.Location = New System.Drawing.Point(10, 321)
        Me.pnlPrevisao.Name = "pnlPrevisao"
        Me.pnlPrevisao.Size = New System.Drawing.Size(452, 288)
        Me.pnlPrevisao.TabIndex = 35
        '
        'pnlBtnP
        '
        Me.pnlBtnP.Controls.Add(Me.btnSalvarP)
        Me.pnlBtnP.Controls.Add(Me.btnNovoP)
        Me.pnlBtnP.Controls.Add(Me.btnEfetivar)
        Me.pnlBtnP.Controls.Add(Me.btnExcluirP)
        Me.pnlBtnP.Location = New System.Drawing.Point(280, 161)
        Me.pnlBtnP.Name = "pnlBtnP"
        Me.pnlBtnP.Size = New System.Drawing.Size(162, 125)
        Me.pnlBtnP.TabIndex = 91
        '
        'btnSalvarP
        '
        Me.btnSalvarP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSalvarP.Enabled = False
        Me.btnSalvarP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarP.Location = New System.Drawing.Point(41, 95)
        Me.btnSalvarP.Name = "btnSalvarP"
        Me.btnSalvarP.Size = New System.Drawing.Size(75, 25)
        Me.btnSalvarP.TabIndex = 27
        Me.btnSalvarP.Text = "Salvar"
        Me.ToolTip1.SetToolTip(Me.btnSalvarP, "Salvar previsão de pagamento.")
        Me.btnSalvarP.UseVisualStyleBackColor = False
        '
        'btnNovoP
        '
        Me.btnNovoP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNovoP.Enabled = False
        Me.btnNovoP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoP.Location = New System.Drawing.Point(41, 65)
        Me.btnNovoP.Name = "btnNovoP"
        Me.btnNovoP.Size = New System.Drawing.Size(75, 25)
        Me.btnNovoP.TabIndex = 22
        Me.btnNovoP.Text = "Novo"
        Me.ToolTip1.SetToolTip(Me.btnNovoP, "Nova previsão de pagamento.")
        Me.btnNovoP.UseVisualStyleBackColor = False
        '
        'btnEfetivar
        '
        Me.btnEfetivar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnEfetivar.Enabled = False
        Me.btnEfetivar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfetivar.Location = New System.Drawing.Point(11, 5)
        Me.btnEfetivar.Name = "btnEfetivar"
        Me.btnEfetivar.Size = New System.Drawing.Size(132, 25)
        Me.btnEfetivar.TabIndex = 89
        Me.btnEfetivar.Text = "Efetivar pagamento"
        Me.ToolTip1.SetToolTip(Me.btnEfetivar, "Excluir o pagamento da 'Previsão' e o incluí-lo  no movimento.")
        Me.btnEfetivar.UseVisualStyleBackColor = False
        '
        'btnExcluirP
        '
        Me.btnExcluirP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcluirP.Enabled = False
        Me.btnExcluirP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirP.Location = New System.Drawing.Point(41, 34)
        Me.btnExcluirP.Name = "btnExcluirP"
        Me.btnExcluirP.Size = New System.Drawing.Size(75, 25)
        Me.btnExcluirP.TabIndex = 20
        Me.btnExcluirP.Text = "Excluir"
        Me.ToolTip1.SetToolTip(Me.btnExcluirP, "Excluir previsão de pagamento selecionado.")
        Me.btnExcluirP.UseVisualStyleBackColor = False
        '
        'pnlEditarP
        '
        Me.pnlEditarP.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlEditarP.Controls.Add(Me.txtHistoricoP)
        Me.pnlEditarP.Controls.Add(Me.txtDiaP)
        Me.pnlEditarP.Controls.Add(Me.Label37)
        Me.pnlEditarP.Controls.Add(Me.txtDinheiroP)
        Me.pnlEditarP.Controls.Add(Me.Label36)
        Me.pnlEditarP.Controls.Add(Me.picP)
        Me.pnlEditarP.Controls.Add(Me.Label31)
        Me.pnlEditarP.Location = New System.Drawing.Point(4, 176)
        Me.pnlEditarP.Name = "pnlEditarP"
        Me.pnlEditarP.Size = New System.Drawing.Size(267, 106)
        Me.pnlEditarP.TabIndex = 90
        '
        'txtHistoricoP
        '
        Me.txtHistoricoP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistoricoP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistoricoP.Location = New System.Drawing.Point(55, 76)
        Me.txtHistoricoP.MaxLength = 30
        Me.txtHistoricoP.Name = "txtHistoricoP"
        Me.txtHistoricoP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistoricoP.Size = New System.Drawing.Size(190, 20)
        Me.txtHistoricoP.TabIndex = 26
        Me.txtHistoricoP.Text = "histórico do pagamento"
        '
        'txtDiaP
        '
        Me.txtDiaP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiaP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiaP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaP.Location = New System.Drawing.Point(56, 17)
        Me.txtDiaP.Mask = "00/00/0000"
        Me.txtDiaP.Name = "txtDiaP"
        Me.txtDiaP.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaP.Size = New System.Drawing.Size(84, 20)
        Me.txtDiaP.TabIndex = 24
        Me.txtDiaP.ValidatingType = GetType(Date)
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(20, 80)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 13)
        Me.Label37.TabIndex = 88
        Me.Label37.Text = "Histór"
        '
        'txtDinheiroP
        '
        Me.txtDinheiroP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDinheiroP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDinheiroP.Location = New System.Drawing.Point(55, 46)
        Me.txtDinheiroP.Name = "txtDinheiroP"
        Me.txtDinheiroP.Size = New System.Drawing.Size(106, 20)
        Me.txtDinheiroP.TabIndex = 25
        Me.txtDinheiroP.Text = "0,00"
        Me.txtDinheiroP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(21, 49)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 16)
        Me.Label36.TabIndex = 87
        Me.Label36.Text = "Valor"
        '
        'picP
        '
        Me.picP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picP.Image = CType(resources.GetObject("picP.Image"), System.Drawing.Image)
        Me.picP.Location = New System.Drawing.Point(146, 18)
        Me.picP.Name = "picP"
        Me.picP.Size = New System.Drawing.Size(16, 16)
        Me.picP.TabIndex = 85
        Me.picP.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picP, "calendário")
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(20, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 16)
        Me.Label31.TabIndex = 86
        Me.Label31.Text = "Data"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(113, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(180, 17)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Previsão de Pagamento"
        '
        'dGridPagamento
        '
        Me.dGridPagamento.AllowUserToAddRows = False
        Me.dGridPagamento.AllowUserToDeleteRows = False
        Me.dGridPagamento.AllowUserToResizeColumns = False
        Me.dGridPagamento.AllowUserToResizeRows = False
        Me.dGridPagamento.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dGridPagamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dGridPagamento.Location = New System.Drawing.Point(4, 30)
        Me.dGridPagamento.Name = "dGridPagamento"
        Me.dGridPagamento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGridPagamento.Size = New System.Drawing.Size(439, 130)
        Me.dGridPagamento.TabIndex = 0
        '
        'pnlDown
        '
        Me.pnlDown.BackColor = System.Drawing.Color.LightGray
        Me.pnlDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDown.Controls.Add(Me.pnlEditarContainer)
        Me.pnlDown.Controls.Add(Me.pnlBtnV)
        Me.pnlDown.Controls.Add(Me.lblOp)
        Me.pnlDown.Controls.Add(Me.pnlRd)
        Me.pnlDown.Location = New System.Drawing.Point(479, 322)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Size = New System.Drawing.Size(455, 287)
        Me.pnlDown.TabIndex = 34
        '
        'pnlEditarContainer
        '
        Me.pnlEditarContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEditarContainer.Controls.Add(Me.pnlEditarV)
        Me.pnlEditarContainer.Location = New System.Drawing.Point(10, 89)
        Me.pnlEditarContainer.Name = "pnlEditarContainer"
        Me.pnlEditarContainer.Size = New System.Drawing.Size(329, 180)
        Me.pnlEditarContainer.TabIndex = 92
        '
        'pnlEditarV
        '
        Me.pnlEditarV.BackColor = System.Drawing.Color.LightGray
        Me.pnlEditarV.Controls.Add(Me.txtDia)
        Me.pnlEditarV.Controls.Add(Me.Label13)
        Me.pnlEditarV.Controls.Add(Me.picCal2)
        Me.pnlEditarV.Controls.Add(Me.txtHistorico)
        Me.pnlEditarV.Controls.Add(Me.txtValorUnitario)
        Me.pnlEditarV.Controls.Add(Me.Label16)
        Me.pnlEditarV.Controls.Add(Me.picJuros)
        Me.pnlEditarV.Controls.Add(Me.Label27)
        Me.pnlEditarV.Controls.Add(Me.txtDinheiro)
        Me.pnlEditarV.Controls.Add(Me.picItem)
        Me.pnlEditarV.Controls.Add(Me.Label14)
        Me.pnlEditarV.Controls.Add(Me.picTotal)
        Me.pnlEditarV.Controls.Add(Me.txtQuantidade)
        Me.pnlEditarV.Controls.Add(Me.Label26)
        Me.pnlEditarV.Location = New System.Drawing.Point(2, 3)
        Me.pnlEditarV.Name = "pnlEditarV"
        Me.pnlEditarV.Size = New System.Drawing.Size(326, 172)
        Me.pnlEditarV.TabIndex = 89
        '
        'txtDia
        '
        Me.txtDia.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDia.Location = New System.Drawing.Point(185, 11)
        Me.txtDia.Mask = "00/00/0000"
        Me.txtDia.Name = "txtDia"
        Me.txtDia.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDia.Size = New System.Drawing.Size(105, 19)
        Me.txtDia.TabIndex = 10
        Me.txtDia.ValidatingType = GetType(Date)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(141, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Data: "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'picCal2
        '
        Me.picCal2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCal2.Image = CType(resources.GetObject("picCal2.Image"), System.Drawing.Image)
        Me.picCal2.Location = New System.Drawing.Point(301, 14)
        Me.picCal2.Name = "picCal2"
        Me.picCal2.Size = New System.Drawing.Size(16, 16)
        Me.picCal2.TabIndex = 84
        Me.picCal2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picCal2, "Calendário")
        '
        'txtHistorico
        '
        Me.txtHistorico.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtHistorico.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtHistorico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistorico.FormattingEnabled = True
        Me.txtHistorico.Location = New System.Drawing.Point(11, 44)
        Me.txtHistorico.MaxLength = 45
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.Size = New System.Drawing.Size(279, 24)
        Me.txtHistorico.TabIndex = 11
        Me.txtHistorico.Tag = "é um cmbItem- txtHistorico por compatibilidade"
        '
        'txtValorUnitario
        '
        Me.txtValorUnitario.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtValorUnitario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorUnitario.Location = New System.Drawing.Point(213, 111)
        Me.txtValorUnitario.MaxLength = 30
        Me.txtValorUnitario.Name = "txtValorUnitario"
        Me.txtValorUnitario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValorUnitario.Size = New System.Drawing.Size(77, 22)
        Me.txtValorUnitario.TabIndex = 93
        Me.txtValorUnitario.Text = "0,00"
        Me.txtValorUnitario.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtValorUnitario, "Valor da unidade do item")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(19, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 13)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Histórico/Item:"
        '
        'picJuros
        '
        Me.picJuros.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picJuros.Image = CType(resources.GetObject("picJuros.Image"), System.Drawing.Image)
        Me.picJuros.Location = New System.Drawing.Point(301, 145)
        Me.picJuros.Name = "picJuros"
        Me.picJuros.Size = New System.Drawing.Size(16, 16)
        Me.picJuros.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picJuros.TabIndex = 85
        Me.picJuros.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picJuros, "Calcular juros de pagamento com atraso")
        Me.picJuros.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(139, 116)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 13)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "Valor unitário:"
        '
        'txtDinheiro
        '
        Me.txtDinheiro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDinheiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDinheiro.Location = New System.Drawing.Point(157, 142)
        Me.txtDinheiro.Name = "txtDinheiro"
        Me.txtDinheiro.Size = New System.Drawing.Size(133, 22)
        Me.txtDinheiro.TabIndex = 13
        Me.txtDinheiro.Text = "0,00"
        Me.txtDinheiro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picItem
        '
        Me.picItem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picItem.Image = CType(resources.GetObject("picItem.Image"), System.Drawing.Image)
        Me.picItem.Location = New System.Drawing.Point(301, 50)
        Me.picItem.Name = "picItem"
        Me.picItem.Size = New System.Drawing.Size(16, 16)
        Me.picItem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picItem.TabIndex = 88
        Me.picItem.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picItem, "Incluir o Item no cadastro")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(107, 147)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Total...:"
        '
        'picTotal
        '
        Me.picTotal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTotal.Image = CType(resources.GetObject("picTotal.Image"), System.Drawing.Image)
        Me.picTotal.Location = New System.Drawing.Point(301, 115)
        Me.picTotal.Name = "picTotal"
        Me.picTotal.Size = New System.Drawing.Size(16, 16)
        Me.picTotal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTotal.TabIndex = 91
        Me.picTotal.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTotal, "Calcular total do item")
        '
        'txtQuantidade
        '
        Me.txtQuantidade.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtQuantidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuantidade.Location = New System.Drawing.Point(250, 79)
        Me.txtQuantidade.MaxLength = 30
        Me.txtQuantidade.Name = "txtQuantidade"
        Me.txtQuantidade.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQuantidade.Size = New System.Drawing.Size(40, 22)
        Me.txtQuantidade.TabIndex = 12
        Me.txtQuantidade.Text = "1"
        Me.txtQuantidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(184, 85)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "Quantidade:"
        '
        'pnlBtnV
        '
        Me.pnlBtnV.Controls.Add(Me.btnExcluirM)
        Me.pnlBtnV.Controls.Add(Me.btnSalvarM)
        Me.pnlBtnV.Controls.Add(Me.btnNovoM)
        Me.pnlBtnV.Location = New System.Drawing.Point(342, 155)
        Me.pnlBtnV.Name = "pnlBtnV"
        Me.pnlBtnV.Size = New System.Drawing.Size(108, 111)
        Me.pnlBtnV.TabIndex = 91
        '
        'btnExcluirM
        '
        Me.btnExcluirM.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcluirM.Enabled = False
        Me.btnExcluirM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirM.Location = New System.Drawing.Point(20, 10)
        Me.btnExcluirM.Name = "btnExcluirM"
        Me.btnExcluirM.Size = New System.Drawing.Size(85, 23)
        Me.btnExcluirM.TabIndex = 24
        Me.btnExcluirM.Text = "Excluir"
        Me.btnExcluirM.UseVisualStyleBackColor = False
        '
        'btnSalvarM
        '
        Me.btnSalvarM.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSalvarM.Enabled = False
        Me.btnSalvarM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarM.Location = New System.Drawing.Point(20, 85)
        Me.btnSalvarM.Name = "btnSalvarM"
        Me.btnSalvarM.Size = New System.Drawing.Size(85, 23)
        Me.btnSalvarM.TabIndex = 14
        Me.btnSalvarM.Text = "Salvar"
        Me.btnSalvarM.UseVisualStyleBackColor = False
        '
        'btnNovoM
        '
        Me.btnNovoM.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNovoM.Enabled = False
        Me.btnNovoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoM.Location = New System.Drawing.Point(20, 47)
        Me.btnNovoM.Name = "btnNovoM"
        Me.btnNovoM.Size = New System.Drawing.Size(85, 23)
        Me.btnNovoM.TabIndex = 23
        Me.btnNovoM.Text = " Novo"
        Me.btnNovoM.UseVisualStyleBackColor = False
        '
        'lblOp
        '
        Me.lblOp.AutoSize = True
        Me.lblOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOp.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblOp.Location = New System.Drawing.Point(96, 7)
        Me.lblOp.Name = "lblOp"
        Me.lblOp.Size = New System.Drawing.Size(200, 17)
        Me.lblOp.TabIndex = 29
        Me.lblOp.Text = "Editar venda/pagamento..."
        Me.lblOp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRd
        '
        Me.pnlRd.BackColor = System.Drawing.Color.LightGray
        Me.pnlRd.Controls.Add(Me.GroupBox1)
        Me.pnlRd.Location = New System.Drawing.Point(11, 29)
        Me.pnlRd.Name = "pnlRd"
        Me.pnlRd.Size = New System.Drawing.Size(326, 52)
        Me.pnlRd.TabIndex = 90
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.cmbTipo)
        Me.GroupBox1.Controls.Add(Me.chkPagamento)
        Me.GroupBox1.Controls.Add(Me.chkCompra)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(3, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(302, 35)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        '
        'cmbTipo
        '
        Me.cmbTipo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbTipo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbTipo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbTipo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Items.AddRange(New Object() {"DINH", "CHEQ", "CCRE", "NPRO", "OUTR"})
        Me.cmbTipo.Location = New System.Drawing.Point(205, 9)
        Me.cmbTipo.MaxDropDownItems = 12
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(80, 21)
        Me.cmbTipo.TabIndex = 37
        '
        'chkPagamento
        '
        Me.chkPagamento.Location = New System.Drawing.Point(122, 9)
        Me.chkPagamento.Name = "chkPagamento"
        Me.chkPagamento.Size = New System.Drawing.Size(80, 18)
        Me.chkPagamento.TabIndex = 21
        Me.chkPagamento.TabStop = True
        Me.chkPagamento.Text = "Pagamento"
        '
        'chkCompra
        '
        Me.chkCompra.Checked = True
        Me.chkCompra.Location = New System.Drawing.Point(8, 9)
        Me.chkCompra.Name = "chkCompra"
        Me.chkCompra.Size = New System.Drawing.Size(72, 16)
        Me.chkCompra.TabIndex = 20
        Me.chkCompra.TabStop = True
        Me.chkCompra.Text = "Venda"
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInfo.Controls.Add(Me.lblDisponivel)
        Me.pnlInfo.Controls.Add(Me.Label22)
        Me.pnlInfo.Controls.Add(Me.lblLimite)
        Me.pnlInfo.Controls.Add(Me.Label20)
        Me.pnlInfo.Controls.Add(Me.lblJurosAno)
        Me.pnlInfo.Controls.Add(Me.lblJurosMes)
        Me.pnlInfo.Controls.Add(Me.lblJurosDia)
        Me.pnlInfo.Controls.Add(Me.Label18)
        Me.pnlInfo.Controls.Add(Me.Label17)
        Me.pnlInfo.Controls.Add(Me.Label15)
        Me.pnlInfo.Controls.Add(Me.Label11)
        Me.pnlInfo.Controls.Add(Me.Label1)
        Me.pnlInfo.Controls.Add(Me.PictureBox2)
        Me.pnlInfo.Location = New System.Drawing.Point(24, 141)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(636, 100)
        Me.pnlInfo.TabIndex = 35
        '
        'lblDisponivel
        '
        Me.lblDisponivel.BackColor = System.Drawing.Color.Silver
        Me.lblDisponivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisponivel.ForeColor = System.Drawing.Color.Black
        Me.lblDisponivel.Location = New System.Drawing.Point(447, 21)
        Me.lblDisponivel.Name = "lblDisponivel"
        Me.lblDisponivel.Size = New System.Drawing.Size(121, 20)
        Me.lblDisponivel.TabIndex = 31
        Me.lblDisponivel.Text = "0,00"
        Me.lblDisponivel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Silver
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(324, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(121, 20)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "CRÉDITO DISPONÍVEL"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLimite
        '
        Me.lblLimite.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLimite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLimite.ForeColor = System.Drawing.Color.White
        Me.lblLimite.Location = New System.Drawing.Point(447, 53)
        Me.lblLimite.Name = "lblLimite"
        Me.lblLimite.Size = New System.Drawing.Size(121, 20)
        Me.lblLimite.TabIndex = 29
        Me.lblLimite.Text = "0,00"
        Me.lblLimite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(324, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(121, 20)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "LIMITE DE CRÉDITO"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJurosAno
        '
        Me.lblJurosAno.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblJurosAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJurosAno.ForeColor = System.Drawing.Color.White
        Me.lblJurosAno.Location = New System.Drawing.Point(249, 69)
        Me.lblJurosAno.Name = "lblJurosAno"
        Me.lblJurosAno.Size = New System.Drawing.Size(65, 20)
        Me.lblJurosAno.TabIndex = 27
        Me.lblJurosAno.Text = "0,00%"
        Me.lblJurosAno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJurosMes
        '
        Me.lblJurosMes.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblJurosMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJurosMes.ForeColor = System.Drawing.Color.White
        Me.lblJurosMes.Location = New System.Drawing.Point(249, 48)
        Me.lblJurosMes.Name = "lblJurosMes"
        Me.lblJurosMes.Size = New System.Drawing.Size(65, 20)
        Me.lblJurosMes.TabIndex = 26
        Me.lblJurosMes.Text = "0,00%"
        Me.lblJurosMes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJurosDia
        '
        Me.lblJurosDia.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblJurosDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJurosDia.ForeColor = System.Drawing.Color.White
        Me.lblJurosDia.Location = New System.Drawing.Point(249, 27)
        Me.lblJurosDia.Name = "lblJurosDia"
        Me.lblJurosDia.Size = New System.Drawing.Size(65, 20)
        Me.lblJurosDia.TabIndex = 25
        Me.lblJurosDia.Text = "0,00%"
        Me.lblJurosDia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(191, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 16)
        Me.Label18.TabIndex = 24
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(191, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 20)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "ANO"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(191, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 20)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "MÊS"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(191, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 20)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "DIA"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(249, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "JUROS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-1, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(175, 92)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'cmbNome
        '
        Me.cmbNome.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbNome.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNome.ForeColor = System.Drawing.Color.Black
        Me.cmbNome.Location = New System.Drawing.Point(10, 12)
        Me.cmbNome.Name = "cmbNome"
        Me.cmbNome.Size = New System.Drawing.Size(205, 296)
        Me.cmbNome.TabIndex = 1
        '
        'pnlCadastro
        '
        Me.pnlCadastro.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCadastro.Controls.Add(Me.pnlCadastroUp)
        Me.pnlCadastro.ForeColor = System.Drawing.Color.Black
        Me.pnlCadastro.Location = New System.Drawing.Point(2250, 12)
        Me.pnlCadastro.Name = "pnlCadastro"
        Me.pnlCadastro.Size = New System.Drawing.Size(708, 322)
        Me.pnlCadastro.TabIndex = 86
        Me.pnlCadastro.Tag = "location: 225,12"
        '
        'pnlCadastroDown
        '
        Me.pnlCadastroDown.AutoScroll = True
        Me.pnlCadastroDown.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCadastroDown.Controls.Add(Me.pnlBtnC)
        Me.pnlCadastroDown.Controls.Add(Me.pnlAnotar)
        Me.pnlCadastroDown.Controls.Add(Me.pnlInfo)
        Me.pnlCadastroDown.Location = New System.Drawing.Point(1000, 330)
        Me.pnlCadastroDown.Name = "pnlCadastroDown"
        Me.pnlCadastroDown.Size = New System.Drawing.Size(923, 251)
        Me.pnlCadastroDown.TabIndex = 6
        '
        'pnlBtnC
        '
        Me.pnlBtnC.Controls.Add(Me.btnExcluirC)
        Me.pnlBtnC.Controls.Add(Me.btnZerar)
        Me.pnlBtnC.Controls.Add(Me.btnNovoC)
        Me.pnlBtnC.Controls.Add(Me.btnSalvarC)
        Me.pnlBtnC.Location = New System.Drawing.Point(682, 7)
        Me.pnlBtnC.Name = "pnlBtnC"
        Me.pnlBtnC.Size = New System.Drawing.Size(184, 213)
        Me.pnlBtnC.TabIndex = 93
        '
        'pnlAnotar
        '
        Me.pnlAnotar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAnotar.Controls.Add(Me.txtAnotar)
        Me.pnlAnotar.Controls.Add(Me.Label24)
        Me.pnlAnotar.Location = New System.Drawing.Point(23, 8)
        Me.pnlAnotar.Name = "pnlAnotar"
        Me.pnlAnotar.Size = New System.Drawing.Size(636, 114)
        Me.pnlAnotar.TabIndex = 92
        '
        'txtAnotar
        '
        Me.txtAnotar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnotar.Location = New System.Drawing.Point(8, 28)
        Me.txtAnotar.MaxLength = 300
        Me.txtAnotar.Multiline = True
        Me.txtAnotar.Name = "txtAnotar"
        Me.txtAnotar.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnotar.Size = New System.Drawing.Size(619, 73)
        Me.txtAnotar.TabIndex = 91
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(46, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(345, 16)
        Me.Label24.TabIndex = 90
        Me.Label24.Text = "Anotações sobre o cliente... Salvar junto com o cadastro."
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.pnlCalendario)
        Me.pnlMain.Controls.Add(Me.pnlCadastroDown)
        Me.pnlMain.Controls.Add(Me.pnlDown)
        Me.pnlMain.Controls.Add(Me.pnlPrevisao)
        Me.pnlMain.Controls.Add(Me.pnlConta)
        Me.pnlMain.Controls.Add(Me.pnlCadastro)
        Me.pnlMain.Controls.Add(Me.cmbNome)
        Me.pnlMain.Location = New System.Drawing.Point(10, 48)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(949, 614)
        Me.pnlMain.TabIndex = 87
        '
        'txtConfig
        '
        Me.txtConfig.Location = New System.Drawing.Point(-1000, 613)
        Me.txtConfig.Name = "txtConfig"
        Me.txtConfig.Size = New System.Drawing.Size(17, 20)
        Me.txtConfig.TabIndex = 88
        Me.txtConfig.Text = "<?xml version=""1.0"" encoding=""utf-8"" ?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   <empresa>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      <nome></nome>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      <endereco></endereco>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      <info></info>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      <servidor></" & _
            "servidor>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   </empresa>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstCadastro, Me.ToolStripSeparator1, Me.tstContaCorrente, Me.ToolStripSeparator2, Me.tstRelatorio, Me.ToolStripSeparator3, Me.tstVendas, Me.ToolStripSeparator7, Me.tstPesquisar, Me.ToolStripSeparator4, Me.tstCopiarBD, Me.ToolStripSeparator8, Me.tstCalendario, Me.ToolStripSeparator5, Me.tstCalculadora, Me.ToolStripSeparator6, Me.tstSair})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(975, 38)
        Me.ToolStrip1.TabIndex = 89
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tstCadastro
        '
        Me.tstCadastro.Image = CType(resources.GetObject("tstCadastro.Image"), System.Drawing.Image)
        Me.tstCadastro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCadastro.Name = "tstCadastro"
        Me.tstCadastro.Size = New System.Drawing.Size(58, 35)
        Me.tstCadastro.Text = "C&adastro"
        Me.tstCadastro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tstCadastro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstCadastro.ToolTipText = "Cadastro de clientes."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tstContaCorrente
        '
        Me.tstContaCorrente.Image = CType(resources.GetObject("tstContaCorrente.Image"), System.Drawing.Image)
        Me.tstContaCorrente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstContaCorrente.Name = "tstContaCorrente"
        Me.tstContaCorrente.Size = New System.Drawing.Size(89, 35)
        Me.tstContaCorrente.Text = "&ContaCorrente"
        Me.tstContaCorrente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'tstRelatorio
        '
        Me.tstRelatorio.Image = CType(resources.GetObject("tstRelatorio.Image"), System.Drawing.Image)
        Me.tstRelatorio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRelatorio.Name = "tstRelatorio"
        Me.tstRelatorio.Size = New System.Drawing.Size(63, 35)
        Me.tstRelatorio.Text = "&Relatórios"
        Me.tstRelatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstRelatorio.ToolTipText = "Relatórios de vendas, pagamentos e gerenciais."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'tstVendas
        '
        Me.tstVendas.Image = CType(resources.GetObject("tstVendas.Image"), System.Drawing.Image)
        Me.tstVendas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstVendas.Name = "tstVendas"
        Me.tstVendas.Size = New System.Drawing.Size(55, 35)
        Me.tstVendas.Text = " &Vendas "
        Me.tstVendas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstVendas.ToolTipText = "Vendas anuais/mensais."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 38)
        '
        'tstPesquisar
        '
        Me.tstPesquisar.Image = CType(resources.GetObject("tstPesquisar.Image"), System.Drawing.Image)
        Me.tstPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstPesquisar.Name = "tstPesquisar"
        Me.tstPesquisar.Size = New System.Drawing.Size(61, 35)
        Me.tstPesquisar.Text = "&Pesquisar"
        Me.tstPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstPesquisar.ToolTipText = "Pesquisar valores e históricos."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'tstCopiarBD
        '
        Me.tstCopiarBD.Image = CType(resources.GetObject("tstCopiarBD.Image"), System.Drawing.Image)
        Me.tstCopiarBD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCopiarBD.Name = "tstCopiarBD"
        Me.tstCopiarBD.Size = New System.Drawing.Size(89, 35)
        Me.tstCopiarBD.Text = "Copiar &BDados"
        Me.tstCopiarBD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstCopiarBD.ToolTipText = "Fazer backup do banco de dados."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 38)
        '
        'tstCalendario
        '
        Me.tstCalendario.Image = CType(resources.GetObject("tstCalendario.Image"), System.Drawing.Image)
        Me.tstCalendario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCalendario.Name = "tstCalendario"
        Me.tstCalendario.Size = New System.Drawing.Size(68, 35)
        Me.tstCalendario.Text = "Calen&dário"
        Me.tstCalendario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 38)
        '
        'tstCalculadora
        '
        Me.tstCalculadora.Image = CType(resources.GetObject("tstCalculadora.Image"), System.Drawing.Image)
        Me.tstCalculadora.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCalculadora.Name = "tstCalculadora"
        Me.tstCalculadora.Size = New System.Drawing.Size(74, 35)
        Me.tstCalculadora.Text = "Calc&uladora"
        Me.tstCalculadora.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 38)
        '
        'tstSair
        '
        Me.tstSair.Image = CType(resources.GetObject("tstSair.Image"), System.Drawing.Image)
        Me.tstSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSair.Name = "tstSair"
        Me.tstSair.Size = New System.Drawing.Size(42, 35)
        Me.tstSair.Text = "  &Sair  "
        Me.tstSair.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstSair.ToolTipText = "Sair do progama."
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(975, 674)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtConfig)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(750, 550)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "964;710"
        Me.Text = "AgendaME   *   controle de vendas a prazo,  pagamentos..."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlCadastroUp.ResumeLayout(False)
        Me.pnlCadastroUp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlConta.ResumeLayout(False)
        Me.pnlConta.PerformLayout()
        Me.pnlTotal.ResumeLayout(False)
        Me.pnlTotal.PerformLayout()
        Me.pnlUp.ResumeLayout(False)
        CType(Me.picConta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dGridViewMovimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalendario.ResumeLayout(False)
        CType(Me.picFecharCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPrevisao.ResumeLayout(False)
        Me.pnlPrevisao.PerformLayout()
        Me.pnlBtnP.ResumeLayout(False)
        Me.pnlEditarP.ResumeLayout(False)
        Me.pnlEditarP.PerformLayout()
        CType(Me.picP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dGridPagamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDown.ResumeLayout(False)
        Me.pnlDown.PerformLayout()
        Me.pnlEditarContainer.ResumeLayout(False)
        Me.pnlEditarV.ResumeLayout(False)
        Me.pnlEditarV.PerformLayout()
        CType(Me.picCal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picJuros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBtnV.ResumeLayout(False)
        Me.pnlRd.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlInfo.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCadastro.ResumeLayout(False)
        Me.pnlCadastroDown.ResumeLayout(False)
        Me.pnlBtnC.ResumeLayout(False)
        Me.pnlAnotar.ResumeLayout(False)
        Me.pnlAnotar.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblJurosAno As System.Windows.Forms.Label
    Friend WithEvents lblJurosMes As System.Windows.Forms.Label
    Friend WithEvents lblJurosDia As System.Windows.Forms.Label
    Friend WithEvents lblDisponivel As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblLimite As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtRG As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtLimite As System.Windows.Forms.TextBox
    Friend WithEvents picCal2 As System.Windows.Forms.PictureBox
    Friend WithEvents picJuros As System.Windows.Forms.PictureBox
    Friend WithEvents pnlCadastro As System.Windows.Forms.Panel
    Friend WithEvents pnlCadastroDown As System.Windows.Forms.Panel
    Friend WithEvents lblNovoCadastro As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtCpf As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCep As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmbUF As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtAniversario As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDia As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtJuros As System.Windows.Forms.TextBox

    Friend WithEvents pnlPrevisao As System.Windows.Forms.Panel

    Friend WithEvents dGridPagamento As System.Windows.Forms.DataGridView
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnExcluirP As System.Windows.Forms.Button
    Friend WithEvents txtHistoricoP As System.Windows.Forms.TextBox
    Friend WithEvents txtDinheiroP As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnSalvarP As System.Windows.Forms.Button
    Friend WithEvents btnNovoP As System.Windows.Forms.Button
    Friend WithEvents picP As System.Windows.Forms.PictureBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents pnlAnotar As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtAnotar As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents btnEfetivar As System.Windows.Forms.Button

    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNetMovimento As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNetCliente As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNetAcesso As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMyCliente As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopiarBanco As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRestaurarBanco As System.Windows.Forms.MenuItem
    Friend WithEvents txtHistorico As System.Windows.Forms.ComboBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtQuantidade As System.Windows.Forms.TextBox
    Friend WithEvents pnlCalendario As System.Windows.Forms.Panel
    Friend WithEvents picFecharCalendario As System.Windows.Forms.PictureBox
    Friend WithEvents calendario As System.Windows.Forms.MonthCalendar
    Friend WithEvents picItem As System.Windows.Forms.PictureBox
    Friend WithEvents mnuCadCliente As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCadItem As System.Windows.Forms.MenuItem
    Friend WithEvents pnlRd As System.Windows.Forms.Panel
    Friend WithEvents pnlEditarV As System.Windows.Forms.Panel
    Friend WithEvents picTotal As System.Windows.Forms.PictureBox
    Friend WithEvents txtValorUnitario As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtConfig As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCadEmpresa As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents rdCPF As System.Windows.Forms.RadioButton
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSerialAtual As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSenha As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlEditarP As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblTotalVenda As System.Windows.Forms.Label
    Friend WithEvents lblTotalPagamento As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tstCadastro As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstContaCorrente As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstRelatorio As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstCopiarBD As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstCalendario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstCalculadora As System.Windows.Forms.ToolStripButton

    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstVendas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlTotal As System.Windows.Forms.Panel
    Friend WithEvents pnlBtnP As System.Windows.Forms.Panel
    Friend WithEvents pnlBtnV As System.Windows.Forms.Panel
    Friend WithEvents pnlEditarContainer As System.Windows.Forms.Panel
    Friend WithEvents pnlBtnC As System.Windows.Forms.Panel
    Friend WithEvents mnuEntrarSerial As System.Windows.Forms.MenuItem

End Class
