<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CS_Shear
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
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Option3 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.mnuSteel.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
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
        'Frame2
        '
        Me.Frame2.Location = New System.Drawing.Point(12, 124)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(440, 76)
        Me.Frame2.TabIndex = 7
        Me.Frame2.Controls.Add(Me.RadioButton1)
        Me.Frame2.Controls.Add(Me.RadioButton2)
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Direction of the shear force"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = False
        Me.RadioButton1.Location = New System.Drawing.Point(15, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(380, 20)
        Me.RadioButton1.TabIndex = 8
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Shear force along z (web, major axis bending)"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = False
        Me.RadioButton2.Location = New System.Drawing.Point(15, 46)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(380, 20)
        Me.RadioButton2.TabIndex = 9
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Text = "Shear force along y (flanges, minor axis bending)"
        '
        'Frame1
        '
        Me.Frame1.Location = New System.Drawing.Point(12, 208)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(440, 180)
        Me.Frame1.TabIndex = 10
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Option3)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Analysis"
        '
        'Option1
        '
        Me.Option1.AutoSize = False
        Me.Option1.Location = New System.Drawing.Point(15, 22)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(380, 20)
        Me.Option1.TabIndex = 11
        Me.Option1.UseVisualStyleBackColor = True
        Me.Option1.Checked = True
        Me.Option1.TabStop = True
        Me.Option1.Text = "Critical temperature for the design shear force"
        '
        'Option3
        '
        Me.Option3.AutoSize = False
        Me.Option3.Location = New System.Drawing.Point(15, 46)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(380, 20)
        Me.Option3.TabIndex = 12
        Me.Option3.UseVisualStyleBackColor = True
        Me.Option3.Text = "Fire resistance time for the design shear force"
        '
        'Option2
        '
        Me.Option2.AutoSize = False
        Me.Option2.Location = New System.Drawing.Point(15, 70)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(380, 20)
        Me.Option2.TabIndex = 13
        Me.Option2.UseVisualStyleBackColor = True
        Me.Option2.Text = "Design resistance at a given temperature"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(30, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Text = "Design shear force, V fi,Ed ="
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(240, 106)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(80, 20)
        Me.Text1.TabIndex = 15
        Me.Text1.Tag = ""
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(325, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 20)
        Me.Label4.TabIndex = 16
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Text = "kN"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(30, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 20)
        Me.Label5.TabIndex = 17
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Text = "Steel temperature, θ ="
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(240, 138)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(80, 20)
        Me.Text2.TabIndex = 18
        Me.Text2.Tag = ""
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(325, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 20)
        Me.Label6.TabIndex = 19
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Text = "ºC"
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(12, 404)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(100, 28)
        Me.Command2.TabIndex = 20
        Me.Command2.UseVisualStyleBackColor = True
        Me.Command2.Text = "Back"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(350, 404)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(100, 28)
        Me.Command3.TabIndex = 21
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command3.Text = "Calculate"
        '
        'CS_Shear
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 444)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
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
        Me.Name = "CS_Shear"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cross-section: shear"
        Me.mnuSteel.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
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
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
End Class
