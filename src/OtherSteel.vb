''' <summary>
''' A steel the user defines: on OK its yield strength and modulus of elasticity go on the global profile, which
''' calcfy then leaves as they are for the "Other..." grade.
''' </summary>
Public Class OtherSteel

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not IsNumeric(txtFy.Text) OrElse Val(txtFy.Text) <= 0 Then
            MsgBox(T.T("Please enter the yield strength!"), MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If
        If Not IsNumeric(txtE.Text) OrElse Val(txtE.Text) <= 0 Then
            MsgBox(T.T("Please enter the modulus of elasticity!"), MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If
        profile.fy20 = Val(txtFy.Text)
        profile.E = Val(txtE.Text) * profile.GPa_units
        profile.selected_steel = "Other..."
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
