<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CS_Compression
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CS_Compression))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuSteel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCarbonSteel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSSteel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCold = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHot1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHot2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBarsRodsSections = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.HowToEvaluateTheCriticalTemperatureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SafetyFactorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReductionFactoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutElefirENToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label28 = New System.Windows.Forms.Label
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.CcLabel4 = New Fidesc4.ccLabelUserControl.ccLabel
        Me.CcLabel2 = New Fidesc4.ccLabelUserControl.ccLabel
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.Option1 = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.mnuSteel.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuSteel
        '
        Me.mnuSteel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCarbonSteel, Me.ToolStripMenuItem3, Me.mnuSSteel})
        Me.mnuSteel.Name = "mnuSteel"
        resources.ApplyResources(Me.mnuSteel, "mnuSteel")
        '
        'mnuCarbonSteel
        '
        Me.mnuCarbonSteel.Name = "mnuCarbonSteel"
        resources.ApplyResources(Me.mnuCarbonSteel, "mnuCarbonSteel")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'mnuSSteel
        '
        Me.mnuSSteel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCold, Me.mnuHot1, Me.mnuHot2, Me.mnuBarsRodsSections})
        Me.mnuSSteel.Name = "mnuSSteel"
        resources.ApplyResources(Me.mnuSSteel, "mnuSSteel")
        '
        'mnuCold
        '
        Me.mnuCold.Name = "mnuCold"
        resources.ApplyResources(Me.mnuCold, "mnuCold")
        '
        'mnuHot1
        '
        Me.mnuHot1.Name = "mnuHot1"
        resources.ApplyResources(Me.mnuHot1, "mnuHot1")
        '
        'mnuHot2
        '
        Me.mnuHot2.Name = "mnuHot2"
        resources.ApplyResources(Me.mnuHot2, "mnuHot2")
        '
        'mnuBarsRodsSections
        '
        Me.mnuBarsRodsSections.Name = "mnuBarsRodsSections"
        resources.ApplyResources(Me.mnuBarsRodsSections, "mnuBarsRodsSections")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenuToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItem5})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'MainMenuToolStripMenuItem
        '
        Me.MainMenuToolStripMenuItem.Name = "MainMenuToolStripMenuItem"
        resources.ApplyResources(Me.MainMenuToolStripMenuItem, "MainMenuToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HowToEvaluateTheCriticalTemperatureToolStripMenuItem, Me.ToolStripSeparator3, Me.SafetyFactorsToolStripMenuItem, Me.ReductionFactoresToolStripMenuItem})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'HowToEvaluateTheCriticalTemperatureToolStripMenuItem
        '
        Me.HowToEvaluateTheCriticalTemperatureToolStripMenuItem.Name = "HowToEvaluateTheCriticalTemperatureToolStripMenuItem"
        resources.ApplyResources(Me.HowToEvaluateTheCriticalTemperatureToolStripMenuItem, "HowToEvaluateTheCriticalTemperatureToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'SafetyFactorsToolStripMenuItem
        '
        Me.SafetyFactorsToolStripMenuItem.Name = "SafetyFactorsToolStripMenuItem"
        resources.ApplyResources(Me.SafetyFactorsToolStripMenuItem, "SafetyFactorsToolStripMenuItem")
        '
        'ReductionFactoresToolStripMenuItem
        '
        Me.ReductionFactoresToolStripMenuItem.Name = "ReductionFactoresToolStripMenuItem"
        resources.ApplyResources(Me.ReductionFactoresToolStripMenuItem, "ReductionFactoresToolStripMenuItem")
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutElefirENToolStripMenuItem})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'AboutElefirENToolStripMenuItem
        '
        Me.AboutElefirENToolStripMenuItem.Name = "AboutElefirENToolStripMenuItem"
        resources.ApplyResources(Me.AboutElefirENToolStripMenuItem, "AboutElefirENToolStripMenuItem")
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Name = "Label28"
        Me.Label28.UseCompatibleTextRendering = True
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.Transparent
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Command2, "Command2")
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Name = "Command2"
        Me.Command2.UseCompatibleTextRendering = True
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.Transparent
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Command3, "Command3")
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Name = "Command3"
        Me.Command3.UseCompatibleTextRendering = True
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.CcLabel4)
        Me.Frame1.Controls.Add(Me.CcLabel2)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'CcLabel4
        '
        Me.CcLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.CcLabel4.Dimensions.Location = New System.Drawing.Point(326, 25)
        Me.CcLabel4.Dimensions.MySize = New System.Drawing.Size(41, 18)
        resources.ApplyResources(Me.CcLabel4, "CcLabel4")
        Me.CcLabel4.Name = "CcLabel4"
        Me.CcLabel4.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel2
        '
        Me.CcLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.CcLabel2.Dimensions.Location = New System.Drawing.Point(340, 50)
        Me.CcLabel2.Dimensions.MySize = New System.Drawing.Size(28, 18)
        resources.ApplyResources(Me.CcLabel2, "CcLabel2")
        Me.CcLabel2.Name = "CcLabel2"
        Me.CcLabel2.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.Text1, "Text1")
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Name = "Text1"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        Me.Label15.UseCompatibleTextRendering = True
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.Text2, "Text2")
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Name = "Text2"
        '
        'Option2
        '
        resources.ApplyResources(Me.Option2, "Option2")
        Me.Option2.BackColor = System.Drawing.Color.Transparent
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Name = "Option2"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        resources.ApplyResources(Me.Option1, "Option1")
        Me.Option1.BackColor = System.Drawing.Color.Transparent
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Name = "Option1"
        Me.Option1.TabStop = True
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'Combo3
        '
        Me.Combo3.BackColor = System.Drawing.SystemColors.Window
        Me.Combo3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Combo3, "Combo3")
        Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo3.Name = "Combo3"
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.SystemColors.Window
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Combo2, "Combo2")
        Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo2.Name = "Combo2"
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Combo1, "Combo1")
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Name = "Combo1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        Me.Label2.UseCompatibleTextRendering = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'CS_Compression
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "CS_Compression"
        Me.mnuSteel.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuSteel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuCarbonSteel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSSteel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHot1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHot2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBarsRodsSections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HowToEvaluateTheCriticalTemperatureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReductionFactoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutElefirENToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CcLabel2 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CcLabel4 As Fidesc4.ccLabelUserControl.ccLabel
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SafetyFactorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
