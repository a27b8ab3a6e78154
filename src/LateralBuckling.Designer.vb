<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LateralBuckling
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
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtKz = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtKw = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Abort_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bending moment diagram:"
        Me.Controls.Add(Me.Label1)
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(170, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(210, 21)
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"End moments", "Transverse load"})
        Me.Controls.Add(Me.ComboBox1)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Load case:"
        Me.Controls.Add(Me.Label2)
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(170, 42)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(210, 21)
        Me.ComboBox2.TabIndex = 3
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Items.AddRange(New Object() {"Pin ends and uniform load", "End moments and uniform load", "Pin ends and one point load", "End moments and point load", "Pin ends and two point loads"})
        Me.Controls.Add(Me.ComboBox2)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(395, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(180, 110)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.PictureBox1)
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(395, 130)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(180, 110)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.PictureBox2)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(12, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(370, 58)
        Me.Panel1.TabIndex = 6
        Me.Controls.Add(Me.Panel1)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(0, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(360, 15)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "End moments M and ψ·M:"
        Me.Panel1.Controls.Add(Me.Label34)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Ratio of end moments:"
        Me.Panel1.Controls.Add(Me.Label3)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(150, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "ψ ="
        Me.Panel1.Controls.Add(Me.Label5)
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(185, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = "1.0"
        Me.Panel1.Controls.Add(Me.TextBox1)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(255, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "(-1 ≤ ψ ≤ 1)"
        Me.Panel1.Controls.Add(Me.Label11)
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(12, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(370, 30)
        Me.Panel2.TabIndex = 7
        Me.Controls.Add(Me.Panel2)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(0, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(140, 15)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Load:"
        Me.Panel2.Controls.Add(Me.Label29)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(150, 5)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 15)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "q"
        Me.Panel2.Controls.Add(Me.Label28)
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(185, 2)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(60, 20)
        Me.TextBox5.TabIndex = 2
        Me.TextBox5.Text = ""
        Me.Panel2.Controls.Add(Me.TextBox5)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(255, 5)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 15)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = " kN/m"
        Me.Panel2.Controls.Add(Me.Label27)
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(12, 170)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(370, 58)
        Me.Panel3.TabIndex = 8
        Me.Controls.Add(Me.Panel3)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(0, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(140, 15)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Load:"
        Me.Panel3.Controls.Add(Me.Label16)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(150, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 15)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "q"
        Me.Panel3.Controls.Add(Me.Label18)
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(185, 2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(60, 20)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.Text = ""
        Me.Panel3.Controls.Add(Me.TextBox3)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(255, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 15)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "kN/m"
        Me.Panel3.Controls.Add(Me.Label6)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(0, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(140, 15)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "End moment:"
        Me.Panel3.Controls.Add(Me.Label17)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(150, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "M ="
        Me.Panel3.Controls.Add(Me.Label7)
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(185, 32)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(60, 20)
        Me.TextBox4.TabIndex = 6
        Me.TextBox4.Text = ""
        Me.Panel3.Controls.Add(Me.TextBox4)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(255, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "kN.m"
        Me.Panel3.Controls.Add(Me.Label8)
        '
        'Panel4
        '
        Me.Panel4.Location = New System.Drawing.Point(12, 233)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(370, 48)
        Me.Panel4.TabIndex = 9
        Me.Controls.Add(Me.Panel4)
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(0, 2)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(365, 20)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.Text = "M and the load, each acting alone, bend the beam in the same sense"
        Me.Panel4.Controls.Add(Me.RadioButton4)
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(0, 25)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(365, 20)
        Me.RadioButton5.TabIndex = 1
        Me.RadioButton5.Text = "M and the load, each acting alone, bend the beam in opposite senses"
        Me.Panel4.Controls.Add(Me.RadioButton5)
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(12, 286)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(370, 48)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.Text = "Point of load:"
        Me.Controls.Add(Me.GroupBox2)
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(10, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(105, 20)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Upper flange"
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(125, 20)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(105, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Shear centre"
        Me.RadioButton2.Checked = True
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        '
        'RadioButton3
        '
        Me.RadioButton3.Location = New System.Drawing.Point(240, 20)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(105, 20)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "Lower flange"
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 345)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Effective length factors:"
        Me.Controls.Add(Me.Label4)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(170, 345)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 15)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "kz ="
        Me.Controls.Add(Me.Label9)
        '
        'txtKz
        '
        Me.txtKz.Location = New System.Drawing.Point(205, 342)
        Me.txtKz.Name = "txtKz"
        Me.txtKz.Size = New System.Drawing.Size(50, 20)
        Me.txtKz.TabIndex = 13
        Me.txtKz.Text = "1.0"
        Me.Controls.Add(Me.txtKz)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(270, 345)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 15)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "kw ="
        Me.Controls.Add(Me.Label10)
        '
        'txtKw
        '
        Me.txtKw.Location = New System.Drawing.Point(305, 342)
        Me.txtKw.Name = "txtKw"
        Me.txtKw.Size = New System.Drawing.Size(50, 20)
        Me.txtKw.TabIndex = 15
        Me.txtKw.Text = "1.0"
        Me.Controls.Add(Me.txtKw)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 375)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(370, 15)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = ""
        Me.Controls.Add(Me.Label12)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(395, 250)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(180, 85)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = ""
        Me.Controls.Add(Me.Label13)
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(315, 405)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 25)
        Me.OK_Button.TabIndex = 18
        Me.OK_Button.Text = "OK"
        Me.Controls.Add(Me.OK_Button)
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(405, 405)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 25)
        Me.Cancel_Button.TabIndex = 19
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Controls.Add(Me.Cancel_Button)
        '
        'Abort_Button
        '
        Me.Abort_Button.Location = New System.Drawing.Point(495, 405)
        Me.Abort_Button.Name = "Abort_Button"
        Me.Abort_Button.Size = New System.Drawing.Size(80, 25)
        Me.Abort_Button.TabIndex = 20
        Me.Abort_Button.Text = "Main menu"
        Me.Controls.Add(Me.Abort_Button)
        '
        'LateralBuckling
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 442)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "LateralBuckling"
        Me.Text = "Lateral-torsional buckling"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtKz As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtKw As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Abort_Button As System.Windows.Forms.Button
End Class
