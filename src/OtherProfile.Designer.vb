<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OtherProfile
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CcLabel8 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Profile name:"
        Me.Controls.Add(Me.Label1)
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(120, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(200, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        Me.Controls.Add(Me.txtName)
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 185)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.Text = "Section type"
        Me.Controls.Add(Me.GroupBox1)
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "I section"
        Me.RadioButton1.Checked = True
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(10, 45)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.Text = "Asymmetric I section"
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(10, 70)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "RHS / SHS"
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(10, 95)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.Text = "CHS"
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(10, 120)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton4.TabIndex = 4
        Me.RadioButton4.Text = "Solid rectangle"
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(10, 145)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton5.TabIndex = 5
        Me.RadioButton5.Text = "Solid circle"
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(12, 240)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.Text = "Fabrication"
        Me.Controls.Add(Me.GroupBox3)
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.Text = "Hot-finished / rolled"
        Me.RadioButton7.Checked = True
        Me.GroupBox3.Controls.Add(Me.RadioButton7)
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(10, 45)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.Text = "Cold-formed"
        Me.GroupBox3.Controls.Add(Me.RadioButton8)
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(10, 70)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton9.TabIndex = 2
        Me.RadioButton9.Text = "Welded"
        Me.GroupBox3.Controls.Add(Me.RadioButton9)
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(225, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(230, 295)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.Text = "Dimensions (mm)"
        Me.Controls.Add(Me.GroupBox2)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "h (mm):"
        Me.GroupBox2.Controls.Add(Me.Label2)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(140, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "b (mm):"
        Me.GroupBox2.Controls.Add(Me.Label3)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(140, 52)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "tw (mm):"
        Me.GroupBox2.Controls.Add(Me.Label4)
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(140, 82)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(80, 20)
        Me.TextBox3.TabIndex = 5
        Me.TextBox3.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        '
        'CcLabel8
        '
        Me.CcLabel8.Location = New System.Drawing.Point(10, 112)
        Me.CcLabel8.Name = "CcLabel8"
        Me.CcLabel8.Size = New System.Drawing.Size(120, 18)
        Me.CcLabel8.TabIndex = 6
        Me.CcLabel8.Text = "t<sub>f</sub> (mm):"
        Me.GroupBox2.Controls.Add(Me.CcLabel8)
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(140, 112)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(80, 20)
        Me.TextBox4.TabIndex = 7
        Me.TextBox4.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "r (mm):"
        Me.GroupBox2.Controls.Add(Me.Label5)
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(140, 142)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(80, 20)
        Me.TextBox5.TabIndex = 9
        Me.TextBox5.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "ri (mm):"
        Me.GroupBox2.Controls.Add(Me.Label6)
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(140, 172)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 20)
        Me.TextBox6.TabIndex = 11
        Me.TextBox6.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "b2 (mm):"
        Me.GroupBox2.Controls.Add(Me.Label7)
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(140, 202)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(80, 20)
        Me.TextBox7.TabIndex = 13
        Me.TextBox7.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox7)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "t2 (mm):"
        Me.GroupBox2.Controls.Add(Me.Label8)
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(140, 232)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(80, 20)
        Me.TextBox8.TabIndex = 15
        Me.TextBox8.Text = ""
        Me.GroupBox2.Controls.Add(Me.TextBox8)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(285, 350)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 25)
        Me.OK_Button.TabIndex = 5
        Me.OK_Button.Text = "OK"
        Me.Controls.Add(Me.OK_Button)
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(375, 350)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 25)
        Me.Cancel_Button.TabIndex = 6
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Controls.Add(Me.Cancel_Button)
        '
        'OtherProfile
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 388)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "OtherProfile"
        Me.Text = "User-defined profile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CcLabel8 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
