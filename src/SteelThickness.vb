''' <summary>
''' Dialog that can override the profile's fy20 from the second radio button's label and returns OK
''' or Cancel to its caller.
''' </summary>
Public Class SteelThickness

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If Me.RadioButton2.Checked = True Then

            ' Val reads the text before the first space, so a label like "275 MPa" sets 275; the
            ' label must contain a space.
            profile.fy20 = Val(RadioButton2.Text.Remove(RadioButton2.Text.IndexOf(" ")))

        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SteelThickness_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
