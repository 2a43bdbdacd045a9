<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuario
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsuario))
        Me.dGridMovNet = New System.Windows.Forms.DataGridView
        Me.cmbUsuario = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnUpload = New System.Windows.Forms.Button
        Me.btnListar = New System.Windows.Forms.Button
        Me.pnlSite = New System.Windows.Forms.Panel
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblML = New System.Windows.Forms.Label
        Me.dGridMovLocal = New System.Windows.Forms.DataGridView
        Me.lblPL = New System.Windows.Forms.Label
        Me.dGridPagLocal = New System.Windows.Forms.DataGridView
        Me.lblPI = New System.Windows.Forms.Label
        Me.dGridPagNet = New System.Windows.Forms.DataGridView
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.txtSaldo = New System.Windows.Forms.TextBox
        Me.txtSaldoNet = New System.Windows.Forms.TextBox
        CType(Me.dGridMovNet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSite.SuspendLayout()
        CType(Me.dGridMovLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dGridPagLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dGridPagNet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'dGridMovNet
        '
        Me.dGridMovNet.AllowUserToAddRows = False
        Me.dGridMovNet.AllowUserToResizeRows = False
        Me.dGridMovNet.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.dGridMovNet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.NullValue = " "
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridMovNet.DefaultCellStyle = DataGridViewCellStyle9
        Me.dGridMovNet.GridColor = System.Drawing.Color.Silver
        Me.dGridMovNet.Location = New System.Drawing.Point(7, 17)
        Me.dGridMovNet.MultiSelect = False
        Me.dGridMovNet.Name = "dGridMovNet"
        Me.dGridMovNet.RowHeadersWidth = 21
        DataGridViewCellStyle10.NullValue = " "
        Me.dGridMovNet.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dGridMovNet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGridMovNet.Size = New System.Drawing.Size(214, 96)
        Me.dGridMovNet.TabIndex = 33
        '
        'cmbUsuario
        '
        Me.cmbUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUsuario.ForeColor = System.Drawing.Color.Maroon
        Me.cmbUsuario.Location = New System.Drawing.Point(390, 17)
        Me.cmbUsuario.Name = "cmbUsuario"
        Me.cmbUsuario.Size = New System.Drawing.Size(230, 24)
        Me.cmbUsuario.TabIndex = 32
        Me.cmbUsuario.Text = "Selecione o cliente..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(25, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Internet: Movimento - Saldo: "
        '
        'btnUpload
        '
        Me.btnUpload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpload.Location = New System.Drawing.Point(492, 59)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(128, 26)
        Me.btnUpload.TabIndex = 36
        Me.btnUpload.Text = "Upload CCorrente"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'btnListar
        '
        Me.btnListar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListar.Location = New System.Drawing.Point(492, 98)
        Me.btnListar.Name = "btnListar"
        Me.btnListar.Size = New System.Drawing.Size(128, 26)
        Me.btnListar.TabIndex = 37
        Me.btnListar.Text = "Listar CC Internet"
        Me.btnListar.UseVisualStyleBackColor = True
        '
        'pnlSite
        '
        Me.pnlSite.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSite.Controls.Add(Me.txtSite)
        Me.pnlSite.Controls.Add(Me.Label2)
        Me.pnlSite.Location = New System.Drawing.Point(12, 59)
        Me.pnlSite.Name = "pnlSite"
        Me.pnlSite.Size = New System.Drawing.Size(463, 65)
        Me.pnlSite.TabIndex = 39
        '
        'txtSite
        '
        Me.txtSite.BackColor = System.Drawing.Color.White
        Me.txtSite.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSite.ForeColor = System.Drawing.Color.Maroon
        Me.txtSite.Location = New System.Drawing.Point(9, 29)
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(447, 22)
        Me.txtSite.TabIndex = 0
        Me.txtSite.Text = "http://www.exemplo.example/fiado/minhaconta.php?xxxyyy"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Site de acesso aos clientes para consulta da ccorrente na Internet."
        '
        'lblML
        '
        Me.lblML.AutoSize = True
        Me.lblML.ForeColor = System.Drawing.Color.DarkRed
        Me.lblML.Location = New System.Drawing.Point(240, 1)
        Me.lblML.Name = "lblML"
        Me.lblML.Size = New System.Drawing.Size(139, 13)
        Me.lblML.TabIndex = 41
        Me.lblML.Text = "Local: Movimento - Saldo...:"
        '
        'dGridMovLocal
        '
        Me.dGridMovLocal.AllowUserToAddRows = False
        Me.dGridMovLocal.AllowUserToResizeRows = False
        Me.dGridMovLocal.BackgroundColor = System.Drawing.Color.Snow
        Me.dGridMovLocal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.NullValue = " "
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridMovLocal.DefaultCellStyle = DataGridViewCellStyle11
        Me.dGridMovLocal.GridColor = System.Drawing.Color.DarkGray
        Me.dGridMovLocal.Location = New System.Drawing.Point(227, 17)
        Me.dGridMovLocal.MultiSelect = False
        Me.dGridMovLocal.Name = "dGridMovLocal"
        Me.dGridMovLocal.ReadOnly = True
        Me.dGridMovLocal.RowHeadersWidth = 21
        DataGridViewCellStyle12.NullValue = " "
        Me.dGridMovLocal.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dGridMovLocal.Size = New System.Drawing.Size(211, 96)
        Me.dGridMovLocal.TabIndex = 40
        '
        'lblPL
        '
        Me.lblPL.AutoSize = True
        Me.lblPL.ForeColor = System.Drawing.Color.DarkRed
        Me.lblPL.Location = New System.Drawing.Point(240, 122)
        Me.lblPL.Name = "lblPL"
        Me.lblPL.Size = New System.Drawing.Size(151, 13)
        Me.lblPL.TabIndex = 45
        Me.lblPL.Text = "Local: Previsão de pagamento"
        '
        'dGridPagLocal
        '
        Me.dGridPagLocal.AllowUserToAddRows = False
        Me.dGridPagLocal.AllowUserToResizeRows = False
        Me.dGridPagLocal.BackgroundColor = System.Drawing.Color.Snow
        Me.dGridPagLocal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.NullValue = " "
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridPagLocal.DefaultCellStyle = DataGridViewCellStyle13
        Me.dGridPagLocal.GridColor = System.Drawing.Color.Silver
        Me.dGridPagLocal.Location = New System.Drawing.Point(227, 138)
        Me.dGridPagLocal.MultiSelect = False
        Me.dGridPagLocal.Name = "dGridPagLocal"
        Me.dGridPagLocal.ReadOnly = True
        Me.dGridPagLocal.RowHeadersWidth = 21
        DataGridViewCellStyle14.NullValue = " "
        Me.dGridPagLocal.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dGridPagLocal.Size = New System.Drawing.Size(211, 38)
        Me.dGridPagLocal.TabIndex = 44
        '
        'lblPI
        '
        Me.lblPI.AutoSize = True
        Me.lblPI.ForeColor = System.Drawing.Color.Navy
        Me.lblPI.Location = New System.Drawing.Point(21, 122)
        Me.lblPI.Name = "lblPI"
        Me.lblPI.Size = New System.Drawing.Size(161, 13)
        Me.lblPI.TabIndex = 43
        Me.lblPI.Text = "Internet: Previsão de pagamento"
        '
        'dGridPagNet
        '
        Me.dGridPagNet.AllowUserToAddRows = False
        Me.dGridPagNet.AllowUserToResizeRows = False
        Me.dGridPagNet.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.dGridPagNet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.NullValue = " "
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridPagNet.DefaultCellStyle = DataGridViewCellStyle15
        Me.dGridPagNet.GridColor = System.Drawing.Color.Silver
        Me.dGridPagNet.Location = New System.Drawing.Point(7, 138)
        Me.dGridPagNet.MultiSelect = False
        Me.dGridPagNet.Name = "dGridPagNet"
        Me.dGridPagNet.RowHeadersWidth = 21
        DataGridViewCellStyle16.NullValue = " "
        Me.dGridPagNet.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dGridPagNet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGridPagNet.Size = New System.Drawing.Size(214, 38)
        Me.dGridPagNet.TabIndex = 42
        '
        'pnlGrid
        '
        Me.pnlGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGrid.Controls.Add(Me.txtSaldo)
        Me.pnlGrid.Controls.Add(Me.txtSaldoNet)
        Me.pnlGrid.Controls.Add(Me.dGridMovLocal)
        Me.pnlGrid.Controls.Add(Me.lblPL)
        Me.pnlGrid.Controls.Add(Me.dGridMovNet)
        Me.pnlGrid.Controls.Add(Me.dGridPagLocal)
        Me.pnlGrid.Controls.Add(Me.lblML)
        Me.pnlGrid.Controls.Add(Me.lblPI)
        Me.pnlGrid.Controls.Add(Me.Label1)
        Me.pnlGrid.Controls.Add(Me.dGridPagNet)
        Me.pnlGrid.Location = New System.Drawing.Point(12, 148)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(448, 194)
        Me.pnlGrid.TabIndex = 46
        '
        'txtSaldo
        '
        Me.txtSaldo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldo.Location = New System.Drawing.Point(384, 3)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.Size = New System.Drawing.Size(70, 13)
        Me.txtSaldo.TabIndex = 47
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSaldoNet
        '
        Me.txtSaldoNet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSaldoNet.Location = New System.Drawing.Point(174, 2)
        Me.txtSaldoNet.Name = "txtSaldoNet"
        Me.txtSaldoNet.Size = New System.Drawing.Size(70, 13)
        Me.txtSaldoNet.TabIndex = 46
        Me.txtSaldoNet.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmUsuario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(626, 471)
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.pnlSite)
        Me.Controls.Add(Me.btnListar)
        Me.Controls.Add(Me.btnUpload)
        Me.Controls.Add(Me.cmbUsuario)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmUsuario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gerenciar Usuários da Internet..."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dGridMovNet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSite.ResumeLayout(False)
        Me.pnlSite.PerformLayout()
        CType(Me.dGridMovLocal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dGridPagLocal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dGridPagNet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        Me.pnlGrid.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dGridMovNet As System.Windows.Forms.DataGridView
    Friend WithEvents cmbUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnListar As System.Windows.Forms.Button
    Friend WithEvents pnlSite As System.Windows.Forms.Panel
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblML As System.Windows.Forms.Label
    Friend WithEvents dGridMovLocal As System.Windows.Forms.DataGridView
    Friend WithEvents lblPL As System.Windows.Forms.Label
    Friend WithEvents dGridPagLocal As System.Windows.Forms.DataGridView
    Friend WithEvents lblPI As System.Windows.Forms.Label
    Friend WithEvents dGridPagNet As System.Windows.Forms.DataGridView
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents txtSaldo As System.Windows.Forms.TextBox
    Friend WithEvents txtSaldoNet As System.Windows.Forms.TextBox
End Class
