''' <summary>
''' Warning shown when a localised fire value is outside the range of EN 1991-1-2, Annex C. The
''' caller sets Text; OK goes on, Cancel stops.
''' </summary>
Public Class dlgArea

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgArea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = T.T("The area of the fire gives a diameter over 10 m (area over 78.5 m²), the limit of validity of the localised fire model (EN 1991-1-2, Annex C). Do you wish to continue?")
        OK_Button.Text = T.T("OK")
        Cancel_Button.Text = T.T("Cancel")
    End Sub

End Class
