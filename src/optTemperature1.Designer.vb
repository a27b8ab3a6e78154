<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class optTemperature1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(optTemperature1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rd_CSectionEC3 = New System.Windows.Forms.RadioButton
        Me.rd_CSectionFIDESC4 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rd_LTBEC3 = New System.Windows.Forms.RadioButton
        Me.rd_LTBFIDESC4 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rd_uyEC3 = New System.Windows.Forms.RadioButton
        Me.rd_uyFIDESC4 = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton5)
        Me.GroupBox4.Controls.Add(Me.RadioButton6)
        Me.GroupBox4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'RadioButton5
        '
        resources.ApplyResources(Me.RadioButton5, "RadioButton5")
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        resources.ApplyResources(Me.RadioButton6, "RadioButton6")
        Me.RadioButton6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rd_CSectionEC3)
        Me.GroupBox2.Controls.Add(Me.rd_CSectionFIDESC4)
        Me.GroupBox2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rd_CSectionEC3
        '
        resources.ApplyResources(Me.rd_CSectionEC3, "rd_CSectionEC3")
        Me.rd_CSectionEC3.Checked = True
        Me.rd_CSectionEC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_CSectionEC3.Name = "rd_CSectionEC3"
        Me.rd_CSectionEC3.TabStop = True
        Me.rd_CSectionEC3.UseVisualStyleBackColor = True
        '
        'rd_CSectionFIDESC4
        '
        resources.ApplyResources(Me.rd_CSectionFIDESC4, "rd_CSectionFIDESC4")
        Me.rd_CSectionFIDESC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_CSectionFIDESC4.Name = "rd_CSectionFIDESC4"
        Me.rd_CSectionFIDESC4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rd_LTBEC3)
        Me.GroupBox3.Controls.Add(Me.rd_LTBFIDESC4)
        Me.GroupBox3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'rd_LTBEC3
        '
        resources.ApplyResources(Me.rd_LTBEC3, "rd_LTBEC3")
        Me.rd_LTBEC3.Checked = True
        Me.rd_LTBEC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_LTBEC3.Name = "rd_LTBEC3"
        Me.rd_LTBEC3.TabStop = True
        Me.rd_LTBEC3.UseVisualStyleBackColor = True
        '
        'rd_LTBFIDESC4
        '
        resources.ApplyResources(Me.rd_LTBFIDESC4, "rd_LTBFIDESC4")
        Me.rd_LTBFIDESC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_LTBFIDESC4.Name = "rd_LTBFIDESC4"
        Me.rd_LTBFIDESC4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rd_uyEC3)
        Me.GroupBox5.Controls.Add(Me.rd_uyFIDESC4)
        Me.GroupBox5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rd_uyEC3
        '
        resources.ApplyResources(Me.rd_uyEC3, "rd_uyEC3")
        Me.rd_uyEC3.Checked = True
        Me.rd_uyEC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_uyEC3.Name = "rd_uyEC3"
        Me.rd_uyEC3.TabStop = True
        Me.rd_uyEC3.UseVisualStyleBackColor = True
        '
        'rd_uyFIDESC4
        '
        resources.ApplyResources(Me.rd_uyFIDESC4, "rd_uyFIDESC4")
        Me.rd_uyFIDESC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rd_uyFIDESC4.Name = "rd_uyFIDESC4"
        Me.rd_uyFIDESC4.UseVisualStyleBackColor = True
        '
        'optTemperature1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "optTemperature1"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rd_CSectionEC3 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_CSectionFIDESC4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rd_LTBEC3 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_LTBFIDESC4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rd_uyEC3 As System.Windows.Forms.RadioButton
    Friend WithEvents rd_uyFIDESC4 As System.Windows.Forms.RadioButton
End Class
