Namespace ccLabelUserControl
Partial Class ccLabel
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.Container = Nothing

    Protected Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        ' 
        'ccLabel
        ' 
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Name = "ccLabel"
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
