<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CSResistance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CSResistance))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CcLabel7 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.cclb_kyResistencia1 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel1 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel2 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel3 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel4 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel5 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.cclb_kyResistencia6 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.cclb_kyResistencia5 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.cclb_kyResistencia4 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.cclb_kyResistencia3 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.cclb_kyResistencia2 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.lb_kyResistenciaTitulo = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.CcLabel7)
        Me.Panel2.Controls.Add(Me.cclb_kyResistencia1)
        Me.Panel2.Controls.Add(Me.CcLabel1)
        Me.Panel2.Controls.Add(Me.CcLabel2)
        Me.Panel2.Controls.Add(Me.CcLabel3)
        Me.Panel2.Controls.Add(Me.CcLabel4)
        Me.Panel2.Controls.Add(Me.CcLabel5)
        Me.Panel2.Controls.Add(Me.cclb_kyResistencia6)
        Me.Panel2.Controls.Add(Me.cclb_kyResistencia5)
        Me.Panel2.Controls.Add(Me.cclb_kyResistencia4)
        Me.Panel2.Controls.Add(Me.cclb_kyResistencia3)
        Me.Panel2.Controls.Add(Me.cclb_kyResistencia2)
        Me.Panel2.Controls.Add(Me.lb_kyResistenciaTitulo)
        Me.Panel2.Location = New System.Drawing.Point(11, 11)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(313, 211)
        Me.Panel2.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(106, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(106, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(106, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(106, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(106, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(106, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "="
        '
        'CcLabel7
        '
        Me.CcLabel7.BackColor = System.Drawing.Color.White
        Me.CcLabel7.Dimensions.Location = New System.Drawing.Point(23, 173)
        Me.CcLabel7.Dimensions.MySize = New System.Drawing.Size(77, 18)
        Me.CcLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcLabel7.Location = New System.Drawing.Point(23, 173)
        Me.CcLabel7.MinimumSize = New System.Drawing.Size(60, 16)
        Me.CcLabel7.Name = "CcLabel7"
        Me.CcLabel7.Size = New System.Drawing.Size(77, 18)
        Me.CcLabel7.TabIndex = 88
        Me.CcLabel7.Text = "M<sub>z,fi,Rd</sub>"
        Me.CcLabel7.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'cclb_kyResistencia1
        '
        Me.cclb_kyResistencia1.BackColor = System.Drawing.Color.White
        Me.cclb_kyResistencia1.Dimensions.Location = New System.Drawing.Point(146, 38)
        Me.cclb_kyResistencia1.Dimensions.MySize = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cclb_kyResistencia1.Location = New System.Drawing.Point(146, 38)
        Me.cclb_kyResistencia1.MinimumSize = New System.Drawing.Size(60, 16)
        Me.cclb_kyResistencia1.Name = "cclb_kyResistencia1"
        Me.cclb_kyResistencia1.Size = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia1.TabIndex = 87
        Me.cclb_kyResistencia1.Text = "Resistencia 1"
        Me.cclb_kyResistencia1.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel1
        '
        Me.CcLabel1.BackColor = System.Drawing.Color.White
        Me.CcLabel1.Dimensions.Location = New System.Drawing.Point(23, 146)
        Me.CcLabel1.Dimensions.MySize = New System.Drawing.Size(77, 18)
        Me.CcLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcLabel1.Location = New System.Drawing.Point(23, 146)
        Me.CcLabel1.MinimumSize = New System.Drawing.Size(60, 16)
        Me.CcLabel1.Name = "CcLabel1"
        Me.CcLabel1.Size = New System.Drawing.Size(77, 18)
        Me.CcLabel1.TabIndex = 86
        Me.CcLabel1.Text = "M<sub>y,fi,Rd</sub>"
        Me.CcLabel1.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel2
        '
        Me.CcLabel2.BackColor = System.Drawing.Color.White
        Me.CcLabel2.Dimensions.Location = New System.Drawing.Point(23, 119)
        Me.CcLabel2.Dimensions.MySize = New System.Drawing.Size(77, 18)
        Me.CcLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcLabel2.Location = New System.Drawing.Point(23, 119)
        Me.CcLabel2.MinimumSize = New System.Drawing.Size(60, 16)
        Me.CcLabel2.Name = "CcLabel2"
        Me.CcLabel2.Size = New System.Drawing.Size(77, 18)
        Me.CcLabel2.TabIndex = 85
        Me.CcLabel2.Text = "V<sub>z,fi,Rd</sub>"
        Me.CcLabel2.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel3
        '
        Me.CcLabel3.BackColor = System.Drawing.Color.White
        Me.CcLabel3.Dimensions.Location = New System.Drawing.Point(23, 92)
        Me.CcLabel3.Dimensions.MySize = New System.Drawing.Size(77, 18)
        Me.CcLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcLabel3.Location = New System.Drawing.Point(23, 92)
        Me.CcLabel3.MinimumSize = New System.Drawing.Size(60, 16)
        Me.CcLabel3.Name = "CcLabel3"
        Me.CcLabel3.Size = New System.Drawing.Size(77, 18)
        Me.CcLabel3.TabIndex = 84
        Me.CcLabel3.Text = "V<sub>y,fi,Rd</sub>"
        Me.CcLabel3.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel4
        '
        Me.CcLabel4.BackColor = System.Drawing.Color.White
        Me.CcLabel4.Dimensions.Location = New System.Drawing.Point(23, 65)
        Me.CcLabel4.Dimensions.MySize = New System.Drawing.Size(77, 18)
        Me.CcLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcLabel4.Location = New System.Drawing.Point(23, 65)
        Me.CcLabel4.MinimumSize = New System.Drawing.Size(60, 16)
        Me.CcLabel4.Name = "CcLabel4"
        Me.CcLabel4.Size = New System.Drawing.Size(77, 18)
        Me.CcLabel4.TabIndex = 83
        Me.CcLabel4.Text = "N<sub>fi,Rd,comp</sub>"
        Me.CcLabel4.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel5
        '
        Me.CcLabel5.BackColor = System.Drawing.Color.White
        Me.CcLabel5.Dimensions.Location = New System.Drawing.Point(23, 38)
        Me.CcLabel5.Dimensions.MySize = New System.Drawing.Size(77, 18)
        Me.CcLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcLabel5.Location = New System.Drawing.Point(23, 38)
        Me.CcLabel5.MinimumSize = New System.Drawing.Size(60, 16)
        Me.CcLabel5.Name = "CcLabel5"
        Me.CcLabel5.Size = New System.Drawing.Size(77, 18)
        Me.CcLabel5.TabIndex = 82
        Me.CcLabel5.Text = "N<sub>fi,Rd,tens</sub>"
        Me.CcLabel5.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'cclb_kyResistencia6
        '
        Me.cclb_kyResistencia6.BackColor = System.Drawing.Color.White
        Me.cclb_kyResistencia6.Dimensions.Location = New System.Drawing.Point(146, 173)
        Me.cclb_kyResistencia6.Dimensions.MySize = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cclb_kyResistencia6.Location = New System.Drawing.Point(146, 173)
        Me.cclb_kyResistencia6.MinimumSize = New System.Drawing.Size(60, 16)
        Me.cclb_kyResistencia6.Name = "cclb_kyResistencia6"
        Me.cclb_kyResistencia6.Size = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia6.TabIndex = 81
        Me.cclb_kyResistencia6.Text = "Resistencia 6"
        Me.cclb_kyResistencia6.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'cclb_kyResistencia5
        '
        Me.cclb_kyResistencia5.BackColor = System.Drawing.Color.White
        Me.cclb_kyResistencia5.Dimensions.Location = New System.Drawing.Point(146, 146)
        Me.cclb_kyResistencia5.Dimensions.MySize = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cclb_kyResistencia5.Location = New System.Drawing.Point(146, 146)
        Me.cclb_kyResistencia5.MinimumSize = New System.Drawing.Size(60, 16)
        Me.cclb_kyResistencia5.Name = "cclb_kyResistencia5"
        Me.cclb_kyResistencia5.Size = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia5.TabIndex = 80
        Me.cclb_kyResistencia5.Text = "Resistencia 5"
        Me.cclb_kyResistencia5.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'cclb_kyResistencia4
        '
        Me.cclb_kyResistencia4.BackColor = System.Drawing.Color.White
        Me.cclb_kyResistencia4.Dimensions.Location = New System.Drawing.Point(146, 119)
        Me.cclb_kyResistencia4.Dimensions.MySize = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cclb_kyResistencia4.Location = New System.Drawing.Point(146, 119)
        Me.cclb_kyResistencia4.MinimumSize = New System.Drawing.Size(60, 16)
        Me.cclb_kyResistencia4.Name = "cclb_kyResistencia4"
        Me.cclb_kyResistencia4.Size = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia4.TabIndex = 79
        Me.cclb_kyResistencia4.Text = "Resistencia 4"
        Me.cclb_kyResistencia4.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'cclb_kyResistencia3
        '
        Me.cclb_kyResistencia3.BackColor = System.Drawing.Color.White
        Me.cclb_kyResistencia3.Dimensions.Location = New System.Drawing.Point(146, 92)
        Me.cclb_kyResistencia3.Dimensions.MySize = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cclb_kyResistencia3.Location = New System.Drawing.Point(146, 92)
        Me.cclb_kyResistencia3.MinimumSize = New System.Drawing.Size(60, 16)
        Me.cclb_kyResistencia3.Name = "cclb_kyResistencia3"
        Me.cclb_kyResistencia3.Size = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia3.TabIndex = 78
        Me.cclb_kyResistencia3.Text = "Resistencia 3"
        Me.cclb_kyResistencia3.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'cclb_kyResistencia2
        '
        Me.cclb_kyResistencia2.BackColor = System.Drawing.Color.White
        Me.cclb_kyResistencia2.Dimensions.Location = New System.Drawing.Point(146, 65)
        Me.cclb_kyResistencia2.Dimensions.MySize = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cclb_kyResistencia2.Location = New System.Drawing.Point(146, 65)
        Me.cclb_kyResistencia2.MinimumSize = New System.Drawing.Size(60, 16)
        Me.cclb_kyResistencia2.Name = "cclb_kyResistencia2"
        Me.cclb_kyResistencia2.Size = New System.Drawing.Size(149, 16)
        Me.cclb_kyResistencia2.TabIndex = 76
        Me.cclb_kyResistencia2.Text = "Resistencia 2"
        Me.cclb_kyResistencia2.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'lb_kyResistenciaTitulo
        '
        Me.lb_kyResistenciaTitulo.AutoSize = True
        Me.lb_kyResistenciaTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_kyResistenciaTitulo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lb_kyResistenciaTitulo.Location = New System.Drawing.Point(20, 16)
        Me.lb_kyResistenciaTitulo.Margin = New System.Windows.Forms.Padding(3)
        Me.lb_kyResistenciaTitulo.Name = "lb_kyResistenciaTitulo"
        Me.lb_kyResistenciaTitulo.Size = New System.Drawing.Size(215, 13)
        Me.lb_kyResistenciaTitulo.TabIndex = 77
        Me.lb_kyResistenciaTitulo.Text = "Cross-sectional resistance at XXXºC:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(253, 227)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 24)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CSResistance
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(335, 257)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CSResistance"
        Me.Text = "Cross-sectional resistance"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cclb_kyResistencia6 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents cclb_kyResistencia5 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents cclb_kyResistencia4 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents cclb_kyResistencia3 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents cclb_kyResistencia2 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents lb_kyResistenciaTitulo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CcLabel7 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents cclb_kyResistencia1 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel1 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel2 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel3 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel4 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel5 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
