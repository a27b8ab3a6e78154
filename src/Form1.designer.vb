<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CcLabel1 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.SuspendLayout()
        '
        'CcLabel1
        '
        Me.CcLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CcLabel1.AutoSize = True
        Me.CcLabel1.Dimensions.Location = New System.Drawing.Point(106, 115)
        Me.CcLabel1.Dimensions.MySize = New System.Drawing.Size(110, 15)
        Me.CcLabel1.Location = New System.Drawing.Point(106, 115)
        Me.CcLabel1.MinimumSize = New System.Drawing.Size(107, 15)
        Me.CcLabel1.Name = "CcLabel1"
        Me.CcLabel1.Size = New System.Drawing.Size(110, 15)
        Me.CcLabel1.TabIndex = 0
        Me.CcLabel1.Text = "<center>Muito mais Texto mais</center>"
        Me.CcLabel1.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.CcLabel1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CcLabel1 As Fidesc4.ccLabelUserControl.ccLabel
End Class
