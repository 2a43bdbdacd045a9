<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcularJuros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalcularJuros))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnCalcular = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.picI = New System.Windows.Forms.PictureBox
        Me.picF = New System.Windows.Forms.PictureBox
        Me.txtDias = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlDia = New System.Windows.Forms.Panel
        Me.txtDiaF = New System.Windows.Forms.MaskedTextBox
        Me.txtDiaI = New System.Windows.Forms.MaskedTextBox
        Me.pnlValor = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTaxa = New System.Windows.Forms.TextBox
        Me.txtValorF = New System.Windows.Forms.TextBox
        Me.txtValorI = New System.Windows.Forms.TextBox
        Me.pnlCalendario = New System.Windows.Forms.Panel
        Me.picFecharCalendario = New System.Windows.Forms.PictureBox
        Me.calendario = New System.Windows.Forms.MonthCalendar
        CType(Me.picI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDia.SuspendLayout()
        Me.pnlValor.SuspendLayout()
        Me.pnlCalendario.SuspendLayout()
        CType(Me.picFecharCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dia inicial.."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Dia final...."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Valor principal.."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(5, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Valor com juros"
        '
        'btnCalcular
        '
        Me.btnCalcular.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCalcular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcular.Location = New System.Drawing.Point(248, 43)
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(104, 24)
        Me.btnCalcular.TabIndex = 6
        Me.btnCalcular.Text = "Calcular Valor"
        Me.btnCalcular.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(263, 211)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(104, 24)
        Me.btnOk.TabIndex = 7
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(149, 211)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 24)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(211, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Taxa de juros:"
        '
        'picI
        '
        Me.picI.Image = CType(resources.GetObject("picI.Image"), System.Drawing.Image)
        Me.picI.Location = New System.Drawing.Point(163, 14)
        Me.picI.Name = "picI"
        Me.picI.Size = New System.Drawing.Size(16, 16)
        Me.picI.TabIndex = 85
        Me.picI.TabStop = False
        '
        'picF
        '
        Me.picF.Image = CType(resources.GetObject("picF.Image"), System.Drawing.Image)
        Me.picF.Location = New System.Drawing.Point(163, 48)
        Me.picF.Name = "picF"
        Me.picF.Size = New System.Drawing.Size(16, 16)
        Me.picF.TabIndex = 87
        Me.picF.TabStop = False
        '
        'txtDias
        '
        Me.txtDias.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDias.Location = New System.Drawing.Point(300, 41)
        Me.txtDias.MaxLength = 10
        Me.txtDias.Name = "txtDias"
        Me.txtDias.ReadOnly = True
        Me.txtDias.Size = New System.Drawing.Size(31, 19)
        Me.txtDias.TabIndex = 88
        Me.txtDias.Text = "txtDias"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(214, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Dias em atraso:"
        '
        'pnlDia
        '
        Me.pnlDia.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlDia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDia.Controls.Add(Me.txtDiaF)
        Me.pnlDia.Controls.Add(Me.txtDiaI)
        Me.pnlDia.Controls.Add(Me.Label1)
        Me.pnlDia.Controls.Add(Me.Label7)
        Me.pnlDia.Controls.Add(Me.Label2)
        Me.pnlDia.Controls.Add(Me.txtDias)
        Me.pnlDia.Controls.Add(Me.picF)
        Me.pnlDia.Controls.Add(Me.picI)
        Me.pnlDia.Location = New System.Drawing.Point(12, 12)
        Me.pnlDia.Name = "pnlDia"
        Me.pnlDia.Size = New System.Drawing.Size(380, 77)
        Me.pnlDia.TabIndex = 90
        '
        'txtDiaF
        '
        Me.txtDiaF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiaF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiaF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaF.Location = New System.Drawing.Point(57, 42)
        Me.txtDiaF.Mask = "00/00/0000"
        Me.txtDiaF.Name = "txtDiaF"
        Me.txtDiaF.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaF.Size = New System.Drawing.Size(103, 26)
        Me.txtDiaF.TabIndex = 91
        Me.txtDiaF.ValidatingType = GetType(Date)
        '
        'txtDiaI
        '
        Me.txtDiaI.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiaI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiaI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaI.Location = New System.Drawing.Point(57, 8)
        Me.txtDiaI.Mask = "00/00/0000"
        Me.txtDiaI.Name = "txtDiaI"
        Me.txtDiaI.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaI.Size = New System.Drawing.Size(103, 26)
        Me.txtDiaI.TabIndex = 90
        Me.txtDiaI.ValidatingType = GetType(Date)
        '
        'pnlValor
        '
        Me.pnlValor.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlValor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlValor.Controls.Add(Me.Label5)
        Me.pnlValor.Controls.Add(Me.txtTaxa)
        Me.pnlValor.Controls.Add(Me.txtValorF)
        Me.pnlValor.Controls.Add(Me.txtValorI)
        Me.pnlValor.Controls.Add(Me.Label3)
        Me.pnlValor.Controls.Add(Me.Label4)
        Me.pnlValor.Controls.Add(Me.btnCalcular)
        Me.pnlValor.Controls.Add(Me.Label6)
        Me.pnlValor.Location = New System.Drawing.Point(12, 103)
        Me.pnlValor.Name = "pnlValor"
        Me.pnlValor.Size = New System.Drawing.Size(380, 77)
        Me.pnlValor.TabIndex = 91
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(334, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "%a.m."
        '
        'txtTaxa
        '
        Me.txtTaxa.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTaxa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaxa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxa.Location = New System.Drawing.Point(282, 10)
        Me.txtTaxa.MaxLength = 10
        Me.txtTaxa.Name = "txtTaxa"
        Me.txtTaxa.Size = New System.Drawing.Size(49, 19)
        Me.txtTaxa.TabIndex = 89
        Me.txtTaxa.Text = "txtTaxa"
        Me.txtTaxa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtValorF
        '
        Me.txtValorF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtValorF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorF.Location = New System.Drawing.Point(85, 40)
        Me.txtValorF.MaxLength = 10
        Me.txtValorF.Name = "txtValorF"
        Me.txtValorF.ReadOnly = True
        Me.txtValorF.Size = New System.Drawing.Size(105, 26)
        Me.txtValorF.TabIndex = 86
        Me.txtValorF.Text = "txtValorF"
        Me.txtValorF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtValorI
        '
        Me.txtValorI.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtValorI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValorI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorI.Location = New System.Drawing.Point(85, 9)
        Me.txtValorI.MaxLength = 10
        Me.txtValorI.Name = "txtValorI"
        Me.txtValorI.Size = New System.Drawing.Size(105, 26)
        Me.txtValorI.TabIndex = 85
        Me.txtValorI.Text = "txtValorI"
        Me.txtValorI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlCalendario
        '
        Me.pnlCalendario.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlCalendario.Controls.Add(Me.picFecharCalendario)
        Me.pnlCalendario.Controls.Add(Me.calendario)
        Me.pnlCalendario.Location = New System.Drawing.Point(7, 88)
        Me.pnlCalendario.Name = "pnlCalendario"
        Me.pnlCalendario.Size = New System.Drawing.Size(167, 170)
        Me.pnlCalendario.TabIndex = 92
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
        'frmCalcularJuros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(404, 264)
        Me.Controls.Add(Me.pnlCalendario)
        Me.Controls.Add(Me.pnlValor)
        Me.Controls.Add(Me.pnlDia)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalcularJuros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AgendaME   *   calcular pagamento com atraso..."
        CType(Me.picI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDia.ResumeLayout(False)
        Me.pnlDia.PerformLayout()
        Me.pnlValor.ResumeLayout(False)
        Me.pnlValor.PerformLayout()
        Me.pnlCalendario.ResumeLayout(False)
        CType(Me.picFecharCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnCalcular As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents picI As System.Windows.Forms.PictureBox
    Friend WithEvents picF As System.Windows.Forms.PictureBox
    Friend WithEvents txtDias As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlDia As System.Windows.Forms.Panel
    Friend WithEvents pnlValor As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTaxa As System.Windows.Forms.TextBox
    Friend WithEvents txtValorF As System.Windows.Forms.TextBox
    Friend WithEvents txtValorI As System.Windows.Forms.TextBox
    Friend WithEvents pnlCalendario As System.Windows.Forms.Panel
    Friend WithEvents picFecharCalendario As System.Windows.Forms.PictureBox
    Friend WithEvents calendario As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtDiaI As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDiaF As System.Windows.Forms.MaskedTextBox
End Class
