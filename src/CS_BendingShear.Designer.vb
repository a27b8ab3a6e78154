<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CS_BendingShear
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
        Me.components = New System.ComponentModel.Container
        Me.mnuSteel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCarbonSteel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSSteel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCold = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHot1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHot2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBarsRodsSections = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBack = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHowTo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSafetyFactors = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReductionFactors = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSteelSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHowToSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.lblSeries = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.Label14 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.mnuSteel.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSteel
        '
        Me.mnuSteel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCarbonSteel, Me.mnuSteelSeparator, Me.mnuSSteel})
        Me.mnuSteel.Name = "mnuSteel"
        Me.mnuSteel.Size = New System.Drawing.Size(160, 54)
        '
        'mnuCarbonSteel
        '
        Me.mnuCarbonSteel.Name = "mnuCarbonSteel"
        Me.mnuCarbonSteel.Text = "Carbon steel"
        '
        'mnuSteelSeparator
        '
        Me.mnuSteelSeparator.Name = "mnuSteelSeparator"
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
        Me.mnuCold.Text = "Cold rolled strip"
        '
        'mnuHot1
        '
        Me.mnuHot1.Name = "mnuHot1"
        Me.mnuHot1.Text = "Hot rolled strip"
        '
        'mnuHot2
        '
        Me.mnuHot2.Name = "mnuHot2"
        Me.mnuHot2.Text = "Hot rolled plate"
        '
        'mnuBarsRodsSections
        '
        Me.mnuBarsRodsSections.Name = "mnuBarsRodsSections"
        Me.mnuBarsRodsSections.Text = "Bars, rods and sections"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(464, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBack, Me.mnuFileSeparator, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "File"
        '
        'mnuBack
        '
        Me.mnuBack.Name = "mnuBack"
        Me.mnuBack.Text = "Back to main menu"
        '
        'mnuFileSeparator
        '
        Me.mnuFileSeparator.Name = "mnuFileSeparator"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "Exit"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHowTo, Me.mnuHowToSeparator, Me.mnuSafetyFactors, Me.mnuReductionFactors})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "Tools"
        '
        'mnuHowTo
        '
        Me.mnuHowTo.Name = "mnuHowTo"
        Me.mnuHowTo.Text = "Options: how to evaluate the critical temperature..."
        '
        'mnuHowToSeparator
        '
        Me.mnuHowToSeparator.Name = "mnuHowToSeparator"
        '
        'mnuSafetyFactors
        '
        Me.mnuSafetyFactors.Name = "mnuSafetyFactors"
        Me.mnuSafetyFactors.Text = "Safety factors..."
        '
        'mnuReductionFactors
        '
        Me.mnuReductionFactors.Name = "mnuReductionFactors"
        Me.mnuReductionFactors.Text = "Steel properties (reduction factors)..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "About..."
        '
        'lblSeries
        '
        Me.lblSeries.Location = New System.Drawing.Point(12, 36)
        Me.lblSeries.Name = "lblSeries"
        Me.lblSeries.Size = New System.Drawing.Size(110, 21)
        Me.lblSeries.TabIndex = 1
        Me.lblSeries.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeries.Text = "Profile series:"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Location = New System.Drawing.Point(130, 36)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(320, 21)
        Me.Combo1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 21)
        Me.Label1.TabIndex = 3
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Text = "Cross-section:"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Location = New System.Drawing.Point(130, 64)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(320, 21)
        Me.Combo2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 21)
        Me.Label2.TabIndex = 5
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Text = "Steel:"
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.FormattingEnabled = True
        Me.Combo3.Location = New System.Drawing.Point(130, 92)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(320, 21)
        Me.Combo3.TabIndex = 6
        '
        'Frame3
        '
        Me.Frame3.Location = New System.Drawing.Point(12, 124)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(440, 52)
        Me.Frame3.TabIndex = 7
        Me.Frame3.Controls.Add(Me.RadioButton8)
        Me.Frame3.Controls.Add(Me.RadioButton9)
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Bending axis"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = False
        Me.RadioButton8.Location = New System.Drawing.Point(15, 22)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.UseVisualStyleBackColor = True
        Me.RadioButton8.Checked = True
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Major axis (y-y)"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = False
        Me.RadioButton9.Location = New System.Drawing.Point(220, 22)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(180, 20)
        Me.RadioButton9.TabIndex = 9
        Me.RadioButton9.UseVisualStyleBackColor = True
        Me.RadioButton9.Text = "Minor axis (z-z)"
        '
        'Frame2
        '
        Me.Frame2.Location = New System.Drawing.Point(12, 184)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(440, 80)
        Me.Frame2.TabIndex = 10
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.TextBox2)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label25)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.TextBox3)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Design effects"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(15, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 20)
        Me.Label9.TabIndex = 11
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Text = "Design shear force:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(160, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 20)
        Me.Label10.TabIndex = 12
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Text = "V fi,Ed ="
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(240, 22)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2.TabIndex = 13
        Me.TextBox2.Tag = ""
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(325, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 20)
        Me.Label11.TabIndex = 14
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Text = "kN"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(15, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(140, 20)
        Me.Label25.TabIndex = 15
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Text = "Design bending moment:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(160, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 20)
        Me.Label12.TabIndex = 16
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Text = "M fi,Ed ="
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(240, 50)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(80, 20)
        Me.TextBox3.TabIndex = 17
        Me.TextBox3.Tag = ""
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(325, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 20)
        Me.Label13.TabIndex = 18
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Text = "kN.m"
        '
        'Frame1
        '
        Me.Frame1.Location = New System.Drawing.Point(12, 272)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(440, 80)
        Me.Frame1.TabIndex = 19
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label30)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label31)
        Me.Frame1.Controls.Add(Me.Button1)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Adaptation factors"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(15, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(280, 20)
        Me.Label4.TabIndex = 20
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Text = "Non-uniform temperature in the cross-section"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(300, 22)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 20)
        Me.Label30.TabIndex = 21
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Text = "?"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(280, 20)
        Me.Label5.TabIndex = 22
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Text = "Non-uniform temperature along the member"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(300, 50)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 20)
        Me.Label31.TabIndex = 23
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.Text = "?"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(350, 34)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 26)
        Me.Button1.TabIndex = 24
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Text = "Define"
        '
        'Frame4
        '
        Me.Frame4.Location = New System.Drawing.Point(12, 360)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(440, 140)
        Me.Frame4.TabIndex = 25
        Me.Frame4.Controls.Add(Me.RadioButton7)
        Me.Frame4.Controls.Add(Me.RadioButton10)
        Me.Frame4.Controls.Add(Me.RadioButton6)
        Me.Frame4.Controls.Add(Me.Label14)
        Me.Frame4.Controls.Add(Me.Text2)
        Me.Frame4.Controls.Add(Me.Label15)
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Analysis"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = False
        Me.RadioButton7.Location = New System.Drawing.Point(15, 22)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(380, 20)
        Me.RadioButton7.TabIndex = 26
        Me.RadioButton7.UseVisualStyleBackColor = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Critical temperature for the design effects"
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = False
        Me.RadioButton10.Location = New System.Drawing.Point(15, 46)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(380, 20)
        Me.RadioButton10.TabIndex = 27
        Me.RadioButton10.UseVisualStyleBackColor = True
        Me.RadioButton10.Text = "Fire resistance time for the design effects"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = False
        Me.RadioButton6.Location = New System.Drawing.Point(15, 70)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(380, 20)
        Me.RadioButton6.TabIndex = 28
        Me.RadioButton6.UseVisualStyleBackColor = True
        Me.RadioButton6.Text = "Verification of the resistance at a given temperature"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(30, 104)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 20)
        Me.Label14.TabIndex = 29
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Text = "Steel temperature, θ ="
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(240, 104)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(80, 20)
        Me.Text2.TabIndex = 30
        Me.Text2.Tag = ""
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(325, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 20)
        Me.Label15.TabIndex = 31
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Text = "ºC"
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(12, 516)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(100, 28)
        Me.Command2.TabIndex = 32
        Me.Command2.UseVisualStyleBackColor = True
        Me.Command2.Text = "Back"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(350, 516)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(100, 28)
        Me.Command3.TabIndex = 33
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command3.Text = "Calculate"
        '
        'CS_BendingShear
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 556)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.lblSeries)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "CS_BendingShear"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cross-section: bending and shear"
        Me.mnuSteel.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents mnuSteel As System.Windows.Forms.ContextMenuStrip
    Public WithEvents mnuCarbonSteel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSSteel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCold As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHot1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHot2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBarsRodsSections As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBack As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHowTo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSafetyFactors As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReductionFactors As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSteelSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHowToSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Public WithEvents lblSeries As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
End Class
