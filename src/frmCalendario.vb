Option Compare Text

Public Class frmCalendario

    ''' <summary>
    ''' Ok only closes the calendar; this handler changes nothing else.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
