Option Compare Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The report and sales toolbar buttons share this handler, and the sales button also
    ''' preselects a report.
    ''' </summary>
    Private Sub tstRelatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstRelatorio.Click, tstVendas.Click
        ' The selected client (intCodCliente is 0 on a new register) is the one of reports 1 and 7.
        reportClienteCod = intCodCliente
        reportClienteNome = txtNome.Text
        ' The address and city are joined with " - ", so "Rua A" and "Recife" give "Rua A -
        ' Recife".
        reportClienteEndereco = txtEndereco.Text & " - " & txtCidade.Text
        reportClienteCpf = txtCpf.Text
        Dim frmEscolher As New frmEscolherRelatorio
        If sender Is tstVendas Then
            ' IndexOf finds where report code 9 sits in relatorios, so the list selection follows
            ' that array's order.
            frmEscolher.lstRelatorio.SelectedIndex = Array.IndexOf(frmEscolher.relatorios, CByte(9))
        End If
        ' AbrirRelatorio runs only on OK.
        If frmEscolher.ShowDialog() = DialogResult.OK Then frmEscolher.AbrirRelatorio()
    End Sub

End Class
