''' <summary>
''' The program's name and version. PictureBox1 holds the art, a blank placeholder here.
''' </summary>
Public Class About
    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = T.T("Version: ") & Application.ProductVersion
    End Sub
End Class
