<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class resOutras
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
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Size = New System.Drawing.Size(556, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FileToolStripMenuItem.Text = "File"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItem1.Text = "Restart"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(147, 6)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CustomizeToolStripMenuItem.Text = "Report"
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 32)
        Me.GroupBox3.Size = New System.Drawing.Size(521, 44)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.Text = "Profile"
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Name = "GroupBox3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Size = New System.Drawing.Size(505, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = ""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Name = "Label1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 82)
        Me.GroupBox4.Size = New System.Drawing.Size(521, 70)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.Text = "Section factor"
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Name = "GroupBox4"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 20)
        Me.Label23.Size = New System.Drawing.Size(130, 18)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Section factor"
        Me.Label23.Name = "Label23"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(140, 20)
        Me.Label16.Size = New System.Drawing.Size(14, 18)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "A"
        Me.Label16.Name = "Label16"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(154, 26)
        Me.Label2.Size = New System.Drawing.Size(12, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "m"
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Name = "Label2"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(168, 20)
        Me.Label17.Size = New System.Drawing.Size(40, 18)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "/V ="
        Me.Label17.Name = "Label17"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(210, 20)
        Me.Label11.Size = New System.Drawing.Size(60, 18)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = ""
        Me.Label11.Name = "Label11"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(272, 20)
        Me.Label6.Size = New System.Drawing.Size(36, 18)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "m-1"
        Me.Label6.Name = "Label6"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(312, 20)
        Me.Label29.Size = New System.Drawing.Size(200, 18)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = ""
        Me.Label29.Visible = False
        Me.Label29.Name = "Label29"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 44)
        Me.Label22.Size = New System.Drawing.Size(230, 18)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Section factor with shadow effect"
        Me.Label22.Name = "Label22"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(240, 44)
        Me.Label20.Size = New System.Drawing.Size(80, 18)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "ksh·Am/V ="
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(322, 44)
        Me.Label19.Size = New System.Drawing.Size(60, 18)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = ""
        Me.Label19.Name = "Label19"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(384, 44)
        Me.Label21.Size = New System.Drawing.Size(36, 18)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "m-1"
        Me.Label21.Name = "Label21"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 158)
        Me.GroupBox2.Size = New System.Drawing.Size(521, 66)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.Text = "Fire"
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Name = "GroupBox2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 20)
        Me.Label3.Size = New System.Drawing.Size(200, 18)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Maximum gas temperature:"
        Me.Label3.Name = "Label3"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(210, 20)
        Me.Label12.Size = New System.Drawing.Size(120, 18)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = ""
        Me.Label12.Name = "Label12"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 42)
        Me.Label5.Size = New System.Drawing.Size(200, 18)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Time of maximum gas temperature:"
        Me.Label5.Name = "Label5"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(210, 42)
        Me.Label14.Size = New System.Drawing.Size(120, 18)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = ""
        Me.Label14.Name = "Label14"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 230)
        Me.GroupBox1.Size = New System.Drawing.Size(521, 114)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.Text = "Steel"
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Name = "GroupBox1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 20)
        Me.Label4.Size = New System.Drawing.Size(200, 18)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Maximum steel temperature:"
        Me.Label4.Name = "Label4"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(210, 20)
        Me.Label13.Size = New System.Drawing.Size(80, 18)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = ""
        Me.Label13.Name = "Label13"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(300, 20)
        Me.Label25.Size = New System.Drawing.Size(130, 18)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "Critical temperature:"
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(432, 20)
        Me.Label26.Size = New System.Drawing.Size(80, 18)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = ""
        Me.Label26.Name = "Label26"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 42)
        Me.Label7.Size = New System.Drawing.Size(200, 18)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Time of maximum steel temperature:"
        Me.Label7.Name = "Label7"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(210, 42)
        Me.Label15.Size = New System.Drawing.Size(120, 18)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = ""
        Me.Label15.Name = "Label15"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 66)
        Me.Label9.Size = New System.Drawing.Size(505, 18)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = ""
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Name = "Label9"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 88)
        Me.Label31.Size = New System.Drawing.Size(250, 18)
        Me.Label31.TabIndex = 28
        Me.Label31.Text = ""
        Me.Label31.Visible = False
        Me.Label31.Name = "Label31"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(260, 88)
        Me.Label36.Size = New System.Drawing.Size(255, 18)
        Me.Label36.TabIndex = 29
        Me.Label36.Text = ""
        Me.Label36.Visible = False
        Me.Label36.Name = "Label36"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(17, 352)
        Me.Command3.Size = New System.Drawing.Size(100, 28)
        Me.Command3.TabIndex = 30
        Me.Command3.Text = "Back"
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command3.UseVisualStyleBackColor = True
        Me.Command3.Name = "Command3"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(438, 352)
        Me.Command4.Size = New System.Drawing.Size(100, 28)
        Me.Command4.TabIndex = 31
        Me.Command4.Text = "Graph"
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Command4.UseVisualStyleBackColor = True
        Me.Command4.Name = "Command4"
        '
        'resOutras
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(556, 392)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Results"
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command4)
        Me.Name = "resOutras"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Command4 As System.Windows.Forms.Button
End Class
