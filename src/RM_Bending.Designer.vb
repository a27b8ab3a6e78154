<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RM_Bending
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SafetyFactorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSteel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCarbonSteel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSSteel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCold = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHot1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHot2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBarsRodsSections = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.optMajorAxis = New System.Windows.Forms.RadioButton()
        Me.pnlAxis = New System.Windows.Forms.Panel()
        Me.optMinorAxis = New System.Windows.Forms.RadioButton()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.optNO_LTB = New System.Windows.Forms.RadioButton()
        Me.optWith_LTB = New System.Windows.Forms.RadioButton()
        Me.pnl_factorf = New System.Windows.Forms.Panel()
        Me.lb_factorf = New System.Windows.Forms.Label()
        Me.rbtn_factorfYes = New System.Windows.Forms.RadioButton()
        Me.rbtn_factorfNo = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblK1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblK2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.butDefine = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblC2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblMcr = New System.Windows.Forms.Label()
        Me.txtMcr = New System.Windows.Forms.TextBox()
        Me.lblMcrUnit = New System.Windows.Forms.Label()
        Me.optCriticalTemperatureFunctionLoads = New System.Windows.Forms.RadioButton()
        Me.CcLabel1 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.optLoadFunctionTemperature = New System.Windows.Forms.RadioButton()
        Me.CcLabel2 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.mnuSteel.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.pnl_factorf.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem7, Me.ToolStripMenuItem10})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(480, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripSeparator2, Me.ToolStripMenuItem6})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "File"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Main menu"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "Exit"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripSeparator3, Me.SafetyFactorsToolStripMenuItem, Me.ToolStripMenuItem9})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "Tools"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "How to evaluate the critical temperature"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'SafetyFactorsToolStripMenuItem
        '
        Me.SafetyFactorsToolStripMenuItem.Name = "SafetyFactorsToolStripMenuItem"
        Me.SafetyFactorsToolStripMenuItem.Text = "Safety factors"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "Reduction factors"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11})
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "Help"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "About"
        '
        'mnuSteel
        '
        Me.mnuSteel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCarbonSteel, Me.ToolStripMenuItem3, Me.mnuSSteel})
        Me.mnuSteel.Name = "mnuSteel"
        Me.mnuSteel.Size = New System.Drawing.Size(160, 54)
        '
        'mnuCarbonSteel
        '
        Me.mnuCarbonSteel.Name = "mnuCarbonSteel"
        Me.mnuCarbonSteel.Text = "Carbon steel"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'mnuSSteel
        '
        Me.mnuSSteel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCold, Me.mnuHot1, Me.mnuHot2, Me.mnuBarsRodsSections})
        Me.mnuSSteel.Name = "mnuSSteel"
        Me.mnuSSteel.Text = "Stainless steel"
        '
        'mnuCold
        '
        Me.mnuCold.Name = "mnuCold"
        Me.mnuCold.Text = "Cold formed"
        '
        'mnuHot1
        '
        Me.mnuHot1.Name = "mnuHot1"
        Me.mnuHot1.Text = "Hot rolled (1)"
        '
        'mnuHot2
        '
        Me.mnuHot2.Name = "mnuHot2"
        Me.mnuHot2.Text = "Hot rolled (2)"
        '
        'mnuBarsRodsSections
        '
        Me.mnuBarsRodsSections.Name = "mnuBarsRodsSections"
        Me.mnuBarsRodsSections.Text = "Bars, rods and sections"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Profile series:"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(100, 32)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(80, 21)
        Me.Combo1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(195, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cross-section:"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Location = New System.Drawing.Point(280, 32)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(188, 21)
        Me.Combo2.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Steel grade:"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Location = New System.Drawing.Point(100, 60)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(200, 21)
        Me.Combo3.TabIndex = 5
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(12, 89)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(78, 13)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "Bending about:"
        '
        'optMajorAxis
        '
        Me.optMajorAxis.AutoSize = True
        Me.optMajorAxis.Location = New System.Drawing.Point(0, 0)
        Me.optMajorAxis.Name = "optMajorAxis"
        Me.optMajorAxis.Size = New System.Drawing.Size(110, 17)
        Me.optMajorAxis.TabIndex = 7
        Me.optMajorAxis.Text = "Major axis (y-y)"
        Me.optMajorAxis.UseVisualStyleBackColor = True
        '
        'optMinorAxis
        '
        Me.optMinorAxis.AutoSize = True
        Me.optMinorAxis.Location = New System.Drawing.Point(130, 0)
        Me.optMinorAxis.Name = "optMinorAxis"
        Me.optMinorAxis.Size = New System.Drawing.Size(110, 17)
        Me.optMinorAxis.TabIndex = 8
        Me.optMinorAxis.Text = "Minor axis (z-z)"
        Me.optMinorAxis.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.optNO_LTB)
        Me.Frame2.Controls.Add(Me.optWith_LTB)
        Me.Frame2.Controls.Add(Me.pnl_factorf)
        Me.Frame2.Location = New System.Drawing.Point(12, 104)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(456, 45)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Lateral-torsional buckling"
        '
        'optNO_LTB
        '
        Me.optNO_LTB.AutoSize = True
        Me.optNO_LTB.Checked = True
        Me.optNO_LTB.Location = New System.Drawing.Point(10, 19)
        Me.optNO_LTB.Name = "optNO_LTB"
        Me.optNO_LTB.Size = New System.Drawing.Size(80, 17)
        Me.optNO_LTB.TabIndex = 0
        Me.optNO_LTB.TabStop = True
        Me.optNO_LTB.Text = "Not allowed"
        Me.optNO_LTB.UseVisualStyleBackColor = True
        '
        'optWith_LTB
        '
        Me.optWith_LTB.AutoSize = True
        Me.optWith_LTB.Location = New System.Drawing.Point(150, 19)
        Me.optWith_LTB.Name = "optWith_LTB"
        Me.optWith_LTB.Size = New System.Drawing.Size(62, 17)
        Me.optWith_LTB.TabIndex = 1
        Me.optWith_LTB.Text = "Allowed"
        Me.optWith_LTB.UseVisualStyleBackColor = True
        '
        'pnl_factorf
        '
        Me.pnl_factorf.Controls.Add(Me.lb_factorf)
        Me.pnl_factorf.Controls.Add(Me.rbtn_factorfYes)
        Me.pnl_factorf.Controls.Add(Me.rbtn_factorfNo)
        Me.pnl_factorf.Location = New System.Drawing.Point(6, 40)
        Me.pnl_factorf.Name = "pnl_factorf"
        Me.pnl_factorf.Size = New System.Drawing.Size(440, 26)
        Me.pnl_factorf.TabIndex = 2
        Me.pnl_factorf.Visible = False
        '
        'lb_factorf
        '
        Me.lb_factorf.AutoSize = True
        Me.lb_factorf.Location = New System.Drawing.Point(4, 6)
        Me.lb_factorf.Name = "lb_factorf"
        Me.lb_factorf.Size = New System.Drawing.Size(240, 13)
        Me.lb_factorf.TabIndex = 0
        Me.lb_factorf.Text = "Modification factor f for the moment distribution:"
        '
        'rbtn_factorfYes
        '
        Me.rbtn_factorfYes.AutoSize = True
        Me.rbtn_factorfYes.Checked = True
        Me.rbtn_factorfYes.Location = New System.Drawing.Point(290, 4)
        Me.rbtn_factorfYes.Name = "rbtn_factorfYes"
        Me.rbtn_factorfYes.Size = New System.Drawing.Size(50, 17)
        Me.rbtn_factorfYes.TabIndex = 1
        Me.rbtn_factorfYes.TabStop = True
        Me.rbtn_factorfYes.Text = "Use"
        Me.rbtn_factorfYes.UseVisualStyleBackColor = True
        '
        'rbtn_factorfNo
        '
        Me.rbtn_factorfNo.AutoSize = True
        Me.rbtn_factorfNo.Location = New System.Drawing.Point(350, 4)
        Me.rbtn_factorfNo.Name = "rbtn_factorfNo"
        Me.rbtn_factorfNo.Size = New System.Drawing.Size(70, 17)
        Me.rbtn_factorfNo.TabIndex = 2
        Me.rbtn_factorfNo.Text = "Do not use"
        Me.rbtn_factorfNo.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.lblK1)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.lblK2)
        Me.Frame1.Controls.Add(Me.Button2)
        Me.Frame1.Location = New System.Drawing.Point(12, 155)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(456, 80)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Adaptation factors"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Non-uniform temperature in the cross-section"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(274, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "k1 ="
        '
        'lblK1
        '
        Me.lblK1.AutoSize = True
        Me.lblK1.Location = New System.Drawing.Point(306, 24)
        Me.lblK1.Name = "lblK1"
        Me.lblK1.Size = New System.Drawing.Size(13, 13)
        Me.lblK1.TabIndex = 2
        Me.lblK1.Text = "?"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(215, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Non-uniform temperature along the member"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(274, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "k2 ="
        '
        'lblK2
        '
        Me.lblK2.AutoSize = True
        Me.lblK2.Location = New System.Drawing.Point(306, 50)
        Me.lblK2.Name = "lblK2"
        Me.lblK2.Size = New System.Drawing.Size(13, 13)
        Me.lblK2.TabIndex = 5
        Me.lblK2.Text = "?"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(362, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Define..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Text4)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.butDefine)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.lblC1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.lblC2)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.lblMcr)
        Me.GroupBox1.Controls.Add(Me.txtMcr)
        Me.GroupBox1.Controls.Add(Me.lblMcrUnit)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 174)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 125)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lateral-torsional buckling data"
        Me.GroupBox1.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(175, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Length between lateral restraints:"
        '
        'Text4
        '
        Me.Text4.Enabled = False
        Me.Text4.Location = New System.Drawing.Point(200, 20)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(70, 20)
        Me.Text4.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(276, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Load and bending diagram:"
        '
        'butDefine
        '
        Me.butDefine.Enabled = False
        Me.butDefine.Location = New System.Drawing.Point(200, 45)
        Me.butDefine.Name = "butDefine"
        Me.butDefine.Size = New System.Drawing.Size(80, 25)
        Me.butDefine.TabIndex = 4
        Me.butDefine.Text = "Define"
        Me.butDefine.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(10, 76)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(190, 17)
        Me.RadioButton4.TabIndex = 5
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "C1, C2 and Mcr calculated"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(220, 76)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(200, 17)
        Me.RadioButton3.TabIndex = 6
        Me.RadioButton3.Text = "C1, C2 and Mcr given by the user"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'lblC1
        '
        Me.lblC1.AutoSize = True
        Me.lblC1.Location = New System.Drawing.Point(10, 101)
        Me.lblC1.Name = "lblC1"
        Me.lblC1.Size = New System.Drawing.Size(29, 13)
        Me.lblC1.TabIndex = 7
        Me.lblC1.Text = "C1 ="
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(42, 98)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(55, 20)
        Me.TextBox1.TabIndex = 8
        '
        'lblC2
        '
        Me.lblC2.AutoSize = True
        Me.lblC2.Location = New System.Drawing.Point(110, 101)
        Me.lblC2.Name = "lblC2"
        Me.lblC2.Size = New System.Drawing.Size(29, 13)
        Me.lblC2.TabIndex = 9
        Me.lblC2.Text = "C2 ="
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(142, 98)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(55, 20)
        Me.TextBox2.TabIndex = 10
        '
        'lblMcr
        '
        Me.lblMcr.AutoSize = True
        Me.lblMcr.Location = New System.Drawing.Point(215, 101)
        Me.lblMcr.Name = "lblMcr"
        Me.lblMcr.Size = New System.Drawing.Size(36, 13)
        Me.lblMcr.TabIndex = 11
        Me.lblMcr.Text = "Mcr ="
        '
        'txtMcr
        '
        Me.txtMcr.Enabled = False
        Me.txtMcr.Location = New System.Drawing.Point(255, 98)
        Me.txtMcr.Name = "txtMcr"
        Me.txtMcr.Size = New System.Drawing.Size(70, 20)
        Me.txtMcr.TabIndex = 12
        '
        'lblMcrUnit
        '
        Me.lblMcrUnit.AutoSize = True
        Me.lblMcrUnit.Location = New System.Drawing.Point(330, 101)
        Me.lblMcrUnit.Name = "lblMcrUnit"
        Me.lblMcrUnit.Size = New System.Drawing.Size(30, 13)
        Me.lblMcrUnit.TabIndex = 13
        Me.lblMcrUnit.Text = "kN.m"
        '
        'optCriticalTemperatureFunctionLoads
        '
        Me.optCriticalTemperatureFunctionLoads.AutoSize = False
        Me.optCriticalTemperatureFunctionLoads.Checked = True
        Me.optCriticalTemperatureFunctionLoads.Location = New System.Drawing.Point(12, 308)
        Me.optCriticalTemperatureFunctionLoads.Name = "optCriticalTemperatureFunctionLoads"
        Me.optCriticalTemperatureFunctionLoads.Size = New System.Drawing.Size(292, 17)
        Me.optCriticalTemperatureFunctionLoads.TabIndex = 12
        Me.optCriticalTemperatureFunctionLoads.TabStop = True
        Me.optCriticalTemperatureFunctionLoads.Text = "Critical temperature for a given moment"
        Me.optCriticalTemperatureFunctionLoads.UseVisualStyleBackColor = True
        '
        'CcLabel1
        '
        Me.CcLabel1.Dimensions.Location = New System.Drawing.Point(300, 308)
        Me.CcLabel1.Dimensions.MySize = New System.Drawing.Size(50, 18)
        Me.CcLabel1.Location = New System.Drawing.Point(300, 308)
        Me.CcLabel1.Name = "CcLabel1"
        Me.CcLabel1.Size = New System.Drawing.Size(50, 18)
        Me.CcLabel1.TabIndex = 13
        Me.CcLabel1.Text = "M<sub>fi,Ed</sub> ="
        Me.CcLabel1.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(352, 306)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(70, 20)
        Me.Text1.TabIndex = 14
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(428, 309)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(30, 13)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "kN.m"
        '
        'optLoadFunctionTemperature
        '
        Me.optLoadFunctionTemperature.AutoSize = False
        Me.optLoadFunctionTemperature.Location = New System.Drawing.Point(12, 336)
        Me.optLoadFunctionTemperature.Name = "optLoadFunctionTemperature"
        Me.optLoadFunctionTemperature.Size = New System.Drawing.Size(292, 17)
        Me.optLoadFunctionTemperature.TabIndex = 16
        Me.optLoadFunctionTemperature.Text = "Moment resistance at a given temperature"
        Me.optLoadFunctionTemperature.UseVisualStyleBackColor = True
        '
        'CcLabel2
        '
        Me.CcLabel2.Dimensions.Location = New System.Drawing.Point(300, 336)
        Me.CcLabel2.Dimensions.MySize = New System.Drawing.Size(50, 18)
        Me.CcLabel2.Location = New System.Drawing.Point(300, 336)
        Me.CcLabel2.Name = "CcLabel2"
        Me.CcLabel2.Size = New System.Drawing.Size(50, 18)
        Me.CcLabel2.TabIndex = 17
        Me.CcLabel2.Text = "<sym>q</sym> ="
        Me.CcLabel2.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        Me.CcLabel2.Visible = False
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(352, 334)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(70, 20)
        Me.Text2.TabIndex = 18
        Me.Text2.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(428, 337)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "ºC"
        Me.Label26.Visible = False
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(12, 378)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(100, 30)
        Me.Command2.TabIndex = 20
        Me.Command2.Text = "Main menu"
        Me.Command2.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(368, 378)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(100, 30)
        Me.Command3.TabIndex = 21
        Me.Command3.Text = "Calculate"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'pnlAxis
        '
        Me.pnlAxis.Controls.Add(Me.optMajorAxis)
        Me.pnlAxis.Controls.Add(Me.optMinorAxis)
        Me.pnlAxis.Location = New System.Drawing.Point(106, 87)
        Me.pnlAxis.Name = "pnlAxis"
        Me.pnlAxis.Size = New System.Drawing.Size(240, 17)
        '
        'RM_Bending
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(480, 420)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.pnlAxis)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.optCriticalTemperatureFunctionLoads)
        Me.Controls.Add(Me.CcLabel1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.optLoadFunctionTemperature)
        Me.Controls.Add(Me.CcLabel2)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "RM_Bending"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bending member (lateral-torsional buckling)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.mnuSteel.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.pnl_factorf.ResumeLayout(False)
        Me.pnl_factorf.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuSteel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCarbonSteel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSSteel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHot1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHot2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBarsRodsSections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents lblC1 As System.Windows.Forms.Label
    Friend WithEvents lblC2 As System.Windows.Forms.Label
    Friend WithEvents lblMcr As System.Windows.Forms.Label
    Friend WithEvents lblMcrUnit As System.Windows.Forms.Label
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    ''' <summary>
    ''' While True, Combo3_SelectedIndexChanged returns at once; Combo3_MouseDown sets it while it
    ''' writes the current index back.
    ''' </summary>
    Private SilentComboBox As Boolean
    Friend WithEvents pnlAxis As System.Windows.Forms.Panel
End Class
