''' <summary>
''' Notice shown when the flux summed over the fires reaching the ceiling passes 100 kW/m², the
''' cap of EN 1991-1-2, Annex C. The caller sets Text; the calculation goes on with the cap.
''' </summary>
Public Class dlgHTot

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgHTot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = T.T("The heat flux received at the ceiling exceeds 100 kW/m². It is limited to 100 kW/m² (EN 1991-1-2, Annex C).")
        OK_Button.Text = T.T("OK")
        Cancel_Button.Text = T.T("Cancel")
    End Sub

End Class
