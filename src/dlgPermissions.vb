''' <summary>
''' Shows an error icon with OK and a second button. OK closes with DialogResult.OK, while the
''' second button leaves the dialog open and launches explorer.exe on a help page whose query string
''' carries Environment.OSVersion.
''' </summary>
Public Class dlgPermissions
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Dim url$ = "http://help.example/help/iopermissions.asp?os=" & Environment.OSVersion.ToString
        Shell("explorer.exe """ & url & """")
    End Sub

    Private Sub dlgPermissions_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        With PictureBox1
            .BackColor = Color.Transparent
            .SizeMode = PictureBoxSizeMode.AutoSize
            .Image = SystemIcons.Error.ToBitmap
        End With
    End Sub
End Class
