Option Compare Text

Public Class frmSerialAtual

    Private Sub frmSerialAtual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form only reads the serial and installation numbers kept in shared variables.
        Me.lblSerial.Text = strNumeroSerial
        Me.lblInstalacao.Text = strNumeroInstalacaoFuthor
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
