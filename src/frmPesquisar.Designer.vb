<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPesquisar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPesquisar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDiaPesquisar = New System.Windows.Forms.MaskedTextBox
        Me.picC = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnPesquisarDia = New System.Windows.Forms.Button
        Me.pnlValor = New System.Windows.Forms.Panel
        Me.txtDinheiroPesquisar = New System.Windows.Forms.TextBox
        Me.btnPesquisarValor = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSairPesquisar = New System.Windows.Forms.Button
        Me.dGridPesquisar = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlCalendario = New System.Windows.Forms.Panel
        Me.picFecharCalendario = New System.Windows.Forms.PictureBox
        Me.calendario = New System.Windows.Forms.MonthCalendar
        CType(Me.picC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlValor.SuspendLayout()
        CType(Me.dGridPesquisar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCalendario.SuspendLayout()
        CType(Me.picFecharCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(9, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Por data..."
        '
        'txtDiaPesquisar
        '
        Me.txtDiaPesquisar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiaPesquisar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiaPesquisar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaPesquisar.Location = New System.Drawing.Point(82, 10)
        Me.txtDiaPesquisar.Mask = "00/00/0000"
        Me.txtDiaPesquisar.Name = "txtDiaPesquisar"
        Me.txtDiaPesquisar.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaPesquisar.Size = New System.Drawing.Size(97, 26)
        Me.txtDiaPesquisar.TabIndex = 96
        Me.txtDiaPesquisar.ValidatingType = GetType(Date)
        '
        'picC
        '
        Me.picC.Image = CType(resources.GetObject("picC.Image"), System.Drawing.Image)
        Me.picC.Location = New System.Drawing.Point(184, 16)
        Me.picC.Name = "picC"
        Me.picC.Size = New System.Drawing.Size(16, 16)
        Me.picC.TabIndex = 94
        Me.picC.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnPesquisarDia)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtDiaPesquisar)
        Me.Panel1.Controls.Add(Me.picC)
        Me.Panel1.Location = New System.Drawing.Point(26, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(423, 45)
        Me.Panel1.TabIndex = 102
        '
        'btnPesquisarDia
        '
        Me.btnPesquisarDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesquisarDia.Location = New System.Drawing.Point(273, 14)
        Me.btnPesquisarDia.Name = "btnPesquisarDia"
        Me.btnPesquisarDia.Size = New System.Drawing.Size(116, 23)
        Me.btnPesquisarDia.TabIndex = 102
        Me.btnPesquisarDia.Text = "PesquisarData"
        Me.btnPesquisarDia.UseVisualStyleBackColor = True
        '
        'pnlValor
        '
        Me.pnlValor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlValor.Controls.Add(Me.txtDinheiroPesquisar)
        Me.pnlValor.Controls.Add(Me.btnPesquisarValor)
        Me.pnlValor.Controls.Add(Me.Label1)
        Me.pnlValor.Location = New System.Drawing.Point(26, 83)
        Me.pnlValor.Name = "pnlValor"
        Me.pnlValor.Size = New System.Drawing.Size(423, 43)
        Me.pnlValor.TabIndex = 105
        '
        'txtDinheiroPesquisar
        '
        Me.txtDinheiroPesquisar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDinheiroPesquisar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDinheiroPesquisar.Location = New System.Drawing.Point(82, 11)
        Me.txtDinheiroPesquisar.Name = "txtDinheiroPesquisar"
        Me.txtDinheiroPesquisar.Size = New System.Drawing.Size(97, 22)
        Me.txtDinheiroPesquisar.TabIndex = 103
        Me.txtDinheiroPesquisar.Text = "txtDinheiroPesquisar"
        Me.txtDinheiroPesquisar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPesquisarValor
        '
        Me.btnPesquisarValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesquisarValor.Location = New System.Drawing.Point(273, 11)
        Me.btnPesquisarValor.Name = "btnPesquisarValor"
        Me.btnPesquisarValor.Size = New System.Drawing.Size(116, 23)
        Me.btnPesquisarValor.TabIndex = 102
        Me.btnPesquisarValor.Text = "PesquisarValor"
        Me.btnPesquisarValor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 17)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Por valor..."
        '
        'btnSairPesquisar
        '
        Me.btnSairPesquisar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSairPesquisar.Location = New System.Drawing.Point(519, 103)
        Me.btnSairPesquisar.Name = "btnSairPesquisar"
        Me.btnSairPesquisar.Size = New System.Drawing.Size(88, 23)
        Me.btnSairPesquisar.TabIndex = 101
        Me.btnSairPesquisar.Text = "Sair"
        Me.btnSairPesquisar.UseVisualStyleBackColor = True
        '
        'dGridPesquisar
        '
        Me.dGridPesquisar.AllowUserToAddRows = False
        Me.dGridPesquisar.AllowUserToResizeRows = False
        Me.dGridPesquisar.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dGridPesquisar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dGridPesquisar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = " "
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridPesquisar.DefaultCellStyle = DataGridViewCellStyle1
        Me.dGridPesquisar.Location = New System.Drawing.Point(26, 132)
        Me.dGridPesquisar.MultiSelect = False
        Me.dGridPesquisar.Name = "dGridPesquisar"
        Me.dGridPesquisar.RowHeadersWidth = 21
        DataGridViewCellStyle2.NullValue = " "
        Me.dGridPesquisar.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dGridPesquisar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGridPesquisar.Size = New System.Drawing.Size(581, 197)
        Me.dGridPesquisar.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(38, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(329, 17)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "Pesquisar compras/vendas e pagamentos..."
        '
        'pnlCalendario
        '
        Me.pnlCalendario.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlCalendario.Controls.Add(Me.picFecharCalendario)
        Me.pnlCalendario.Controls.Add(Me.calendario)
        Me.pnlCalendario.Location = New System.Drawing.Point(226, 87)
        Me.pnlCalendario.Name = "pnlCalendario"
        Me.pnlCalendario.Size = New System.Drawing.Size(167, 170)
        Me.pnlCalendario.TabIndex = 110
        Me.pnlCalendario.Visible = False
        '
        'picFecharCalendario
        '
        Me.picFecharCalendario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picFecharCalendario.Image = CType(resources.GetObject("picFecharCalendario.Image"), System.Drawing.Image)
        Me.picFecharCalendario.Location = New System.Drawing.Point(146, 2)
        Me.picFecharCalendario.Name = "picFecharCalendario"
        Me.picFecharCalendario.Size = New System.Drawing.Size(16, 16)
        Me.picFecharCalendario.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFecharCalendario.TabIndex = 86
        Me.picFecharCalendario.TabStop = False
        '
        'calendario
        '
        Me.calendario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calendario.Location = New System.Drawing.Point(2, 18)
        Me.calendario.Name = "calendario"
        Me.calendario.ShowToday = False
        Me.calendario.TabIndex = 84
        Me.calendario.TitleBackColor = System.Drawing.Color.SteelBlue
        '
        'frmPesquisar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(619, 344)
        Me.Controls.Add(Me.pnlCalendario)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dGridPesquisar)
        Me.Controls.Add(Me.pnlValor)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSairPesquisar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPesquisar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AgendaME  *  encontrar lançamentos por data ou valor"
        CType(Me.picC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlValor.ResumeLayout(False)
        Me.pnlValor.PerformLayout()
        CType(Me.dGridPesquisar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCalendario.ResumeLayout(False)
        CType(Me.picFecharCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDiaPesquisar As System.Windows.Forms.MaskedTextBox
    Friend WithEvents picC As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnPesquisarDia As System.Windows.Forms.Button
    Friend WithEvents pnlValor As System.Windows.Forms.Panel
    Friend WithEvents btnPesquisarValor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSairPesquisar As System.Windows.Forms.Button
    Friend WithEvents dGridPesquisar As System.Windows.Forms.DataGridView
    Friend WithEvents txtDinheiroPesquisar As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlCalendario As System.Windows.Forms.Panel
    Friend WithEvents picFecharCalendario As System.Windows.Forms.PictureBox
    Friend WithEvents calendario As System.Windows.Forms.MonthCalendar
End Class
