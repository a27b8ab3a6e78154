Partial Class SectionDetails
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SectionDetails))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNw_ksigma = New System.Windows.Forms.TextBox()
        Me.txtNw_ro = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNw_lambdap = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtEpsilon = New System.Windows.Forms.TextBox()
        Me.txtMyf_b = New System.Windows.Forms.TextBox()
        Me.txtNw_t = New System.Windows.Forms.TextBox()
        Me.txtNw_phi = New System.Windows.Forms.TextBox()
        Me.txtMyf_t = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtNf_ro = New System.Windows.Forms.TextBox()
        Me.txtNf_ksigma = New System.Windows.Forms.TextBox()
        Me.txtNf_lambdap = New System.Windows.Forms.TextBox()
        Me.txtNf_phi = New System.Windows.Forms.TextBox()
        Me.txtNf_t = New System.Windows.Forms.TextBox()
        Me.txtNf_b = New System.Windows.Forms.TextBox()
        Me.txtMyf_phi = New System.Windows.Forms.TextBox()
        Me.txtMyf_lambdap = New System.Windows.Forms.TextBox()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.WhatToDrawToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrossCrossSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectiveNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectiveMyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectiveMzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SectionDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrosssectionalResistanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserProfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.picSelectGross = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picSelectDetails = New System.Windows.Forms.PictureBox()
        Me.txtMzf_b = New System.Windows.Forms.TextBox()
        Me.paneDetails = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtMzf_t = New System.Windows.Forms.TextBox()
        Me.txtMzf_phi = New System.Windows.Forms.TextBox()
        Me.txtMzf_ro = New System.Windows.Forms.TextBox()
        Me.txtMzf_lambdap = New System.Windows.Forms.TextBox()
        Me.txtMzf_ksigma = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtMyw_b = New System.Windows.Forms.TextBox()
        Me.txtMyw_t = New System.Windows.Forms.TextBox()
        Me.txtMyw_phi = New System.Windows.Forms.TextBox()
        Me.txtMyw_lambdap = New System.Windows.Forms.TextBox()
        Me.txtMyw_ksigma = New System.Windows.Forms.TextBox()
        Me.txtMyw_ro = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtMyf_ksigma = New System.Windows.Forms.TextBox()
        Me.txtMyf_ro = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtNw_b = New System.Windows.Forms.TextBox()
        Me.lblClass20 = New System.Windows.Forms.Label()
        Me.lblProp = New System.Windows.Forms.Label()
        Me.panelProperties = New System.Windows.Forms.Panel()
        Me.panelClassification20C = New System.Windows.Forms.Panel()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picSelectMy = New System.Windows.Forms.PictureBox()
        Me.picSelectN = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.panelClassificationFire = New System.Windows.Forms.Panel()
        Me.lblClassFire = New System.Windows.Forms.Label()
        Me.picSelectMz = New System.Windows.Forms.PictureBox()
        Me.CcLabel21 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel35 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel38 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel3 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel31 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel33 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel25 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel36 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel37 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel60 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel59 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel53 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel57 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel56 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel52 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel61 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel58 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel50 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel49 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel43 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel47 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel46 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel42 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel51 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel48 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel80 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel79 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel73 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel77 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel76 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel72 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel81 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel78 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel40 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel39 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel24 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel32 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel28 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel1 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel41 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel2 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Panel3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.picSelectGross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.paneDetails.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectMy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectMz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Label1
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(15, 523)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 110
        Me.Label1.Tag = "gross"
        Me.Label1.Text = "Gross Section"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(37, 237)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(223, 15)
        Me.Label15.TabIndex = 101
        Me.Label15.Text = "Effective Section Modulus - Weff,y"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(385, 237)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(228, 15)
        Me.Label14.TabIndex = 102
        Me.Label14.Text = "Effective Flexural Modulus - Weff,z"
        'txtNw_ksigma
        Me.txtNw_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_ksigma.Location = New System.Drawing.Point(34, 65)
        Me.txtNw_ksigma.Name = "txtNw_ksigma"
        Me.txtNw_ksigma.ReadOnly = True
        Me.txtNw_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_ksigma.TabIndex = 87
        Me.txtNw_ksigma.Text = "10000"
        Me.txtNw_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNw_ro
        Me.txtNw_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_ro.Location = New System.Drawing.Point(34, 99)
        Me.txtNw_ro.Name = "txtNw_ro"
        Me.txtNw_ro.ReadOnly = True
        Me.txtNw_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_ro.TabIndex = 89
        Me.txtNw_ro.Text = "10000"
        Me.txtNw_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(37, 37)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 15)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "Effective Area - Aeff"
        'Label17
        Me.Label17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label17.Location = New System.Drawing.Point(388, 267)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 20)
        Me.Label17.TabIndex = 90
        Me.Label17.Text = "Flange"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label18
        Me.Label18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label18.Location = New System.Drawing.Point(215, 267)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 20)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Web"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label19
        Me.Label19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label19.Location = New System.Drawing.Point(214, 67)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 20)
        Me.Label19.TabIndex = 91
        Me.Label19.Text = "Web"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label20
        Me.Label20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label20.Location = New System.Drawing.Point(40, 267)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 20)
        Me.Label20.TabIndex = 90
        Me.Label20.Text = "Flange"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'txtNw_lambdap
        Me.txtNw_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_lambdap.Location = New System.Drawing.Point(34, 82)
        Me.txtNw_lambdap.Name = "txtNw_lambdap"
        Me.txtNw_lambdap.ReadOnly = True
        Me.txtNw_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_lambdap.TabIndex = 82
        Me.txtNw_lambdap.Text = "10000"
        Me.txtNw_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label21
        Me.Label21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label21.Location = New System.Drawing.Point(40, 67)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 20)
        Me.Label21.TabIndex = 90
        Me.Label21.Text = "Flange"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'txtEpsilon
        Me.txtEpsilon.BackColor = System.Drawing.Color.White
        Me.txtEpsilon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEpsilon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtEpsilon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEpsilon.Location = New System.Drawing.Point(56, 14)
        Me.txtEpsilon.Name = "txtEpsilon"
        Me.txtEpsilon.ReadOnly = True
        Me.txtEpsilon.Size = New System.Drawing.Size(50, 11)
        Me.txtEpsilon.TabIndex = 58
        Me.txtEpsilon.Text = "10000"
        Me.txtEpsilon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyf_b
        Me.txtMyf_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_b.Location = New System.Drawing.Point(29, 8)
        Me.txtMyf_b.Name = "txtMyf_b"
        Me.txtMyf_b.ReadOnly = True
        Me.txtMyf_b.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_b.TabIndex = 58
        Me.txtMyf_b.Text = "10000"
        Me.txtMyf_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNw_t
        Me.txtNw_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_t.Location = New System.Drawing.Point(33, 31)
        Me.txtNw_t.Name = "txtNw_t"
        Me.txtNw_t.ReadOnly = True
        Me.txtNw_t.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_t.TabIndex = 78
        Me.txtNw_t.Text = "10000"
        Me.txtNw_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNw_phi
        Me.txtNw_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_phi.Location = New System.Drawing.Point(34, 48)
        Me.txtNw_phi.Name = "txtNw_phi"
        Me.txtNw_phi.ReadOnly = True
        Me.txtNw_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_phi.TabIndex = 80
        Me.txtNw_phi.Text = "10000"
        Me.txtNw_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyf_t
        Me.txtMyf_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_t.Location = New System.Drawing.Point(30, 25)
        Me.txtMyf_t.Name = "txtMyf_t"
        Me.txtMyf_t.ReadOnly = True
        Me.txtMyf_t.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_t.TabIndex = 61
        Me.txtMyf_t.Text = "10000"
        Me.txtMyf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.CcLabel37)
        Me.Panel3.Controls.Add(Me.CcLabel36)
        Me.Panel3.Controls.Add(Me.CcLabel25)
        Me.Panel3.Controls.Add(Me.CcLabel33)
        Me.Panel3.Controls.Add(Me.CcLabel31)
        Me.Panel3.Controls.Add(Me.CcLabel3)
        Me.Panel3.Controls.Add(Me.CcLabel38)
        Me.Panel3.Controls.Add(Me.CcLabel35)
        Me.Panel3.Controls.Add(Me.txtNf_ro)
        Me.Panel3.Controls.Add(Me.txtNf_ksigma)
        Me.Panel3.Controls.Add(Me.txtNf_lambdap)
        Me.Panel3.Controls.Add(Me.txtNf_phi)
        Me.Panel3.Controls.Add(Me.txtNf_t)
        Me.Panel3.Controls.Add(Me.txtNf_b)
        Me.Panel3.Location = New System.Drawing.Point(40, 86)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(112, 128)
        Me.Panel3.TabIndex = 105
        'txtNf_ro
        Me.txtNf_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_ro.Location = New System.Drawing.Point(31, 99)
        Me.txtNf_ro.Name = "txtNf_ro"
        Me.txtNf_ro.ReadOnly = True
        Me.txtNf_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_ro.TabIndex = 72
        Me.txtNf_ro.Text = "10000"
        Me.txtNf_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNf_ksigma
        Me.txtNf_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_ksigma.Location = New System.Drawing.Point(32, 65)
        Me.txtNf_ksigma.Name = "txtNf_ksigma"
        Me.txtNf_ksigma.ReadOnly = True
        Me.txtNf_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_ksigma.TabIndex = 70
        Me.txtNf_ksigma.Text = "10000"
        Me.txtNf_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNf_lambdap
        Me.txtNf_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_lambdap.Location = New System.Drawing.Point(31, 82)
        Me.txtNf_lambdap.Name = "txtNf_lambdap"
        Me.txtNf_lambdap.ReadOnly = True
        Me.txtNf_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_lambdap.TabIndex = 65
        Me.txtNf_lambdap.Text = "10000"
        Me.txtNf_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNf_phi
        Me.txtNf_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_phi.Location = New System.Drawing.Point(32, 48)
        Me.txtNf_phi.Name = "txtNf_phi"
        Me.txtNf_phi.ReadOnly = True
        Me.txtNf_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_phi.TabIndex = 63
        Me.txtNf_phi.Text = "10000"
        Me.txtNf_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNf_t
        Me.txtNf_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_t.Location = New System.Drawing.Point(32, 31)
        Me.txtNf_t.Name = "txtNf_t"
        Me.txtNf_t.ReadOnly = True
        Me.txtNf_t.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_t.TabIndex = 61
        Me.txtNf_t.Text = "10000"
        Me.txtNf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtNf_b
        Me.txtNf_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_b.Location = New System.Drawing.Point(32, 14)
        Me.txtNf_b.Name = "txtNf_b"
        Me.txtNf_b.ReadOnly = True
        Me.txtNf_b.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_b.TabIndex = 58
        Me.txtNf_b.Text = "10000"
        Me.txtNf_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyf_phi
        Me.txtMyf_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_phi.Location = New System.Drawing.Point(30, 42)
        Me.txtMyf_phi.Name = "txtMyf_phi"
        Me.txtMyf_phi.ReadOnly = True
        Me.txtMyf_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_phi.TabIndex = 63
        Me.txtMyf_phi.Text = "10000"
        Me.txtMyf_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyf_lambdap
        Me.txtMyf_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_lambdap.Location = New System.Drawing.Point(30, 76)
        Me.txtMyf_lambdap.Name = "txtMyf_lambdap"
        Me.txtMyf_lambdap.ReadOnly = True
        Me.txtMyf_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_lambdap.TabIndex = 65
        Me.txtMyf_lambdap.Text = "10000"
        Me.txtMyf_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'OptionsToolStripMenuItem
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        Me.OptionsToolStripMenuItem.Visible = False
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        Me.ToolStripMenuItem1.Visible = False
        'WhatToDrawToolStripMenuItem
        Me.WhatToDrawToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrossCrossSectionToolStripMenuItem, Me.EffectiveNToolStripMenuItem, Me.EffectiveMyToolStripMenuItem, Me.EffectiveMzToolStripMenuItem, Me.ToolStripMenuItem2, Me.SectionDetailsToolStripMenuItem, Me.CrosssectionalResistanceToolStripMenuItem})
        Me.WhatToDrawToolStripMenuItem.Name = "WhatToDrawToolStripMenuItem"
        Me.WhatToDrawToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.WhatToDrawToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.WhatToDrawToolStripMenuItem.Text = "View"
        'GrossCrossSectionToolStripMenuItem
        Me.GrossCrossSectionToolStripMenuItem.Checked = True
        Me.GrossCrossSectionToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GrossCrossSectionToolStripMenuItem.Name = "GrossCrossSectionToolStripMenuItem"
        Me.GrossCrossSectionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.GrossCrossSectionToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.GrossCrossSectionToolStripMenuItem.Tag = "gross"
        Me.GrossCrossSectionToolStripMenuItem.Text = "Gross Cross Section"
        'EffectiveNToolStripMenuItem
        Me.EffectiveNToolStripMenuItem.CheckOnClick = True
        Me.EffectiveNToolStripMenuItem.Name = "EffectiveNToolStripMenuItem"
        Me.EffectiveNToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.EffectiveNToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.EffectiveNToolStripMenuItem.Tag = "n"
        Me.EffectiveNToolStripMenuItem.Text = "Effective N"
        'EffectiveMyToolStripMenuItem
        Me.EffectiveMyToolStripMenuItem.CheckOnClick = True
        Me.EffectiveMyToolStripMenuItem.Name = "EffectiveMyToolStripMenuItem"
        Me.EffectiveMyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.EffectiveMyToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.EffectiveMyToolStripMenuItem.Tag = "my"
        Me.EffectiveMyToolStripMenuItem.Text = "Effective My"
        'EffectiveMzToolStripMenuItem
        Me.EffectiveMzToolStripMenuItem.CheckOnClick = True
        Me.EffectiveMzToolStripMenuItem.Name = "EffectiveMzToolStripMenuItem"
        Me.EffectiveMzToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.EffectiveMzToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.EffectiveMzToolStripMenuItem.Tag = "mz"
        Me.EffectiveMzToolStripMenuItem.Text = "Effective Mz"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(211, 6)
        'SectionDetailsToolStripMenuItem
        Me.SectionDetailsToolStripMenuItem.Name = "SectionDetailsToolStripMenuItem"
        Me.SectionDetailsToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.SectionDetailsToolStripMenuItem.Tag = "details"
        Me.SectionDetailsToolStripMenuItem.Text = "Effective Section Details"
        'CrosssectionalResistanceToolStripMenuItem
        Me.CrosssectionalResistanceToolStripMenuItem.Name = "CrosssectionalResistanceToolStripMenuItem"
        Me.CrosssectionalResistanceToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.CrosssectionalResistanceToolStripMenuItem.Text = "Cross-sectional resistance"
        Me.CrosssectionalResistanceToolStripMenuItem.Visible = False
        'CopyPropertiesToolStripMenuItem
        Me.CopyPropertiesToolStripMenuItem.Name = "CopyPropertiesToolStripMenuItem"
        Me.CopyPropertiesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CopyPropertiesToolStripMenuItem.Text = "Copy properties"
        'UserProfilesToolStripMenuItem
        Me.UserProfilesToolStripMenuItem.Name = "UserProfilesToolStripMenuItem"
        Me.UserProfilesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.UserProfilesToolStripMenuItem.Text = "User Profiles"
        Me.UserProfilesToolStripMenuItem.Visible = False
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(177, 6)
        Me.ToolStripMenuItem3.Visible = False
        'ToolStripMenuItem10
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11})
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(40, 20)
        Me.ToolStripMenuItem10.Text = "&Help"
        'ToolStripMenuItem11
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem11.Text = "&About FIDESC4"
        'CopyImageToolStripMenuItem
        Me.CopyImageToolStripMenuItem.Name = "CopyImageToolStripMenuItem"
        Me.CopyImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyImageToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CopyImageToolStripMenuItem.Text = "Copy image"
        'EditToolStripMenuItem
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyImageToolStripMenuItem, Me.CopyPropertiesToolStripMenuItem, Me.ToolStripMenuItem3, Me.UserProfilesToolStripMenuItem, Me.ToolStripMenuItem1, Me.OptionsToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        'ExitToolstripMenuItem
        Me.ExitToolstripMenuItem.Name = "ExitToolstripMenuItem"
        Me.ExitToolstripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolstripMenuItem.Text = "Close"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolstripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        'MenuStrip1
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.WhatToDrawToolStripMenuItem, Me.ToolStripMenuItem10})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 24)
        Me.MenuStrip1.TabIndex = 126
        Me.MenuStrip1.Text = "MenuStrip1"
        'picSelectGross
        Me.picSelectGross.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectGross.BackColor = System.Drawing.Color.White
        Me.picSelectGross.Location = New System.Drawing.Point(12, 520)
        Me.picSelectGross.Name = "picSelectGross"
        Me.picSelectGross.Size = New System.Drawing.Size(106, 29)
        Me.picSelectGross.TabIndex = 113
        Me.picSelectGross.TabStop = False
        'Label5
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(439, 523)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 123
        Me.Label5.Tag = "details"
        Me.Label5.Text = "More Details"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picSelectDetails
        Me.picSelectDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectDetails.Location = New System.Drawing.Point(436, 520)
        Me.picSelectDetails.Name = "picSelectDetails"
        Me.picSelectDetails.Size = New System.Drawing.Size(106, 29)
        Me.picSelectDetails.TabIndex = 124
        Me.picSelectDetails.TabStop = False
        'txtMzf_b
        Me.txtMzf_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_b.Location = New System.Drawing.Point(33, 11)
        Me.txtMzf_b.Name = "txtMzf_b"
        Me.txtMzf_b.ReadOnly = True
        Me.txtMzf_b.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_b.TabIndex = 58
        Me.txtMzf_b.Text = "10000"
        Me.txtMzf_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'paneDetails
        Me.paneDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.paneDetails.AutoScroll = True
        Me.paneDetails.BackColor = System.Drawing.Color.White
        Me.paneDetails.Controls.Add(Me.CcLabel21)
        Me.paneDetails.Controls.Add(Me.Panel6)
        Me.paneDetails.Controls.Add(Me.Panel5)
        Me.paneDetails.Controls.Add(Me.Panel4)
        Me.paneDetails.Controls.Add(Me.Panel2)
        Me.paneDetails.Controls.Add(Me.Label14)
        Me.paneDetails.Controls.Add(Me.Label15)
        Me.paneDetails.Controls.Add(Me.Label16)
        Me.paneDetails.Controls.Add(Me.Label17)
        Me.paneDetails.Controls.Add(Me.Label18)
        Me.paneDetails.Controls.Add(Me.Label19)
        Me.paneDetails.Controls.Add(Me.Label20)
        Me.paneDetails.Controls.Add(Me.Label21)
        Me.paneDetails.Controls.Add(Me.txtEpsilon)
        Me.paneDetails.Controls.Add(Me.Panel3)
        Me.paneDetails.Location = New System.Drawing.Point(12, 42)
        Me.paneDetails.Name = "paneDetails"
        Me.paneDetails.Size = New System.Drawing.Size(768, 478)
        Me.paneDetails.TabIndex = 125
        Me.paneDetails.Visible = False
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.CcLabel80)
        Me.Panel6.Controls.Add(Me.CcLabel79)
        Me.Panel6.Controls.Add(Me.CcLabel73)
        Me.Panel6.Controls.Add(Me.CcLabel77)
        Me.Panel6.Controls.Add(Me.CcLabel76)
        Me.Panel6.Controls.Add(Me.CcLabel72)
        Me.Panel6.Controls.Add(Me.CcLabel81)
        Me.Panel6.Controls.Add(Me.CcLabel78)
        Me.Panel6.Controls.Add(Me.txtMzf_t)
        Me.Panel6.Controls.Add(Me.txtMzf_b)
        Me.Panel6.Controls.Add(Me.txtMzf_phi)
        Me.Panel6.Controls.Add(Me.txtMzf_ro)
        Me.Panel6.Controls.Add(Me.txtMzf_lambdap)
        Me.Panel6.Controls.Add(Me.txtMzf_ksigma)
        Me.Panel6.Location = New System.Drawing.Point(388, 287)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(112, 128)
        Me.Panel6.TabIndex = 108
        'txtMzf_t
        Me.txtMzf_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_t.Location = New System.Drawing.Point(33, 28)
        Me.txtMzf_t.Name = "txtMzf_t"
        Me.txtMzf_t.ReadOnly = True
        Me.txtMzf_t.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_t.TabIndex = 61
        Me.txtMzf_t.Text = "10000"
        Me.txtMzf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMzf_phi
        Me.txtMzf_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_phi.Location = New System.Drawing.Point(34, 45)
        Me.txtMzf_phi.Name = "txtMzf_phi"
        Me.txtMzf_phi.ReadOnly = True
        Me.txtMzf_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_phi.TabIndex = 63
        Me.txtMzf_phi.Text = "10000"
        Me.txtMzf_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMzf_ro
        Me.txtMzf_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_ro.Location = New System.Drawing.Point(33, 96)
        Me.txtMzf_ro.Name = "txtMzf_ro"
        Me.txtMzf_ro.ReadOnly = True
        Me.txtMzf_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_ro.TabIndex = 72
        Me.txtMzf_ro.Text = "10000"
        Me.txtMzf_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMzf_lambdap
        Me.txtMzf_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_lambdap.Location = New System.Drawing.Point(34, 79)
        Me.txtMzf_lambdap.Name = "txtMzf_lambdap"
        Me.txtMzf_lambdap.ReadOnly = True
        Me.txtMzf_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_lambdap.TabIndex = 65
        Me.txtMzf_lambdap.Text = "10000"
        Me.txtMzf_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMzf_ksigma
        Me.txtMzf_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_ksigma.Location = New System.Drawing.Point(34, 62)
        Me.txtMzf_ksigma.Name = "txtMzf_ksigma"
        Me.txtMzf_ksigma.ReadOnly = True
        Me.txtMzf_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_ksigma.TabIndex = 70
        Me.txtMzf_ksigma.Text = "10000"
        Me.txtMzf_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.CcLabel50)
        Me.Panel5.Controls.Add(Me.CcLabel49)
        Me.Panel5.Controls.Add(Me.CcLabel43)
        Me.Panel5.Controls.Add(Me.CcLabel47)
        Me.Panel5.Controls.Add(Me.CcLabel46)
        Me.Panel5.Controls.Add(Me.CcLabel42)
        Me.Panel5.Controls.Add(Me.CcLabel51)
        Me.Panel5.Controls.Add(Me.CcLabel48)
        Me.Panel5.Controls.Add(Me.txtMyw_b)
        Me.Panel5.Controls.Add(Me.txtMyw_t)
        Me.Panel5.Controls.Add(Me.txtMyw_phi)
        Me.Panel5.Controls.Add(Me.txtMyw_lambdap)
        Me.Panel5.Controls.Add(Me.txtMyw_ksigma)
        Me.Panel5.Controls.Add(Me.txtMyw_ro)
        Me.Panel5.Location = New System.Drawing.Point(215, 287)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(112, 128)
        Me.Panel5.TabIndex = 107
        'txtMyw_b
        Me.txtMyw_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_b.Location = New System.Drawing.Point(31, 11)
        Me.txtMyw_b.Name = "txtMyw_b"
        Me.txtMyw_b.ReadOnly = True
        Me.txtMyw_b.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_b.TabIndex = 75
        Me.txtMyw_b.Text = "10000"
        Me.txtMyw_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyw_t
        Me.txtMyw_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_t.Location = New System.Drawing.Point(32, 28)
        Me.txtMyw_t.Name = "txtMyw_t"
        Me.txtMyw_t.ReadOnly = True
        Me.txtMyw_t.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_t.TabIndex = 78
        Me.txtMyw_t.Text = "10000"
        Me.txtMyw_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyw_phi
        Me.txtMyw_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_phi.Location = New System.Drawing.Point(32, 45)
        Me.txtMyw_phi.Name = "txtMyw_phi"
        Me.txtMyw_phi.ReadOnly = True
        Me.txtMyw_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_phi.TabIndex = 80
        Me.txtMyw_phi.Text = "10000"
        Me.txtMyw_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyw_lambdap
        Me.txtMyw_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_lambdap.Location = New System.Drawing.Point(32, 79)
        Me.txtMyw_lambdap.Name = "txtMyw_lambdap"
        Me.txtMyw_lambdap.ReadOnly = True
        Me.txtMyw_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_lambdap.TabIndex = 82
        Me.txtMyw_lambdap.Text = "10000"
        Me.txtMyw_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyw_ksigma
        Me.txtMyw_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_ksigma.Location = New System.Drawing.Point(32, 62)
        Me.txtMyw_ksigma.Name = "txtMyw_ksigma"
        Me.txtMyw_ksigma.ReadOnly = True
        Me.txtMyw_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_ksigma.TabIndex = 87
        Me.txtMyw_ksigma.Text = "10000"
        Me.txtMyw_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyw_ro
        Me.txtMyw_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_ro.Location = New System.Drawing.Point(31, 96)
        Me.txtMyw_ro.Name = "txtMyw_ro"
        Me.txtMyw_ro.ReadOnly = True
        Me.txtMyw_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_ro.TabIndex = 89
        Me.txtMyw_ro.Text = "10000"
        Me.txtMyw_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.CcLabel60)
        Me.Panel4.Controls.Add(Me.CcLabel59)
        Me.Panel4.Controls.Add(Me.CcLabel53)
        Me.Panel4.Controls.Add(Me.CcLabel57)
        Me.Panel4.Controls.Add(Me.CcLabel56)
        Me.Panel4.Controls.Add(Me.CcLabel52)
        Me.Panel4.Controls.Add(Me.CcLabel61)
        Me.Panel4.Controls.Add(Me.CcLabel58)
        Me.Panel4.Controls.Add(Me.txtMyf_b)
        Me.Panel4.Controls.Add(Me.txtMyf_t)
        Me.Panel4.Controls.Add(Me.txtMyf_phi)
        Me.Panel4.Controls.Add(Me.txtMyf_lambdap)
        Me.Panel4.Controls.Add(Me.txtMyf_ksigma)
        Me.Panel4.Controls.Add(Me.txtMyf_ro)
        Me.Panel4.Location = New System.Drawing.Point(40, 287)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(112, 128)
        Me.Panel4.TabIndex = 106
        'txtMyf_ksigma
        Me.txtMyf_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_ksigma.Location = New System.Drawing.Point(30, 59)
        Me.txtMyf_ksigma.Name = "txtMyf_ksigma"
        Me.txtMyf_ksigma.ReadOnly = True
        Me.txtMyf_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_ksigma.TabIndex = 70
        Me.txtMyf_ksigma.Text = "10000"
        Me.txtMyf_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'txtMyf_ro
        Me.txtMyf_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_ro.Location = New System.Drawing.Point(29, 93)
        Me.txtMyf_ro.Name = "txtMyf_ro"
        Me.txtMyf_ro.ReadOnly = True
        Me.txtMyf_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_ro.TabIndex = 72
        Me.txtMyf_ro.Text = "10000"
        Me.txtMyf_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.CcLabel40)
        Me.Panel2.Controls.Add(Me.CcLabel39)
        Me.Panel2.Controls.Add(Me.CcLabel24)
        Me.Panel2.Controls.Add(Me.CcLabel32)
        Me.Panel2.Controls.Add(Me.CcLabel28)
        Me.Panel2.Controls.Add(Me.CcLabel1)
        Me.Panel2.Controls.Add(Me.CcLabel41)
        Me.Panel2.Controls.Add(Me.CcLabel2)
        Me.Panel2.Controls.Add(Me.txtNw_b)
        Me.Panel2.Controls.Add(Me.txtNw_t)
        Me.Panel2.Controls.Add(Me.txtNw_phi)
        Me.Panel2.Controls.Add(Me.txtNw_lambdap)
        Me.Panel2.Controls.Add(Me.txtNw_ksigma)
        Me.Panel2.Controls.Add(Me.txtNw_ro)
        Me.Panel2.Location = New System.Drawing.Point(214, 86)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(112, 128)
        Me.Panel2.TabIndex = 104
        'txtNw_b
        Me.txtNw_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_b.Location = New System.Drawing.Point(34, 13)
        Me.txtNw_b.Name = "txtNw_b"
        Me.txtNw_b.ReadOnly = True
        Me.txtNw_b.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_b.TabIndex = 75
        Me.txtNw_b.Text = "10000"
        Me.txtNw_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblClass20
        Me.lblClass20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClass20.BackColor = System.Drawing.Color.White
        Me.lblClass20.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblClass20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblClass20.ForeColor = System.Drawing.Color.Black
        Me.lblClass20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblClass20.Location = New System.Drawing.Point(797, 520)
        Me.lblClass20.Name = "lblClass20"
        Me.lblClass20.Size = New System.Drawing.Size(88, 25)
        Me.lblClass20.TabIndex = 121
        Me.lblClass20.Tag = "class20"
        Me.lblClass20.Text = "Classification"
        Me.lblClass20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblClass20.Visible = False
        'lblProp
        Me.lblProp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblProp.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblProp.ForeColor = System.Drawing.Color.Black
        Me.lblProp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblProp.Location = New System.Drawing.Point(886, 520)
        Me.lblProp.Name = "lblProp"
        Me.lblProp.Size = New System.Drawing.Size(88, 25)
        Me.lblProp.TabIndex = 120
        Me.lblProp.Tag = "properties"
        Me.lblProp.Text = "Properties"
        Me.lblProp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblProp.Visible = False
        'panelProperties
        Me.panelProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelProperties.AutoScroll = True
        Me.panelProperties.BackColor = System.Drawing.Color.White
        Me.panelProperties.Location = New System.Drawing.Point(797, 42)
        Me.panelProperties.Name = "panelProperties"
        Me.panelProperties.Size = New System.Drawing.Size(177, 478)
        Me.panelProperties.TabIndex = 117
        'panelClassification20C
        Me.panelClassification20C.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelClassification20C.AutoScroll = True
        Me.panelClassification20C.BackColor = System.Drawing.Color.White
        Me.panelClassification20C.Location = New System.Drawing.Point(797, 42)
        Me.panelClassification20C.Name = "panelClassification20C"
        Me.panelClassification20C.Size = New System.Drawing.Size(177, 478)
        Me.panelClassification20C.TabIndex = 118
        'TrackBar1
        Me.TrackBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.Location = New System.Drawing.Point(558, 523)
        Me.TrackBar1.Maximum = 350
        Me.TrackBar1.Minimum = 150
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(100, 45)
        Me.TrackBar1.TabIndex = 112
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.Value = 200
        Me.TrackBar1.Visible = False
        'Label4
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(333, 523)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 111
        Me.Label4.Tag = "mz"
        Me.Label4.Text = "Effective Mz"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label3
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(227, 523)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 108
        Me.Label3.Tag = "my"
        Me.Label3.Text = "Effective My"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label2
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(121, 523)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 109
        Me.Label2.Tag = "n"
        Me.Label2.Text = "Effective N"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picSelectMy
        Me.picSelectMy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectMy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectMy.Location = New System.Drawing.Point(224, 520)
        Me.picSelectMy.Name = "picSelectMy"
        Me.picSelectMy.Size = New System.Drawing.Size(106, 29)
        Me.picSelectMy.TabIndex = 115
        Me.picSelectMy.TabStop = False
        'picSelectN
        Me.picSelectN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectN.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectN.Location = New System.Drawing.Point(118, 520)
        Me.picSelectN.Name = "picSelectN"
        Me.picSelectN.Size = New System.Drawing.Size(106, 29)
        Me.picSelectN.TabIndex = 114
        Me.picSelectN.TabStop = False
        'PictureBox1
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(12, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(768, 478)
        Me.PictureBox1.TabIndex = 107
        Me.PictureBox1.TabStop = False
        'panelClassificationFire
        Me.panelClassificationFire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelClassificationFire.AutoScroll = True
        Me.panelClassificationFire.BackColor = System.Drawing.Color.White
        Me.panelClassificationFire.Location = New System.Drawing.Point(797, 42)
        Me.panelClassificationFire.Name = "panelClassificationFire"
        Me.panelClassificationFire.Size = New System.Drawing.Size(177, 478)
        Me.panelClassificationFire.TabIndex = 119
        'lblClassFire
        Me.lblClassFire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClassFire.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblClassFire.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblClassFire.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassFire.ForeColor = System.Drawing.Color.Black
        Me.lblClassFire.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblClassFire.Location = New System.Drawing.Point(884, 520)
        Me.lblClassFire.Name = "lblClassFire"
        Me.lblClassFire.Size = New System.Drawing.Size(88, 25)
        Me.lblClassFire.TabIndex = 122
        Me.lblClassFire.Tag = "classfire"
        Me.lblClassFire.Text = "Classification (fire)"
        Me.lblClassFire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblClassFire.Visible = False
        'picSelectMz
        Me.picSelectMz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectMz.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectMz.Location = New System.Drawing.Point(330, 520)
        Me.picSelectMz.Name = "picSelectMz"
        Me.picSelectMz.Size = New System.Drawing.Size(106, 29)
        Me.picSelectMz.TabIndex = 116
        Me.picSelectMz.TabStop = False
        'CcLabel21
        Me.CcLabel21.AutoSize = True
        Me.CcLabel21.Dimensions.Location = New System.Drawing.Point(40, 13)
        Me.CcLabel21.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel21.Location = New System.Drawing.Point(40, 13)
        Me.CcLabel21.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel21.Name = "CcLabel21"
        Me.CcLabel21.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel21.TabIndex = 56
        Me.CcLabel21.Text = "<sym>e </sym> ="
        Me.CcLabel21.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel35
        Me.CcLabel35.AutoSize = True
        Me.CcLabel35.Dimensions.Location = New System.Drawing.Point(16, 13)
        Me.CcLabel35.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel35.Location = New System.Drawing.Point(16, 13)
        Me.CcLabel35.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel35.Name = "CcLabel35"
        Me.CcLabel35.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel35.TabIndex = 56
        Me.CcLabel35.Text = "c ="
        Me.CcLabel35.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel38
        Me.CcLabel38.AutoSize = True
        Me.CcLabel38.Dimensions.Location = New System.Drawing.Point(19, 30)
        Me.CcLabel38.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel38.Location = New System.Drawing.Point(19, 30)
        Me.CcLabel38.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel38.Name = "CcLabel38"
        Me.CcLabel38.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel38.TabIndex = 59
        Me.CcLabel38.Text = "t ="
        Me.CcLabel38.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel3
        Me.CcLabel3.AutoSize = True
        Me.CcLabel3.Dimensions.Location = New System.Drawing.Point(11, 47)
        Me.CcLabel3.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel3.Location = New System.Drawing.Point(11, 47)
        Me.CcLabel3.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel3.Name = "CcLabel3"
        Me.CcLabel3.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel3.TabIndex = 71
        Me.CcLabel3.Text = "<sym>y </sym> ="
        Me.CcLabel3.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel31
        Me.CcLabel31.AutoSize = True
        Me.CcLabel31.Dimensions.Location = New System.Drawing.Point(11, 65)
        Me.CcLabel31.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel31.Location = New System.Drawing.Point(11, 65)
        Me.CcLabel31.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel31.Name = "CcLabel31"
        Me.CcLabel31.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel31.TabIndex = 64
        Me.CcLabel31.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel31.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel33
        Me.CcLabel33.AutoSize = True
        Me.CcLabel33.Dimensions.Location = New System.Drawing.Point(9, 82)
        Me.CcLabel33.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel33.Location = New System.Drawing.Point(9, 82)
        Me.CcLabel33.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel33.Name = "CcLabel33"
        Me.CcLabel33.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel33.TabIndex = 62
        Me.CcLabel33.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel33.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel25
        Me.CcLabel25.AutoSize = True
        Me.CcLabel25.Dimensions.Location = New System.Drawing.Point(13, 99)
        Me.CcLabel25.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel25.Location = New System.Drawing.Point(13, 99)
        Me.CcLabel25.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel25.Name = "CcLabel25"
        Me.CcLabel25.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel25.TabIndex = 69
        Me.CcLabel25.Text = "<sym>r </sym> ="
        Me.CcLabel25.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel36
        Me.CcLabel36.AutoSize = True
        Me.CcLabel36.Dimensions.Location = New System.Drawing.Point(80, 13)
        Me.CcLabel36.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel36.Location = New System.Drawing.Point(80, 13)
        Me.CcLabel36.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel36.Name = "CcLabel36"
        Me.CcLabel36.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel36.TabIndex = 57
        Me.CcLabel36.Text = "mm"
        Me.CcLabel36.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel37
        Me.CcLabel37.AutoSize = True
        Me.CcLabel37.Dimensions.Location = New System.Drawing.Point(80, 31)
        Me.CcLabel37.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel37.Location = New System.Drawing.Point(80, 31)
        Me.CcLabel37.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel37.Name = "CcLabel37"
        Me.CcLabel37.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel37.TabIndex = 109
        Me.CcLabel37.Text = "mm"
        Me.CcLabel37.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel60
        Me.CcLabel60.AutoSize = True
        Me.CcLabel60.Dimensions.Location = New System.Drawing.Point(79, 25)
        Me.CcLabel60.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel60.Location = New System.Drawing.Point(79, 25)
        Me.CcLabel60.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel60.Name = "CcLabel60"
        Me.CcLabel60.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel60.TabIndex = 117
        Me.CcLabel60.Text = "mm"
        Me.CcLabel60.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel59
        Me.CcLabel59.AutoSize = True
        Me.CcLabel59.Dimensions.Location = New System.Drawing.Point(79, 7)
        Me.CcLabel59.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel59.Location = New System.Drawing.Point(79, 7)
        Me.CcLabel59.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel59.Name = "CcLabel59"
        Me.CcLabel59.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel59.TabIndex = 111
        Me.CcLabel59.Text = "mm"
        Me.CcLabel59.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel53
        Me.CcLabel53.AutoSize = True
        Me.CcLabel53.Dimensions.Location = New System.Drawing.Point(12, 93)
        Me.CcLabel53.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel53.Location = New System.Drawing.Point(12, 93)
        Me.CcLabel53.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel53.Name = "CcLabel53"
        Me.CcLabel53.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel53.TabIndex = 115
        Me.CcLabel53.Text = "<sym>r </sym> ="
        Me.CcLabel53.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel57
        Me.CcLabel57.AutoSize = True
        Me.CcLabel57.Dimensions.Location = New System.Drawing.Point(8, 76)
        Me.CcLabel57.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel57.Location = New System.Drawing.Point(8, 76)
        Me.CcLabel57.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel57.Name = "CcLabel57"
        Me.CcLabel57.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel57.TabIndex = 113
        Me.CcLabel57.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel57.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel56
        Me.CcLabel56.AutoSize = True
        Me.CcLabel56.Dimensions.Location = New System.Drawing.Point(10, 59)
        Me.CcLabel56.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel56.Location = New System.Drawing.Point(10, 59)
        Me.CcLabel56.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel56.Name = "CcLabel56"
        Me.CcLabel56.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel56.TabIndex = 114
        Me.CcLabel56.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel56.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel52
        Me.CcLabel52.AutoSize = True
        Me.CcLabel52.Dimensions.Location = New System.Drawing.Point(10, 41)
        Me.CcLabel52.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel52.Location = New System.Drawing.Point(10, 41)
        Me.CcLabel52.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel52.Name = "CcLabel52"
        Me.CcLabel52.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel52.TabIndex = 116
        Me.CcLabel52.Text = "<sym>y </sym> ="
        Me.CcLabel52.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel61
        Me.CcLabel61.AutoSize = True
        Me.CcLabel61.Dimensions.Location = New System.Drawing.Point(18, 24)
        Me.CcLabel61.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel61.Location = New System.Drawing.Point(18, 24)
        Me.CcLabel61.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel61.Name = "CcLabel61"
        Me.CcLabel61.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel61.TabIndex = 112
        Me.CcLabel61.Text = "t ="
        Me.CcLabel61.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel58
        Me.CcLabel58.AutoSize = True
        Me.CcLabel58.Dimensions.Location = New System.Drawing.Point(15, 7)
        Me.CcLabel58.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel58.Location = New System.Drawing.Point(15, 7)
        Me.CcLabel58.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel58.Name = "CcLabel58"
        Me.CcLabel58.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel58.TabIndex = 110
        Me.CcLabel58.Text = "c ="
        Me.CcLabel58.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel50
        Me.CcLabel50.AutoSize = True
        Me.CcLabel50.Dimensions.Location = New System.Drawing.Point(81, 28)
        Me.CcLabel50.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel50.Location = New System.Drawing.Point(81, 28)
        Me.CcLabel50.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel50.Name = "CcLabel50"
        Me.CcLabel50.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel50.TabIndex = 125
        Me.CcLabel50.Text = "mm"
        Me.CcLabel50.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel49
        Me.CcLabel49.AutoSize = True
        Me.CcLabel49.Dimensions.Location = New System.Drawing.Point(81, 10)
        Me.CcLabel49.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel49.Location = New System.Drawing.Point(81, 10)
        Me.CcLabel49.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel49.Name = "CcLabel49"
        Me.CcLabel49.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel49.TabIndex = 119
        Me.CcLabel49.Text = "mm"
        Me.CcLabel49.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel43
        Me.CcLabel43.AutoSize = True
        Me.CcLabel43.Dimensions.Location = New System.Drawing.Point(14, 96)
        Me.CcLabel43.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel43.Location = New System.Drawing.Point(14, 96)
        Me.CcLabel43.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel43.Name = "CcLabel43"
        Me.CcLabel43.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel43.TabIndex = 123
        Me.CcLabel43.Text = "<sym>r </sym> ="
        Me.CcLabel43.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel47
        Me.CcLabel47.AutoSize = True
        Me.CcLabel47.Dimensions.Location = New System.Drawing.Point(10, 79)
        Me.CcLabel47.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel47.Location = New System.Drawing.Point(10, 79)
        Me.CcLabel47.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel47.Name = "CcLabel47"
        Me.CcLabel47.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel47.TabIndex = 121
        Me.CcLabel47.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel47.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel46
        Me.CcLabel46.AutoSize = True
        Me.CcLabel46.Dimensions.Location = New System.Drawing.Point(12, 62)
        Me.CcLabel46.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel46.Location = New System.Drawing.Point(12, 62)
        Me.CcLabel46.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel46.Name = "CcLabel46"
        Me.CcLabel46.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel46.TabIndex = 122
        Me.CcLabel46.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel46.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel42
        Me.CcLabel42.AutoSize = True
        Me.CcLabel42.Dimensions.Location = New System.Drawing.Point(12, 44)
        Me.CcLabel42.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel42.Location = New System.Drawing.Point(12, 44)
        Me.CcLabel42.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel42.Name = "CcLabel42"
        Me.CcLabel42.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel42.TabIndex = 124
        Me.CcLabel42.Text = "<sym>y </sym> ="
        Me.CcLabel42.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel51
        Me.CcLabel51.AutoSize = True
        Me.CcLabel51.Dimensions.Location = New System.Drawing.Point(20, 27)
        Me.CcLabel51.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel51.Location = New System.Drawing.Point(20, 27)
        Me.CcLabel51.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel51.Name = "CcLabel51"
        Me.CcLabel51.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel51.TabIndex = 120
        Me.CcLabel51.Text = "t ="
        Me.CcLabel51.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel48
        Me.CcLabel48.AutoSize = True
        Me.CcLabel48.Dimensions.Location = New System.Drawing.Point(17, 10)
        Me.CcLabel48.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel48.Location = New System.Drawing.Point(17, 10)
        Me.CcLabel48.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel48.Name = "CcLabel48"
        Me.CcLabel48.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel48.TabIndex = 118
        Me.CcLabel48.Text = "c ="
        Me.CcLabel48.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel80
        Me.CcLabel80.AutoSize = True
        Me.CcLabel80.Dimensions.Location = New System.Drawing.Point(82, 27)
        Me.CcLabel80.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel80.Location = New System.Drawing.Point(82, 27)
        Me.CcLabel80.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel80.Name = "CcLabel80"
        Me.CcLabel80.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel80.TabIndex = 133
        Me.CcLabel80.Text = "mm"
        Me.CcLabel80.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel79
        Me.CcLabel79.AutoSize = True
        Me.CcLabel79.Dimensions.Location = New System.Drawing.Point(82, 9)
        Me.CcLabel79.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel79.Location = New System.Drawing.Point(82, 9)
        Me.CcLabel79.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel79.Name = "CcLabel79"
        Me.CcLabel79.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel79.TabIndex = 127
        Me.CcLabel79.Text = "mm"
        Me.CcLabel79.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel73
        Me.CcLabel73.AutoSize = True
        Me.CcLabel73.Dimensions.Location = New System.Drawing.Point(15, 95)
        Me.CcLabel73.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel73.Location = New System.Drawing.Point(15, 95)
        Me.CcLabel73.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel73.Name = "CcLabel73"
        Me.CcLabel73.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel73.TabIndex = 131
        Me.CcLabel73.Text = "<sym>r </sym> ="
        Me.CcLabel73.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel77
        Me.CcLabel77.AutoSize = True
        Me.CcLabel77.Dimensions.Location = New System.Drawing.Point(11, 78)
        Me.CcLabel77.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel77.Location = New System.Drawing.Point(11, 78)
        Me.CcLabel77.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel77.Name = "CcLabel77"
        Me.CcLabel77.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel77.TabIndex = 129
        Me.CcLabel77.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel77.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel76
        Me.CcLabel76.AutoSize = True
        Me.CcLabel76.Dimensions.Location = New System.Drawing.Point(13, 61)
        Me.CcLabel76.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel76.Location = New System.Drawing.Point(13, 61)
        Me.CcLabel76.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel76.Name = "CcLabel76"
        Me.CcLabel76.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel76.TabIndex = 130
        Me.CcLabel76.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel76.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel72
        Me.CcLabel72.AutoSize = True
        Me.CcLabel72.Dimensions.Location = New System.Drawing.Point(13, 43)
        Me.CcLabel72.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel72.Location = New System.Drawing.Point(13, 43)
        Me.CcLabel72.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel72.Name = "CcLabel72"
        Me.CcLabel72.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel72.TabIndex = 132
        Me.CcLabel72.Text = "<sym>y </sym> ="
        Me.CcLabel72.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel81
        Me.CcLabel81.AutoSize = True
        Me.CcLabel81.Dimensions.Location = New System.Drawing.Point(21, 26)
        Me.CcLabel81.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel81.Location = New System.Drawing.Point(21, 26)
        Me.CcLabel81.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel81.Name = "CcLabel81"
        Me.CcLabel81.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel81.TabIndex = 128
        Me.CcLabel81.Text = "t ="
        Me.CcLabel81.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel78
        Me.CcLabel78.AutoSize = True
        Me.CcLabel78.Dimensions.Location = New System.Drawing.Point(18, 9)
        Me.CcLabel78.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel78.Location = New System.Drawing.Point(18, 9)
        Me.CcLabel78.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel78.Name = "CcLabel78"
        Me.CcLabel78.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel78.TabIndex = 126
        Me.CcLabel78.Text = "c ="
        Me.CcLabel78.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel40
        Me.CcLabel40.AutoSize = True
        Me.CcLabel40.Dimensions.Location = New System.Drawing.Point(82, 30)
        Me.CcLabel40.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel40.Location = New System.Drawing.Point(82, 30)
        Me.CcLabel40.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel40.Name = "CcLabel40"
        Me.CcLabel40.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel40.TabIndex = 141
        Me.CcLabel40.Text = "mm"
        Me.CcLabel40.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel39
        Me.CcLabel39.AutoSize = True
        Me.CcLabel39.Dimensions.Location = New System.Drawing.Point(82, 12)
        Me.CcLabel39.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel39.Location = New System.Drawing.Point(82, 12)
        Me.CcLabel39.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel39.Name = "CcLabel39"
        Me.CcLabel39.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel39.TabIndex = 135
        Me.CcLabel39.Text = "mm"
        Me.CcLabel39.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel24
        Me.CcLabel24.AutoSize = True
        Me.CcLabel24.Dimensions.Location = New System.Drawing.Point(15, 98)
        Me.CcLabel24.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel24.Location = New System.Drawing.Point(15, 98)
        Me.CcLabel24.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel24.Name = "CcLabel24"
        Me.CcLabel24.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel24.TabIndex = 139
        Me.CcLabel24.Text = "<sym>r </sym> ="
        Me.CcLabel24.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel32
        Me.CcLabel32.AutoSize = True
        Me.CcLabel32.Dimensions.Location = New System.Drawing.Point(11, 81)
        Me.CcLabel32.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel32.Location = New System.Drawing.Point(11, 81)
        Me.CcLabel32.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel32.Name = "CcLabel32"
        Me.CcLabel32.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel32.TabIndex = 137
        Me.CcLabel32.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel32.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel28
        Me.CcLabel28.AutoSize = True
        Me.CcLabel28.Dimensions.Location = New System.Drawing.Point(13, 64)
        Me.CcLabel28.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel28.Location = New System.Drawing.Point(13, 64)
        Me.CcLabel28.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel28.Name = "CcLabel28"
        Me.CcLabel28.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel28.TabIndex = 138
        Me.CcLabel28.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel28.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel1
        Me.CcLabel1.AutoSize = True
        Me.CcLabel1.Dimensions.Location = New System.Drawing.Point(13, 46)
        Me.CcLabel1.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel1.Location = New System.Drawing.Point(13, 46)
        Me.CcLabel1.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel1.Name = "CcLabel1"
        Me.CcLabel1.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel1.TabIndex = 140
        Me.CcLabel1.Text = "<sym>y </sym> ="
        Me.CcLabel1.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel41
        Me.CcLabel41.AutoSize = True
        Me.CcLabel41.Dimensions.Location = New System.Drawing.Point(21, 29)
        Me.CcLabel41.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel41.Location = New System.Drawing.Point(21, 29)
        Me.CcLabel41.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel41.Name = "CcLabel41"
        Me.CcLabel41.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel41.TabIndex = 136
        Me.CcLabel41.Text = "t ="
        Me.CcLabel41.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'CcLabel2
        Me.CcLabel2.AutoSize = True
        Me.CcLabel2.Dimensions.Location = New System.Drawing.Point(18, 12)
        Me.CcLabel2.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel2.Location = New System.Drawing.Point(18, 12)
        Me.CcLabel2.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel2.Name = "CcLabel2"
        Me.CcLabel2.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel2.TabIndex = 134
        Me.CcLabel2.Text = "c ="
        Me.CcLabel2.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        'SectionDetails
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 566)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.picSelectGross)
        Me.Controls.Add(Me.paneDetails)
        Me.Controls.Add(Me.lblClass20)
        Me.Controls.Add(Me.lblProp)
        Me.Controls.Add(Me.panelProperties)
        Me.Controls.Add(Me.panelClassification20C)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picSelectMy)
        Me.Controls.Add(Me.picSelectN)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.panelClassificationFire)
        Me.Controls.Add(Me.lblClassFire)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.picSelectMz)
        Me.Controls.Add(Me.picSelectDetails)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1000, 600)
        Me.Name = "SectionDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Section Details"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.picSelectGross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paneDetails.ResumeLayout(False)
        Me.paneDetails.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectMy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectMz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
