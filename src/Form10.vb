''' <summary>
''' Section factor screen. Combo1 holds the profile families; index 13 means a section factor
''' typed by hand in Text2 [m-1], which the heating routines of _Curvas read in place of the
''' profile's own factor.
''' </summary>
Public Class Form10

    Public Sub New()
        InitializeComponent()
        Combo1.Items.AddRange(New Object() {"HD", "HE", "HL", "HP", "IPN", "IPE", "UB", "UC", "W", "CHS", "SHS", "RHS", T.T("Other"), T.T("Section factor")})
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Text2.Enabled = (Combo1.SelectedIndex = 13)
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked Then
            Label4.Text = T.T("Temperature:")
            Label5.Text = "ºC"
        Else
            Label4.Text = T.T("Time:")
            Label5.Text = "min"
        End If
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Hide()
        InitialMenu.Show()
        InitialMenu.BringToFront()
    End Sub
End Class
