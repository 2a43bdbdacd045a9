Option Compare Text

Public Class frmSobre

    Private Sub frmSobre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version comes from Application.ProductVersion, so it always matches the running
        ' assembly.
        Me.lblVersao.Text = "Versão " & Application.ProductVersion
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
