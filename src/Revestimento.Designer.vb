<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Revestimento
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
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Combo1)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.TextBox1)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.TextBox2)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.TextBox3)
        Me.Frame2.Controls.Add(Me.Label19)
        Me.Frame2.Controls.Add(Me.Label20)
        Me.Frame2.Controls.Add(Me.Label21)
        Me.Frame2.Controls.Add(Me.TextBox4)
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Size = New System.Drawing.Size(520, 186)
        Me.Frame2.TabIndex = 0
        Me.Frame2.Text = "Protection material:"
        Me.Frame2.TabStop = False
        Me.Frame2.Name = "Frame2"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(12, 22)
        Me.Combo1.Size = New System.Drawing.Size(496, 21)
        Me.Combo1.TabIndex = 1
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Name = "Combo1"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(350, 54)
        Me.Label10.Size = New System.Drawing.Size(120, 16)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Your value"
        Me.Label10.Visible = False
        Me.Label10.Name = "Label10"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 76)
        Me.Label4.Size = New System.Drawing.Size(190, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Thermal conductivity"
        Me.Label4.Name = "Label4"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(206, 76)
        Me.Label7.Size = New System.Drawing.Size(24, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "l"
        Me.Label7.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label7.Name = "Label7"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(234, 76)
        Me.Label11.Size = New System.Drawing.Size(110, 18)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "W/mK"
        Me.Label11.Name = "Label11"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(350, 73)
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Visible = False
        Me.TextBox1.Name = "TextBox1"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 102)
        Me.Label5.Size = New System.Drawing.Size(190, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Unit mass"
        Me.Label5.Name = "Label5"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(206, 102)
        Me.Label8.Size = New System.Drawing.Size(24, 18)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "r"
        Me.Label8.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label8.Name = "Label8"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(234, 102)
        Me.Label12.Size = New System.Drawing.Size(110, 18)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "kg/m³"
        Me.Label12.Name = "Label12"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(350, 99)
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2.TabIndex = 10
        Me.TextBox2.Visible = False
        Me.TextBox2.Name = "TextBox2"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 128)
        Me.Label6.Size = New System.Drawing.Size(190, 18)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Specific heat"
        Me.Label6.Name = "Label6"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(206, 128)
        Me.Label9.Size = New System.Drawing.Size(24, 18)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "c"
        Me.Label9.Name = "Label9"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(234, 128)
        Me.Label13.Size = New System.Drawing.Size(110, 18)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "J/kgK"
        Me.Label13.Name = "Label13"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(350, 125)
        Me.TextBox3.Size = New System.Drawing.Size(80, 20)
        Me.TextBox3.TabIndex = 14
        Me.TextBox3.Visible = False
        Me.TextBox3.Name = "TextBox3"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 154)
        Me.Label19.Size = New System.Drawing.Size(190, 18)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Moisture content"
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(206, 154)
        Me.Label20.Size = New System.Drawing.Size(24, 18)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "p"
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(234, 154)
        Me.Label21.Size = New System.Drawing.Size(110, 18)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "%"
        Me.Label21.Name = "Label21"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(350, 151)
        Me.TextBox4.Size = New System.Drawing.Size(80, 20)
        Me.TextBox4.TabIndex = 18
        Me.TextBox4.Visible = False
        Me.TextBox4.Name = "TextBox4"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.RadioButton1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Text1)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.RadioButton2)
        Me.Frame3.Controls.Add(Me.Label16)
        Me.Frame3.Controls.Add(Me.TextBox5)
        Me.Frame3.Controls.Add(Me.Label17)
        Me.Frame3.Location = New System.Drawing.Point(12, 206)
        Me.Frame3.Size = New System.Drawing.Size(520, 80)
        Me.Frame3.TabIndex = 19
        Me.Frame3.Text = "Protection thickness"
        Me.Frame3.TabStop = False
        Me.Frame3.Name = "Frame3"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(12, 20)
        Me.RadioButton1.Size = New System.Drawing.Size(220, 20)
        Me.RadioButton1.TabIndex = 20
        Me.RadioButton1.Text = "Given thickness"
        Me.RadioButton1.Checked = True
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Name = "RadioButton1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 22)
        Me.Label2.Size = New System.Drawing.Size(90, 18)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Thickness:"
        Me.Label2.Name = "Label2"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(330, 19)
        Me.Text1.Size = New System.Drawing.Size(70, 20)
        Me.Text1.TabIndex = 22
        Me.Text1.Name = "Text1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(406, 22)
        Me.Label3.Size = New System.Drawing.Size(40, 18)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "mm"
        Me.Label3.Name = "Label3"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(12, 48)
        Me.RadioButton2.Size = New System.Drawing.Size(220, 20)
        Me.RadioButton2.TabIndex = 24
        Me.RadioButton2.Text = "Thickness for a fire resistance time"
        Me.RadioButton2.Name = "RadioButton2"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(240, 50)
        Me.Label16.Size = New System.Drawing.Size(90, 18)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Time:"
        Me.Label16.Name = "Label16"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(330, 47)
        Me.TextBox5.Size = New System.Drawing.Size(70, 20)
        Me.TextBox5.TabIndex = 26
        Me.TextBox5.Enabled = False
        Me.TextBox5.Name = "TextBox5"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(406, 50)
        Me.Label17.Size = New System.Drawing.Size(40, 18)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "min"
        Me.Label17.Name = "Label17"
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(12, 298)
        Me.Command2.Size = New System.Drawing.Size(90, 26)
        Me.Command2.TabIndex = 28
        Me.Command2.Text = "Back"
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command2.UseVisualStyleBackColor = True
        Me.Command2.Name = "Command2"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(442, 298)
        Me.Command3.Size = New System.Drawing.Size(90, 26)
        Me.Command3.TabIndex = 29
        Me.Command3.Text = "Next"
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command3.Name = "Command3"
        '
        'Revestimento
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(544, 336)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Protection material with constant properties"
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Name = "Revestimento"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
End Class
