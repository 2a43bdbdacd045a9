<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmItem))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlConfigurar = New System.Windows.Forms.Panel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabItem = New System.Windows.Forms.TabPage()
        Me.picConta = New System.Windows.Forms.PictureBox()
        Me.dGridViewItem = New System.Windows.Forms.DataGridView()
        Me.btnSalvarItem = New System.Windows.Forms.Button()
        Me.btnNovoItem = New System.Windows.Forms.Button()
        Me.btnExcluirItem = New System.Windows.Forms.Button()
        Me.pnlDown = New System.Windows.Forms.Panel()
        Me.txtValorItem = New System.Windows.Forms.TextBox()
        Me.txtNomeItem = New System.Windows.Forms.TextBox()
        Me.txtIdItem = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlConfigurar.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabItem.SuspendLayout()
        CType(Me.picConta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dGridViewItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlConfigurar
        '
        Me.pnlConfigurar.AutoScroll = True
        Me.pnlConfigurar.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.pnlConfigurar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlConfigurar.Controls.Add(Me.tabMain)
        Me.pnlConfigurar.Location = New System.Drawing.Point(9, 12)
        Me.pnlConfigurar.Name = "pnlConfigurar"
        Me.pnlConfigurar.Size = New System.Drawing.Size(723, 442)
        Me.pnlConfigurar.TabIndex = 7
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabItem)
        Me.tabMain.Location = New System.Drawing.Point(10, 11)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(706, 424)
        Me.tabMain.TabIndex = 0
        '
        'tabItem
        '
        Me.tabItem.AutoScroll = True
        Me.tabItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tabItem.Controls.Add(Me.picConta)
        Me.tabItem.Controls.Add(Me.dGridViewItem)
        Me.tabItem.Controls.Add(Me.btnSalvarItem)
        Me.tabItem.Controls.Add(Me.btnNovoItem)
        Me.tabItem.Controls.Add(Me.btnExcluirItem)
        Me.tabItem.Controls.Add(Me.pnlDown)
        Me.tabItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabItem.ForeColor = System.Drawing.Color.Black
        Me.tabItem.Location = New System.Drawing.Point(4, 22)
        Me.tabItem.Name = "tabItem"
        Me.tabItem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabItem.Size = New System.Drawing.Size(698, 398)
        Me.tabItem.TabIndex = 0
        Me.tabItem.Text = "Itens"
        Me.tabItem.UseVisualStyleBackColor = True
        '
        'picConta
        '
        Me.picConta.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picConta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picConta.Dock = System.Windows.Forms.DockStyle.Left
        Me.picConta.Image = CType(resources.GetObject("picConta.Image"), System.Drawing.Image)
        Me.picConta.Location = New System.Drawing.Point(3, 3)
        Me.picConta.Name = "picConta"
        Me.picConta.Size = New System.Drawing.Size(28, 392)
        Me.picConta.TabIndex = 35
        Me.picConta.TabStop = False
        '
        'dGridViewItem
        '
        Me.dGridViewItem.AllowUserToAddRows = False
        Me.dGridViewItem.AllowUserToDeleteRows = False
        Me.dGridViewItem.AllowUserToResizeRows = False
        Me.dGridViewItem.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dGridViewItem.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dGridViewItem.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dGridViewItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.NullValue = " "
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridViewItem.DefaultCellStyle = DataGridViewCellStyle2
        Me.dGridViewItem.Location = New System.Drawing.Point(40, 7)
        Me.dGridViewItem.MultiSelect = False
        Me.dGridViewItem.Name = "dGridViewItem"
        Me.dGridViewItem.ReadOnly = True
        Me.dGridViewItem.RowHeadersWidth = 21
        DataGridViewCellStyle3.NullValue = " "
        Me.dGridViewItem.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dGridViewItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGridViewItem.Size = New System.Drawing.Size(522, 286)
        Me.dGridViewItem.TabIndex = 36
        '
        'btnSalvarItem
        '
        Me.btnSalvarItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnSalvarItem.Enabled = False
        Me.btnSalvarItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarItem.Location = New System.Drawing.Point(593, 354)
        Me.btnSalvarItem.Name = "btnSalvarItem"
        Me.btnSalvarItem.Size = New System.Drawing.Size(85, 23)
        Me.btnSalvarItem.TabIndex = 3
        Me.btnSalvarItem.Text = "Salvar"
        Me.btnSalvarItem.UseVisualStyleBackColor = False
        '
        'btnNovoItem
        '
        Me.btnNovoItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNovoItem.Enabled = False
        Me.btnNovoItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoItem.Location = New System.Drawing.Point(593, 299)
        Me.btnNovoItem.Name = "btnNovoItem"
        Me.btnNovoItem.Size = New System.Drawing.Size(85, 23)
        Me.btnNovoItem.TabIndex = 23
        Me.btnNovoItem.Text = " Novo"
        Me.btnNovoItem.UseVisualStyleBackColor = False
        '
        'btnExcluirItem
        '
        Me.btnExcluirItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnExcluirItem.Enabled = False
        Me.btnExcluirItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirItem.Location = New System.Drawing.Point(593, 270)
        Me.btnExcluirItem.Name = "btnExcluirItem"
        Me.btnExcluirItem.Size = New System.Drawing.Size(85, 23)
        Me.btnExcluirItem.TabIndex = 24
        Me.btnExcluirItem.Text = "Excluir"
        Me.btnExcluirItem.UseVisualStyleBackColor = False
        '
        'pnlDown
        '
        Me.pnlDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDown.Controls.Add(Me.txtValorItem)
        Me.pnlDown.Controls.Add(Me.txtNomeItem)
        Me.pnlDown.Controls.Add(Me.txtIdItem)
        Me.pnlDown.Controls.Add(Me.Label16)
        Me.pnlDown.Controls.Add(Me.Label15)
        Me.pnlDown.Controls.Add(Me.Label20)
        Me.pnlDown.Location = New System.Drawing.Point(44, 299)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Size = New System.Drawing.Size(516, 91)
        Me.pnlDown.TabIndex = 34
        '
        'txtValorItem
        '
        Me.txtValorItem.AcceptsTab = True
        Me.txtValorItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtValorItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorItem.Location = New System.Drawing.Point(109, 54)
        Me.txtValorItem.MaxLength = 45
        Me.txtValorItem.Multiline = True
        Me.txtValorItem.Name = "txtValorItem"
        Me.txtValorItem.Size = New System.Drawing.Size(129, 29)
        Me.txtValorItem.TabIndex = 2
        Me.txtValorItem.Text = "0,00"
        Me.txtValorItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNomeItem
        '
        Me.txtNomeItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNomeItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeItem.Location = New System.Drawing.Point(82, 15)
        Me.txtNomeItem.MaxLength = 45
        Me.txtNomeItem.Name = "txtNomeItem"
        Me.txtNomeItem.Size = New System.Drawing.Size(424, 26)
        Me.txtNomeItem.TabIndex = 1
        Me.txtNomeItem.Text = "123456789012345678901234567890123456789012345"
        '
        'txtIdItem
        '
        Me.txtIdItem.BackColor = System.Drawing.Color.LightGray
        Me.txtIdItem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIdItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdItem.Location = New System.Drawing.Point(457, 59)
        Me.txtIdItem.MaxLength = 0
        Me.txtIdItem.Name = "txtIdItem"
        Me.txtIdItem.ReadOnly = True
        Me.txtIdItem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtIdItem.Size = New System.Drawing.Size(46, 15)
        Me.txtIdItem.TabIndex = 10
        Me.txtIdItem.TabStop = False
        Me.txtIdItem.Text = "0"
        Me.txtIdItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 16)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "Descrição:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.LightGray
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(410, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(0, 16)
        Me.Label15.TabIndex = 86
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(4, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 16)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "Valor unitário:"
        '
        'frmItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(747, 466)
        Me.Controls.Add(Me.pnlConfigurar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Itens - editar histórico de compra/venda"
        Me.pnlConfigurar.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabItem.ResumeLayout(False)
        CType(Me.picConta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dGridViewItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDown.ResumeLayout(False)
        Me.pnlDown.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlConfigurar As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabItem As System.Windows.Forms.TabPage
    Friend WithEvents picConta As System.Windows.Forms.PictureBox
    Friend WithEvents dGridViewItem As System.Windows.Forms.DataGridView
    Friend WithEvents btnSalvarItem As System.Windows.Forms.Button
    Friend WithEvents btnNovoItem As System.Windows.Forms.Button
    Friend WithEvents btnExcluirItem As System.Windows.Forms.Button
    Friend WithEvents pnlDown As System.Windows.Forms.Panel
    Friend WithEvents txtValorItem As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeItem As System.Windows.Forms.TextBox
    Friend WithEvents txtIdItem As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
