Partial Class frmMain
    Inherits System.Windows.Forms.Form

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

End Class
