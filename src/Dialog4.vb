''' <summary>
''' Yes/No question. The caller sets the caption (Text) and the question (Label1.Text) and reads
''' DialogResult.Yes or DialogResult.No from ShowDialog.
''' </summary>
Public Class Dialog4
    Private Sub Yes_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Yes_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub No_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles No_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
