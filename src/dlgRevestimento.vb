''' <summary>
''' Records the user's choice in the shared revInterpol flag: OK sets it True and Cancel sets it
''' False, and each closes the dialog with the matching DialogResult.
''' </summary>
Public Class dlgRevestimento
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        revInterpol = True
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        revInterpol = False
        Me.Close()
    End Sub

    Private Sub dlgRevestimento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
