<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fl_Incêndio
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.butNext = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(100, 24)
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Text = "File"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Text = "Restart calculation"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Text = "About"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 38)
        Me.Label10.Text = "Occupancy"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 0
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(230, 35)
        Me.ComboBox1.Size = New System.Drawing.Size(176, 21)
        Me.ComboBox1.Items.AddRange(New Object() {"Dwelling", "Hospital (room)", "Hotel (room)", "Library", "Office", "Classroom of a school", "Shopping centre", "Theatre (cinema)", "Transport (public space)", "User-defined"})
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 64)
        Me.Label31.Text = "Fire growth rate, tα"
        Me.Label31.AutoSize = True
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 2
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(230, 61)
        Me.ComboBox2.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox2.Items.AddRange(New Object() {"600", "300", "150", "75"})
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(306, 64)
        Me.Label33.Text = "s"
        Me.Label33.AutoSize = True
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 4
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(12, 90)
        Me.Label35.Text = "Rate of heat release density, RHRf"
        Me.Label35.AutoSize = True
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 5
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(230, 87)
        Me.TextBox16.Size = New System.Drawing.Size(70, 20)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.TabIndex = 6
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(306, 90)
        Me.Label36.Text = "kW/m²"
        Me.Label36.AutoSize = True
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.TextBox11)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.TextBox12)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.TextBox14)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.TextBox15)
        Me.Panel1.Controls.Add(Me.Label72)
        Me.Panel1.Controls.Add(Me.Label77)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.TextBox13)
        Me.Panel1.Controls.Add(Me.Label82)
        Me.Panel1.Location = New System.Drawing.Point(6, 112)
        Me.Panel1.Size = New System.Drawing.Size(404, 190)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 8
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 4)
        Me.RadioButton4.Text = "Fire load density from the occupancy:"
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.TabIndex = 9
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(24, 30)
        Me.Label32.Text = "Characteristic fire load density, qf,k"
        Me.Label32.AutoSize = True
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 10
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(224, 27)
        Me.TextBox11.Size = New System.Drawing.Size(70, 20)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.TabIndex = 11
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(300, 30)
        Me.Label37.Text = "MJ/m²"
        Me.Label37.AutoSize = True
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 12
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(24, 56)
        Me.Label38.Text = "Combustion factor, m"
        Me.Label38.AutoSize = True
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 13
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(224, 53)
        Me.TextBox12.Size = New System.Drawing.Size(70, 20)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.TabIndex = 14
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(24, 82)
        Me.Label39.Text = "Risk factor (floor area), δq1"
        Me.Label39.AutoSize = True
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 15
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(224, 79)
        Me.TextBox14.Size = New System.Drawing.Size(70, 20)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.TabIndex = 16
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(24, 108)
        Me.Label40.Text = "Risk factor (occupancy), δq2"
        Me.Label40.AutoSize = True
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 17
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(224, 105)
        Me.TextBox15.Size = New System.Drawing.Size(70, 20)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.TabIndex = 18
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(24, 134)
        Me.Label72.Text = "Design fire load density,"
        Me.Label72.AutoSize = True
        Me.Label72.Name = "Label72"
        Me.Label72.TabIndex = 19
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(224, 134)
        Me.Label77.Text = "0 MJ/m²"
        Me.Label77.AutoSize = True
        Me.Label77.Name = "Label77"
        Me.Label77.TabIndex = 20
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 162)
        Me.RadioButton3.Text = "Design fire load density given:"
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabIndex = 21
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(224, 161)
        Me.TextBox13.Size = New System.Drawing.Size(70, 20)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.TabIndex = 22
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(300, 164)
        Me.Label82.Text = "MJ/m²"
        Me.Label82.AutoSize = True
        Me.Label82.Name = "Label82"
        Me.Label82.TabIndex = 23
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(12, 318)
        Me.Label107.Text = "Fire source to ceiling distance,"
        Me.Label107.AutoSize = True
        Me.Label107.Name = "Label107"
        Me.Label107.TabIndex = 24
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(196, 318)
        Me.Label98.Text = "H ="
        Me.Label98.AutoSize = True
        Me.Label98.Name = "Label98"
        Me.Label98.TabIndex = 25
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(230, 315)
        Me.TextBox19.Size = New System.Drawing.Size(70, 20)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.TabIndex = 26
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(306, 318)
        Me.Label103.Text = "m"
        Me.Label103.AutoSize = True
        Me.Label103.Name = "Label103"
        Me.Label103.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioButton5)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.TextBox17)
        Me.Panel2.Controls.Add(Me.Label97)
        Me.Panel2.Controls.Add(Me.RadioButton6)
        Me.Panel2.Controls.Add(Me.Label88)
        Me.Panel2.Controls.Add(Me.Label89)
        Me.Panel2.Controls.Add(Me.TextBox21)
        Me.Panel2.Controls.Add(Me.Label90)
        Me.Panel2.Location = New System.Drawing.Point(6, 340)
        Me.Panel2.Size = New System.Drawing.Size(404, 54)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 28
        '
        'RadioButton5
        '
        Me.RadioButton5.Location = New System.Drawing.Point(6, 5)
        Me.RadioButton5.Size = New System.Drawing.Size(15, 14)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabIndex = 29
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(24, 5)
        Me.Label45.Text = "Maximum area of the fire,"
        Me.Label45.AutoSize = True
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 30
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(188, 5)
        Me.Label46.Text = "Afi ="
        Me.Label46.AutoSize = True
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 31
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(224, 2)
        Me.TextBox17.Size = New System.Drawing.Size(70, 20)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.TabIndex = 32
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(300, 5)
        Me.Label97.Text = "m²"
        Me.Label97.AutoSize = True
        Me.Label97.Name = "Label97"
        Me.Label97.TabIndex = 33
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(6, 31)
        Me.RadioButton6.Size = New System.Drawing.Size(15, 14)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.TabIndex = 34
        '
        'Label88
        '
        Me.Label88.Location = New System.Drawing.Point(24, 31)
        Me.Label88.Text = "Diameter of the fire,"
        Me.Label88.AutoSize = True
        Me.Label88.Name = "Label88"
        Me.Label88.TabIndex = 35
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(194, 31)
        Me.Label89.Text = "D ="
        Me.Label89.AutoSize = True
        Me.Label89.Name = "Label89"
        Me.Label89.TabIndex = 36
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(224, 28)
        Me.TextBox21.Size = New System.Drawing.Size(70, 20)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.TabIndex = 37
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(300, 31)
        Me.Label90.Text = "m"
        Me.Label90.AutoSize = True
        Me.Label90.Name = "Label90"
        Me.Label90.TabIndex = 38
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RadioButton8)
        Me.Panel3.Controls.Add(Me.RadioButton7)
        Me.Panel3.Controls.Add(Me.Label108)
        Me.Panel3.Controls.Add(Me.Label85)
        Me.Panel3.Controls.Add(Me.TextBox20)
        Me.Panel3.Controls.Add(Me.Label84)
        Me.Panel3.Controls.Add(Me.Label101)
        Me.Panel3.Controls.Add(Me.Label86)
        Me.Panel3.Controls.Add(Me.TextBox18)
        Me.Panel3.Controls.Add(Me.Label87)
        Me.Panel3.Location = New System.Drawing.Point(6, 398)
        Me.Panel3.Size = New System.Drawing.Size(404, 106)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 39
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(6, 4)
        Me.RadioButton8.Text = "Fire not controlled by ventilation"
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.TabIndex = 40
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(6, 28)
        Me.RadioButton7.Text = "Compartment with openings (ventilation control):"
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.TabIndex = 41
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(24, 55)
        Me.Label108.Text = "Average height of openings,"
        Me.Label108.AutoSize = True
        Me.Label108.Name = "Label108"
        Me.Label108.TabIndex = 42
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(188, 55)
        Me.Label85.Text = "heq ="
        Me.Label85.AutoSize = True
        Me.Label85.Name = "Label85"
        Me.Label85.TabIndex = 43
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(224, 52)
        Me.TextBox20.Size = New System.Drawing.Size(70, 20)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.TabIndex = 44
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(300, 55)
        Me.Label84.Text = "m"
        Me.Label84.AutoSize = True
        Me.Label84.Name = "Label84"
        Me.Label84.TabIndex = 45
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(24, 81)
        Me.Label101.Text = "Area of the vertical openings,"
        Me.Label101.AutoSize = True
        Me.Label101.Name = "Label101"
        Me.Label101.TabIndex = 46
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(190, 81)
        Me.Label86.Text = "Av ="
        Me.Label86.AutoSize = True
        Me.Label86.Name = "Label86"
        Me.Label86.TabIndex = 47
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(224, 78)
        Me.TextBox18.Size = New System.Drawing.Size(70, 20)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.TabIndex = 48
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(300, 81)
        Me.Label87.Text = "m²"
        Me.Label87.AutoSize = True
        Me.Label87.Name = "Label87"
        Me.Label87.TabIndex = 49
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(420, 32)
        Me.GroupBox1.Size = New System.Drawing.Size(340, 78)
        Me.GroupBox1.Text = "Automatic fire suppression"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 50
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox1.Text = "Automatic water extinguishing system"
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 51
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(270, 18)
        Me.TextBox1.Size = New System.Drawing.Size(55, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 52
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(10, 47)
        Me.CheckBox2.Size = New System.Drawing.Size(190, 20)
        Me.CheckBox2.Text = "Independent water supplies:"
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 53
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(200, 47)
        Me.RadioButton1.Size = New System.Drawing.Size(34, 20)
        Me.RadioButton1.Text = "1"
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabIndex = 54
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(234, 47)
        Me.RadioButton2.Size = New System.Drawing.Size(34, 20)
        Me.RadioButton2.Text = "2"
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabIndex = 55
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(270, 45)
        Me.TextBox2.Size = New System.Drawing.Size(55, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabIndex = 56
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Location = New System.Drawing.Point(420, 116)
        Me.GroupBox2.Size = New System.Drawing.Size(340, 100)
        Me.GroupBox2.Text = "Automatic fire detection"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 57
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox3.Text = "Detection and alarm by heat"
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 58
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(270, 18)
        Me.TextBox3.Size = New System.Drawing.Size(55, 20)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.TabIndex = 59
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(10, 46)
        Me.CheckBox4.Text = "Detection and alarm by smoke"
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 60
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(270, 44)
        Me.TextBox4.Size = New System.Drawing.Size(55, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.TabIndex = 61
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(10, 72)
        Me.CheckBox5.Text = "Automatic transmission to fire brigade"
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 62
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(270, 70)
        Me.TextBox5.Size = New System.Drawing.Size(55, 20)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabIndex = 63
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox6)
        Me.GroupBox3.Controls.Add(Me.TextBox6)
        Me.GroupBox3.Controls.Add(Me.CheckBox7)
        Me.GroupBox3.Controls.Add(Me.TextBox7)
        Me.GroupBox3.Controls.Add(Me.CheckBox8)
        Me.GroupBox3.Controls.Add(Me.TextBox8)
        Me.GroupBox3.Controls.Add(Me.CheckBox9)
        Me.GroupBox3.Controls.Add(Me.TextBox9)
        Me.GroupBox3.Controls.Add(Me.CheckBox10)
        Me.GroupBox3.Controls.Add(Me.TextBox10)
        Me.GroupBox3.Controls.Add(Me.CheckBox11)
        Me.GroupBox3.Location = New System.Drawing.Point(420, 222)
        Me.GroupBox3.Size = New System.Drawing.Size(340, 180)
        Me.GroupBox3.Text = "Manual fire suppression"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 64
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox6.Text = "Work fire brigade"
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 65
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(270, 18)
        Me.TextBox6.Size = New System.Drawing.Size(55, 20)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.TabIndex = 66
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(10, 46)
        Me.CheckBox7.Text = "Off site fire brigade"
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabIndex = 67
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(270, 44)
        Me.TextBox7.Size = New System.Drawing.Size(55, 20)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.TabIndex = 68
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(10, 72)
        Me.CheckBox8.Text = "Safe access routes"
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabIndex = 69
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(270, 70)
        Me.TextBox8.Size = New System.Drawing.Size(55, 20)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.TabIndex = 70
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(10, 98)
        Me.CheckBox9.Text = "Fire fighting devices"
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.TabIndex = 71
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(270, 96)
        Me.TextBox9.Size = New System.Drawing.Size(55, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.TabIndex = 72
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(10, 124)
        Me.CheckBox10.Text = "Smoke exhaust system"
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.TabIndex = 73
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(270, 122)
        Me.TextBox10.Size = New System.Drawing.Size(55, 20)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.TabIndex = 74
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(10, 152)
        Me.CheckBox11.Text = "Unchecked δn8 to δn10 not foreseen (1.5 each)"
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.TabIndex = 75
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(420, 410)
        Me.Label41.Text = "δn factors: EN 1991-1-2, Table E.2"
        Me.Label41.AutoSize = True
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 76
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.Transparent
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command3.UseVisualStyleBackColor = False
        Me.Command3.Location = New System.Drawing.Point(574, 474)
        Me.Command3.Size = New System.Drawing.Size(90, 27)
        Me.Command3.Text = "Back"
        Me.Command3.Name = "Command3"
        Me.Command3.TabIndex = 77
        '
        'butNext
        '
        Me.butNext.BackColor = System.Drawing.Color.Transparent
        Me.butNext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butNext.UseVisualStyleBackColor = False
        Me.butNext.Location = New System.Drawing.Point(670, 474)
        Me.butNext.Size = New System.Drawing.Size(90, 27)
        Me.butNext.Text = "Continue"
        Me.butNext.Name = "butNext"
        Me.butNext.TabIndex = 78
        '
        'fl_Incêndio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(772, 514)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MainMenuStrip = Me.MenuStrip1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Localised Fire"
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.Label98)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.Label103)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.butNext)
        Me.Name = "fl_Incêndio"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents butNext As System.Windows.Forms.Button

End Class
