' Checks a typed password and records the outcome in slots 0 to 2 of arrSenha. Loading resets the
' slots to 0, and a match against strSenhaMaster or LerSenha's result sets them to 1 and closes
' the form. Option Compare Text makes these comparisons case-insensitive.
Option Compare Text

Public Class frmSenhaCheck

    Private Sub frmSenhaCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each load starts from 0, so closing without a match leaves all three slots at 0.
        arrSenha.SetValue(0, 0)
        arrSenha.SetValue(0, 1)
        arrSenha.SetValue(0, 2)
        Me.txtSenha.SelectAll()
        Me.txtSenha.SelectionStart = 0
        Me.txtSenha.Focus()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Blank or whitespace-only input is refused silently and never reaches LerSenha.
        If Trim(Me.txtSenha.Text) = "" Then
            Me.txtSenha.Focus()
            Me.txtSenha.SelectAll()
            GoTo saida
        End If
        Dim sTmp As String
        sTmp = Trim(Me.txtSenha.Text)

        ' The master password is tried first, so LerSenha runs only when it fails.
        If Trim(Me.txtSenha.Text) = strSenhaMaster Then
            arrSenha.SetValue(1, 0)
            arrSenha.SetValue(1, 1)
            arrSenha.SetValue(1, 2)
            Me.Close()
        Else
            Dim sReturn As String
            sReturn = LerSenha()
            If sReturn = sTmp Then
                arrSenha.SetValue(1, 0)
                arrSenha.SetValue(1, 1)
                arrSenha.SetValue(1, 2)
                Me.Close()
            Else
                MsgBox("Senha não é válida.", vbInformation, "Corrigir senha...")
                Me.txtSenha.Focus()
                Me.txtSenha.SelectAll()
            End If
        End If
saida:
    End Sub

    Private Sub txtSenha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSenha.KeyPress
        Select Case e.KeyChar
            ' Enter (Chr(13)) moves focus to OK rather than checking the password directly.
            Case Chr(13)
                Me.btnOk.Focus()
        End Select
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancel leaves arrSenha at the zeros set in Load.
        Me.Close()
    End Sub

End Class
