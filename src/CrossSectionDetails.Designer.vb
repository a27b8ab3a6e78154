Partial Class CrossSectionDetails
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CrossSectionDetails))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picSelectDetails = New System.Windows.Forms.PictureBox()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SectionDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrossCrossSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectiveNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectiveMyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EffectiveMzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhatToDrawToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblProp = New System.Windows.Forms.Label()
        Me.panelClassificationFire = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picSelectN = New System.Windows.Forms.PictureBox()
        Me.picSelectGross = New System.Windows.Forms.PictureBox()
        Me.picSelectMz = New System.Windows.Forms.PictureBox()
        Me.picSelectMy = New System.Windows.Forms.PictureBox()
        Me.lblClassFire = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelWeffZ = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CcLabel20 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel22 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel23 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel26 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel27 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel29 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel34 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel45 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel56 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel67 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel68 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel69 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel70 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel71 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CcLabel84 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel85 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CcLabel19 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel80 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel79 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel18 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel73 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel76 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel72 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel81 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel78 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.txtMzf_beff = New System.Windows.Forms.TextBox()
        Me.lblBar3 = New System.Windows.Forms.Label()
        Me.txtMzf_t = New System.Windows.Forms.TextBox()
        Me.txtMzf_b = New System.Windows.Forms.TextBox()
        Me.txtMzf_phi = New System.Windows.Forms.TextBox()
        Me.txtMzf_ro = New System.Windows.Forms.TextBox()
        Me.txtMzf_lambdap = New System.Windows.Forms.TextBox()
        Me.txtMzf_ksigma = New System.Windows.Forms.TextBox()
        Me.CcLabel77 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CcLabel74 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel75 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CcLabel9 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel37 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel36 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel8 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel25 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel31 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel3 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel38 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel35 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.txtNf_beff = New System.Windows.Forms.TextBox()
        Me.lblBar4 = New System.Windows.Forms.Label()
        Me.txtNf_b = New System.Windows.Forms.TextBox()
        Me.txtNf_ro = New System.Windows.Forms.TextBox()
        Me.txtNf_ksigma = New System.Windows.Forms.TextBox()
        Me.txtNf_lambdap = New System.Windows.Forms.TextBox()
        Me.txtNf_phi = New System.Windows.Forms.TextBox()
        Me.txtNf_t = New System.Windows.Forms.TextBox()
        Me.CcLabel33 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CcLabel82 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel83 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CcLabel11 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel60 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel59 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel10 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel53 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabe56 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel52 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel61 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel58 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.txtMyf_beff = New System.Windows.Forms.TextBox()
        Me.lblBar2 = New System.Windows.Forms.Label()
        Me.txtMyf_b = New System.Windows.Forms.TextBox()
        Me.txtMyf_t = New System.Windows.Forms.TextBox()
        Me.txtMyf_phi = New System.Windows.Forms.TextBox()
        Me.txtMyf_lambdap = New System.Windows.Forms.TextBox()
        Me.txtMyf_ksigma = New System.Windows.Forms.TextBox()
        Me.txtMyf_ro = New System.Windows.Forms.TextBox()
        Me.CcLabel57 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.CcLabel13 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel12 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel15 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel14 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel17 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel50 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel49 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel16 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel43 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel46 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel42 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel51 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel48 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel47 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtMyw_bc = New System.Windows.Forms.TextBox()
        Me.txtMyw_be2 = New System.Windows.Forms.TextBox()
        Me.txtMyw_be1 = New System.Windows.Forms.TextBox()
        Me.lblBar1 = New System.Windows.Forms.Label()
        Me.txtMyw_b = New System.Windows.Forms.TextBox()
        Me.txtMyw_t = New System.Windows.Forms.TextBox()
        Me.txtMyw_phi = New System.Windows.Forms.TextBox()
        Me.txtMyw_lambdap = New System.Windows.Forms.TextBox()
        Me.txtMyw_ksigma = New System.Windows.Forms.TextBox()
        Me.txtMyw_ro = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CcLabel21 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.txtEpsilon = New System.Windows.Forms.TextBox()
        Me.PanelLowerFlange = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.CcLabel44 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel65 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel66 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel30 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel63 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel745 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel64 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel54 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel55 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtNf2_beff = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtNf2_b = New System.Windows.Forms.TextBox()
        Me.txtNf2_t = New System.Windows.Forms.TextBox()
        Me.txtNf2_phi = New System.Windows.Forms.TextBox()
        Me.txtNf2_lambdap = New System.Windows.Forms.TextBox()
        Me.txtNf2_ksigma = New System.Windows.Forms.TextBox()
        Me.txtNf2_ro = New System.Windows.Forms.TextBox()
        Me.CcLabel62 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CcLabel7 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel6 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel5 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel40 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel39 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel4 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel24 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel28 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel1 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel41 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel2 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLabel32 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNw_be2 = New System.Windows.Forms.TextBox()
        Me.txtNw_be1 = New System.Windows.Forms.TextBox()
        Me.lblBar5 = New System.Windows.Forms.Label()
        Me.txtNw_b = New System.Windows.Forms.TextBox()
        Me.txtNw_t = New System.Windows.Forms.TextBox()
        Me.txtNw_phi = New System.Windows.Forms.TextBox()
        Me.txtNw_lambdap = New System.Windows.Forms.TextBox()
        Me.txtNw_ksigma = New System.Windows.Forms.TextBox()
        Me.txtNw_ro = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.paneDetails = New System.Windows.Forms.Panel()
        Me.lblClass20 = New System.Windows.Forms.Label()
        Me.panelClassification20C = New System.Windows.Forms.Panel()
        Me.panelProperties = New System.Windows.Forms.Panel()
        CType(Me.picSelectDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectGross, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectMz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectMy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelWeffZ.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.PanelLowerFlange.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.paneDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(437, 522)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 137
        Me.Label5.Tag = "details"
        Me.Label5.Text = "More Details"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picSelectDetails
        '
        Me.picSelectDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectDetails.Location = New System.Drawing.Point(434, 519)
        Me.picSelectDetails.Name = "picSelectDetails"
        Me.picSelectDetails.Size = New System.Drawing.Size(106, 29)
        Me.picSelectDetails.TabIndex = 138
        Me.picSelectDetails.TabStop = False
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'SectionDetailsToolStripMenuItem
        '
        Me.SectionDetailsToolStripMenuItem.Name = "SectionDetailsToolStripMenuItem"
        Me.SectionDetailsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SectionDetailsToolStripMenuItem.Tag = "details"
        Me.SectionDetailsToolStripMenuItem.Text = "Effective Section Details"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(210, 6)
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem.Text = "&Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyImageToolStripMenuItem, Me.CopyPropertiesToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'CopyImageToolStripMenuItem
        '
        Me.CopyImageToolStripMenuItem.Name = "CopyImageToolStripMenuItem"
        Me.CopyImageToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyImageToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CopyImageToolStripMenuItem.Text = "Copy image"
        '
        'CopyPropertiesToolStripMenuItem
        '
        Me.CopyPropertiesToolStripMenuItem.Name = "CopyPropertiesToolStripMenuItem"
        Me.CopyPropertiesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CopyPropertiesToolStripMenuItem.Text = "Copy properties"
        '
        'GrossCrossSectionToolStripMenuItem
        '
        Me.GrossCrossSectionToolStripMenuItem.Checked = True
        Me.GrossCrossSectionToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GrossCrossSectionToolStripMenuItem.Name = "GrossCrossSectionToolStripMenuItem"
        Me.GrossCrossSectionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.GrossCrossSectionToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.GrossCrossSectionToolStripMenuItem.Tag = "gross"
        Me.GrossCrossSectionToolStripMenuItem.Text = "Gross Cross Section"
        '
        'EffectiveNToolStripMenuItem
        '
        Me.EffectiveNToolStripMenuItem.CheckOnClick = True
        Me.EffectiveNToolStripMenuItem.Name = "EffectiveNToolStripMenuItem"
        Me.EffectiveNToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.EffectiveNToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.EffectiveNToolStripMenuItem.Tag = "n"
        Me.EffectiveNToolStripMenuItem.Text = "Effective N"
        '
        'EffectiveMyToolStripMenuItem
        '
        Me.EffectiveMyToolStripMenuItem.CheckOnClick = True
        Me.EffectiveMyToolStripMenuItem.Name = "EffectiveMyToolStripMenuItem"
        Me.EffectiveMyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.EffectiveMyToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.EffectiveMyToolStripMenuItem.Tag = "my"
        Me.EffectiveMyToolStripMenuItem.Text = "Effective My"
        '
        'EffectiveMzToolStripMenuItem
        '
        Me.EffectiveMzToolStripMenuItem.CheckOnClick = True
        Me.EffectiveMzToolStripMenuItem.Name = "EffectiveMzToolStripMenuItem"
        Me.EffectiveMzToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.EffectiveMzToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.EffectiveMzToolStripMenuItem.Tag = "mz"
        Me.EffectiveMzToolStripMenuItem.Text = "Effective Mz"
        '
        'WhatToDrawToolStripMenuItem
        '
        Me.WhatToDrawToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrossCrossSectionToolStripMenuItem, Me.EffectiveNToolStripMenuItem, Me.EffectiveMyToolStripMenuItem, Me.EffectiveMzToolStripMenuItem, Me.ToolStripMenuItem2, Me.SectionDetailsToolStripMenuItem})
        Me.WhatToDrawToolStripMenuItem.Name = "WhatToDrawToolStripMenuItem"
        Me.WhatToDrawToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.WhatToDrawToolStripMenuItem.Text = "View"
        '
        'lblProp
        '
        Me.lblProp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblProp.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblProp.ForeColor = System.Drawing.Color.Black
        Me.lblProp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblProp.Location = New System.Drawing.Point(754, 519)
        Me.lblProp.Name = "lblProp"
        Me.lblProp.Size = New System.Drawing.Size(88, 25)
        Me.lblProp.TabIndex = 129
        Me.lblProp.Tag = "properties"
        Me.lblProp.Text = "Properties"
        Me.lblProp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelClassificationFire
        '
        Me.panelClassificationFire.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelClassificationFire.AutoScroll = True
        Me.panelClassificationFire.BackColor = System.Drawing.Color.White
        Me.panelClassificationFire.Location = New System.Drawing.Point(665, 41)
        Me.panelClassificationFire.Name = "panelClassificationFire"
        Me.panelClassificationFire.Size = New System.Drawing.Size(177, 478)
        Me.panelClassificationFire.TabIndex = 128
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.EditToolStripMenuItem, Me.WhatToDrawToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(858, 24)
        Me.MenuStrip1.TabIndex = 112
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(13, 522)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 114
        Me.Label1.Tag = "gross"
        Me.Label1.Text = "Gross Section"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(119, 522)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 113
        Me.Label2.Tag = "n"
        Me.Label2.Text = "Effective N"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(10, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(646, 478)
        Me.PictureBox1.TabIndex = 111
        Me.PictureBox1.TabStop = False
        '
        'picSelectN
        '
        Me.picSelectN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectN.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectN.Location = New System.Drawing.Point(116, 519)
        Me.picSelectN.Name = "picSelectN"
        Me.picSelectN.Size = New System.Drawing.Size(106, 29)
        Me.picSelectN.TabIndex = 120
        Me.picSelectN.TabStop = False
        '
        'picSelectGross
        '
        Me.picSelectGross.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectGross.BackColor = System.Drawing.Color.White
        Me.picSelectGross.Location = New System.Drawing.Point(10, 519)
        Me.picSelectGross.Name = "picSelectGross"
        Me.picSelectGross.Size = New System.Drawing.Size(106, 29)
        Me.picSelectGross.TabIndex = 119
        Me.picSelectGross.TabStop = False
        '
        'picSelectMz
        '
        Me.picSelectMz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectMz.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectMz.Location = New System.Drawing.Point(328, 519)
        Me.picSelectMz.Name = "picSelectMz"
        Me.picSelectMz.Size = New System.Drawing.Size(106, 29)
        Me.picSelectMz.TabIndex = 122
        Me.picSelectMz.TabStop = False
        '
        'picSelectMy
        '
        Me.picSelectMy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picSelectMy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picSelectMy.Location = New System.Drawing.Point(222, 519)
        Me.picSelectMy.Name = "picSelectMy"
        Me.picSelectMy.Size = New System.Drawing.Size(106, 29)
        Me.picSelectMy.TabIndex = 121
        Me.picSelectMy.TabStop = False
        '
        'lblClassFire
        '
        Me.lblClassFire.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClassFire.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblClassFire.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblClassFire.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassFire.ForeColor = System.Drawing.Color.Black
        Me.lblClassFire.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblClassFire.Location = New System.Drawing.Point(752, 519)
        Me.lblClassFire.Name = "lblClassFire"
        Me.lblClassFire.Size = New System.Drawing.Size(88, 25)
        Me.lblClassFire.TabIndex = 131
        Me.lblClassFire.Tag = "classfire"
        Me.lblClassFire.Text = "Classification (fire)"
        Me.lblClassFire.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblClassFire.Visible = False
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.Location = New System.Drawing.Point(554, 522)
        Me.TrackBar1.Maximum = 350
        Me.TrackBar1.Minimum = 150
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(100, 45)
        Me.TrackBar1.TabIndex = 118
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.Value = 200
        Me.TrackBar1.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(331, 522)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 115
        Me.Label4.Tag = "mz"
        Me.Label4.Text = "Effective Mz"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(225, 522)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 116
        Me.Label3.Tag = "my"
        Me.Label3.Text = "Effective My"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelWeffZ
        '
        Me.PanelWeffZ.Controls.Add(Me.Panel1)
        Me.PanelWeffZ.Controls.Add(Me.Label8)
        Me.PanelWeffZ.Controls.Add(Me.Label14)
        Me.PanelWeffZ.Controls.Add(Me.Label17)
        Me.PanelWeffZ.Controls.Add(Me.Panel6)
        Me.PanelWeffZ.Location = New System.Drawing.Point(364, 232)
        Me.PanelWeffZ.Name = "PanelWeffZ"
        Me.PanelWeffZ.Size = New System.Drawing.Size(279, 229)
        Me.PanelWeffZ.TabIndex = 109
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.CcLabel20)
        Me.Panel1.Controls.Add(Me.CcLabel22)
        Me.Panel1.Controls.Add(Me.CcLabel23)
        Me.Panel1.Controls.Add(Me.CcLabel26)
        Me.Panel1.Controls.Add(Me.CcLabel27)
        Me.Panel1.Controls.Add(Me.CcLabel29)
        Me.Panel1.Controls.Add(Me.CcLabel34)
        Me.Panel1.Controls.Add(Me.CcLabel45)
        Me.Panel1.Controls.Add(Me.CcLabel56)
        Me.Panel1.Controls.Add(Me.CcLabel67)
        Me.Panel1.Controls.Add(Me.CcLabel68)
        Me.Panel1.Controls.Add(Me.CcLabel69)
        Me.Panel1.Controls.Add(Me.CcLabel70)
        Me.Panel1.Controls.Add(Me.CcLabel71)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.TextBox9)
        Me.Panel1.Location = New System.Drawing.Point(149, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(112, 173)
        Me.Panel1.TabIndex = 110
        '
        'CcLabel20
        '
        Me.CcLabel20.AutoSize = True
        Me.CcLabel20.Dimensions.Location = New System.Drawing.Point(81, 145)
        Me.CcLabel20.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel20.Location = New System.Drawing.Point(81, 145)
        Me.CcLabel20.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel20.Name = "CcLabel20"
        Me.CcLabel20.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel20.TabIndex = 167
        Me.CcLabel20.Text = "mm"
        Me.CcLabel20.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel22
        '
        Me.CcLabel22.AutoSize = True
        Me.CcLabel22.Dimensions.Location = New System.Drawing.Point(0, 148)
        Me.CcLabel22.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel22.Location = New System.Drawing.Point(0, 148)
        Me.CcLabel22.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel22.Name = "CcLabel22"
        Me.CcLabel22.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel22.TabIndex = 166
        Me.CcLabel22.Text = "b<sub>e2</sub> ="
        Me.CcLabel22.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel23
        '
        Me.CcLabel23.AutoSize = True
        Me.CcLabel23.Dimensions.Location = New System.Drawing.Point(80, 129)
        Me.CcLabel23.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel23.Location = New System.Drawing.Point(80, 129)
        Me.CcLabel23.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel23.Name = "CcLabel23"
        Me.CcLabel23.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel23.TabIndex = 165
        Me.CcLabel23.Text = "mm"
        Me.CcLabel23.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel26
        '
        Me.CcLabel26.AutoSize = True
        Me.CcLabel26.Dimensions.Location = New System.Drawing.Point(0, 131)
        Me.CcLabel26.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel26.Location = New System.Drawing.Point(0, 131)
        Me.CcLabel26.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel26.Name = "CcLabel26"
        Me.CcLabel26.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel26.TabIndex = 164
        Me.CcLabel26.Text = "b<sub>e1</sub> ="
        Me.CcLabel26.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel27
        '
        Me.CcLabel27.AutoSize = True
        Me.CcLabel27.Dimensions.Location = New System.Drawing.Point(80, 111)
        Me.CcLabel27.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel27.Location = New System.Drawing.Point(80, 111)
        Me.CcLabel27.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel27.Name = "CcLabel27"
        Me.CcLabel27.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel27.TabIndex = 163
        Me.CcLabel27.Text = "mm"
        Me.CcLabel27.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel29
        '
        Me.CcLabel29.AutoSize = True
        Me.CcLabel29.Dimensions.Location = New System.Drawing.Point(81, 26)
        Me.CcLabel29.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel29.Location = New System.Drawing.Point(81, 26)
        Me.CcLabel29.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel29.Name = "CcLabel29"
        Me.CcLabel29.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel29.TabIndex = 157
        Me.CcLabel29.Text = "mm"
        Me.CcLabel29.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel34
        '
        Me.CcLabel34.AutoSize = True
        Me.CcLabel34.Dimensions.Location = New System.Drawing.Point(81, 9)
        Me.CcLabel34.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel34.Location = New System.Drawing.Point(81, 9)
        Me.CcLabel34.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel34.Name = "CcLabel34"
        Me.CcLabel34.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel34.TabIndex = 155
        Me.CcLabel34.Text = "mm"
        Me.CcLabel34.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel45
        '
        Me.CcLabel45.AutoSize = True
        Me.CcLabel45.Dimensions.Location = New System.Drawing.Point(6, 114)
        Me.CcLabel45.Dimensions.MySize = New System.Drawing.Size(26, 18)
        Me.CcLabel45.Location = New System.Drawing.Point(6, 114)
        Me.CcLabel45.MinimumSize = New System.Drawing.Size(23, 18)
        Me.CcLabel45.Name = "CcLabel45"
        Me.CcLabel45.Size = New System.Drawing.Size(26, 18)
        Me.CcLabel45.TabIndex = 162
        Me.CcLabel45.Text = "b<sub>c</sub> ="
        Me.CcLabel45.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel56
        '
        Me.CcLabel56.AutoSize = True
        Me.CcLabel56.Dimensions.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel56.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel56.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel56.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel56.Name = "CcLabel56"
        Me.CcLabel56.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel56.TabIndex = 160
        Me.CcLabel56.Text = "<sym>r </sym> ="
        Me.CcLabel56.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel67
        '
        Me.CcLabel67.AutoSize = True
        Me.CcLabel67.Dimensions.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel67.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel67.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel67.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel67.Name = "CcLabel67"
        Me.CcLabel67.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel67.TabIndex = 159
        Me.CcLabel67.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel67.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel68
        '
        Me.CcLabel68.AutoSize = True
        Me.CcLabel68.Dimensions.Location = New System.Drawing.Point(7, 45)
        Me.CcLabel68.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel68.Location = New System.Drawing.Point(7, 45)
        Me.CcLabel68.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel68.Name = "CcLabel68"
        Me.CcLabel68.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel68.TabIndex = 161
        Me.CcLabel68.Text = "<sym>y </sym> ="
        Me.CcLabel68.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel69
        '
        Me.CcLabel69.AutoSize = True
        Me.CcLabel69.Dimensions.Location = New System.Drawing.Point(14, 28)
        Me.CcLabel69.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel69.Location = New System.Drawing.Point(14, 28)
        Me.CcLabel69.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel69.Name = "CcLabel69"
        Me.CcLabel69.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel69.TabIndex = 156
        Me.CcLabel69.Text = "t ="
        Me.CcLabel69.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel70
        '
        Me.CcLabel70.AutoSize = True
        Me.CcLabel70.Dimensions.Location = New System.Drawing.Point(11, 11)
        Me.CcLabel70.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel70.Location = New System.Drawing.Point(11, 11)
        Me.CcLabel70.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel70.Name = "CcLabel70"
        Me.CcLabel70.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel70.TabIndex = 154
        Me.CcLabel70.Text = "b ="
        Me.CcLabel70.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel71
        '
        Me.CcLabel71.AutoSize = True
        Me.CcLabel71.Dimensions.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel71.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel71.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel71.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel71.Name = "CcLabel71"
        Me.CcLabel71.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel71.TabIndex = 158
        Me.CcLabel71.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel71.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, -2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "_"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(28, 114)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(50, 11)
        Me.TextBox1.TabIndex = 127
        Me.TextBox1.Text = "10000"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(29, 148)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(50, 11)
        Me.TextBox2.TabIndex = 124
        Me.TextBox2.Text = "10000"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(29, 131)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(50, 11)
        Me.TextBox3.TabIndex = 121
        Me.TextBox3.Text = "10000"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "_"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(29, 11)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(50, 11)
        Me.TextBox4.TabIndex = 75
        Me.TextBox4.Text = "10000"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(29, 28)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(50, 11)
        Me.TextBox5.TabIndex = 78
        Me.TextBox5.Text = "10000"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(29, 45)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(50, 11)
        Me.TextBox6.TabIndex = 80
        Me.TextBox6.Text = "10000"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.Location = New System.Drawing.Point(29, 79)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(50, 11)
        Me.TextBox7.TabIndex = 82
        Me.TextBox7.Text = "10000"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(29, 62)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(50, 11)
        Me.TextBox8.TabIndex = 87
        Me.TextBox8.Text = "10000"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.Location = New System.Drawing.Point(28, 96)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(50, 11)
        Me.TextBox9.TabIndex = 89
        Me.TextBox9.Text = "10000"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Location = New System.Drawing.Point(149, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 20)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Flanges"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(11, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(253, 15)
        Me.Label14.TabIndex = 102
        Me.Label14.Text = "For Effective Flexural Modulus - Weff,z"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label17.Location = New System.Drawing.Point(14, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 20)
        Me.Label17.TabIndex = 90
        Me.Label17.Text = "Flanges"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.CcLabel84)
        Me.Panel6.Controls.Add(Me.CcLabel85)
        Me.Panel6.Controls.Add(Me.TextBox12)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.CcLabel19)
        Me.Panel6.Controls.Add(Me.CcLabel80)
        Me.Panel6.Controls.Add(Me.CcLabel79)
        Me.Panel6.Controls.Add(Me.CcLabel18)
        Me.Panel6.Controls.Add(Me.CcLabel73)
        Me.Panel6.Controls.Add(Me.CcLabel76)
        Me.Panel6.Controls.Add(Me.CcLabel72)
        Me.Panel6.Controls.Add(Me.CcLabel81)
        Me.Panel6.Controls.Add(Me.CcLabel78)
        Me.Panel6.Controls.Add(Me.txtMzf_beff)
        Me.Panel6.Controls.Add(Me.lblBar3)
        Me.Panel6.Controls.Add(Me.txtMzf_t)
        Me.Panel6.Controls.Add(Me.txtMzf_b)
        Me.Panel6.Controls.Add(Me.txtMzf_phi)
        Me.Panel6.Controls.Add(Me.txtMzf_ro)
        Me.Panel6.Controls.Add(Me.txtMzf_lambdap)
        Me.Panel6.Controls.Add(Me.txtMzf_ksigma)
        Me.Panel6.Controls.Add(Me.CcLabel77)
        Me.Panel6.Location = New System.Drawing.Point(14, 45)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(112, 173)
        Me.Panel6.TabIndex = 108
        '
        'CcLabel84
        '
        Me.CcLabel84.AutoSize = True
        Me.CcLabel84.Dimensions.Location = New System.Drawing.Point(82, 128)
        Me.CcLabel84.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel84.Location = New System.Drawing.Point(82, 128)
        Me.CcLabel84.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel84.Name = "CcLabel84"
        Me.CcLabel84.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel84.TabIndex = 170
        Me.CcLabel84.Text = "mm"
        Me.CcLabel84.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel85
        '
        Me.CcLabel85.AutoSize = True
        Me.CcLabel85.Dimensions.Location = New System.Drawing.Point(5, 131)
        Me.CcLabel85.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel85.Location = New System.Drawing.Point(5, 131)
        Me.CcLabel85.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel85.Name = "CcLabel85"
        Me.CcLabel85.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel85.TabIndex = 169
        Me.CcLabel85.Text = "b<sub>e2</sub> ="
        Me.CcLabel85.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.Location = New System.Drawing.Point(34, 131)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(50, 11)
        Me.TextBox12.TabIndex = 168
        Me.TextBox12.Text = "10000"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, -2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "_"
        '
        'CcLabel19
        '
        Me.CcLabel19.AutoSize = True
        Me.CcLabel19.Dimensions.Location = New System.Drawing.Point(82, 112)
        Me.CcLabel19.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel19.Location = New System.Drawing.Point(82, 112)
        Me.CcLabel19.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel19.Name = "CcLabel19"
        Me.CcLabel19.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel19.TabIndex = 131
        Me.CcLabel19.Text = "mm"
        Me.CcLabel19.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel80
        '
        Me.CcLabel80.AutoSize = True
        Me.CcLabel80.Dimensions.Location = New System.Drawing.Point(84, 26)
        Me.CcLabel80.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel80.Location = New System.Drawing.Point(84, 26)
        Me.CcLabel80.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel80.Name = "CcLabel80"
        Me.CcLabel80.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel80.TabIndex = 125
        Me.CcLabel80.Text = "mm"
        Me.CcLabel80.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel79
        '
        Me.CcLabel79.AutoSize = True
        Me.CcLabel79.Dimensions.Location = New System.Drawing.Point(84, 9)
        Me.CcLabel79.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel79.Location = New System.Drawing.Point(84, 9)
        Me.CcLabel79.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel79.Name = "CcLabel79"
        Me.CcLabel79.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel79.TabIndex = 123
        Me.CcLabel79.Text = "mm"
        Me.CcLabel79.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel18
        '
        Me.CcLabel18.AutoSize = True
        Me.CcLabel18.Dimensions.Location = New System.Drawing.Point(4, 114)
        Me.CcLabel18.Dimensions.MySize = New System.Drawing.Size(32, 18)
        Me.CcLabel18.Location = New System.Drawing.Point(4, 114)
        Me.CcLabel18.MinimumSize = New System.Drawing.Size(29, 18)
        Me.CcLabel18.Name = "CcLabel18"
        Me.CcLabel18.Size = New System.Drawing.Size(32, 18)
        Me.CcLabel18.TabIndex = 130
        Me.CcLabel18.Text = "b<sub>eff</sub> ="
        Me.CcLabel18.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel73
        '
        Me.CcLabel73.AutoSize = True
        Me.CcLabel73.Dimensions.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel73.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel73.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel73.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel73.Name = "CcLabel73"
        Me.CcLabel73.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel73.TabIndex = 128
        Me.CcLabel73.Text = "<sym>r </sym> ="
        Me.CcLabel73.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel76
        '
        Me.CcLabel76.AutoSize = True
        Me.CcLabel76.Dimensions.Location = New System.Drawing.Point(7, 63)
        Me.CcLabel76.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel76.Location = New System.Drawing.Point(7, 63)
        Me.CcLabel76.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel76.Name = "CcLabel76"
        Me.CcLabel76.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel76.TabIndex = 127
        Me.CcLabel76.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel76.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel72
        '
        Me.CcLabel72.AutoSize = True
        Me.CcLabel72.Dimensions.Location = New System.Drawing.Point(8, 45)
        Me.CcLabel72.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel72.Location = New System.Drawing.Point(8, 45)
        Me.CcLabel72.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel72.Name = "CcLabel72"
        Me.CcLabel72.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel72.TabIndex = 129
        Me.CcLabel72.Text = "<sym>y </sym> ="
        Me.CcLabel72.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel81
        '
        Me.CcLabel81.AutoSize = True
        Me.CcLabel81.Dimensions.Location = New System.Drawing.Point(15, 28)
        Me.CcLabel81.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel81.Location = New System.Drawing.Point(15, 28)
        Me.CcLabel81.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel81.Name = "CcLabel81"
        Me.CcLabel81.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel81.TabIndex = 124
        Me.CcLabel81.Text = "t ="
        Me.CcLabel81.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel78
        '
        Me.CcLabel78.AutoSize = True
        Me.CcLabel78.Dimensions.Location = New System.Drawing.Point(12, 11)
        Me.CcLabel78.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel78.Location = New System.Drawing.Point(12, 11)
        Me.CcLabel78.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel78.Name = "CcLabel78"
        Me.CcLabel78.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel78.TabIndex = 122
        Me.CcLabel78.Text = "c ="
        Me.CcLabel78.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'txtMzf_beff
        '
        Me.txtMzf_beff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_beff.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_beff.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_beff.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_beff.Location = New System.Drawing.Point(34, 113)
        Me.txtMzf_beff.Name = "txtMzf_beff"
        Me.txtMzf_beff.ReadOnly = True
        Me.txtMzf_beff.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_beff.TabIndex = 121
        Me.txtMzf_beff.Text = "10000"
        Me.txtMzf_beff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBar3
        '
        Me.lblBar3.AutoSize = True
        Me.lblBar3.Location = New System.Drawing.Point(4, 68)
        Me.lblBar3.Name = "lblBar3"
        Me.lblBar3.Size = New System.Drawing.Size(13, 13)
        Me.lblBar3.TabIndex = 111
        Me.lblBar3.Text = "_"
        '
        'txtMzf_t
        '
        Me.txtMzf_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_t.Location = New System.Drawing.Point(34, 28)
        Me.txtMzf_t.Name = "txtMzf_t"
        Me.txtMzf_t.ReadOnly = True
        Me.txtMzf_t.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_t.TabIndex = 61
        Me.txtMzf_t.Text = "10000"
        Me.txtMzf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMzf_b
        '
        Me.txtMzf_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_b.Location = New System.Drawing.Point(34, 11)
        Me.txtMzf_b.Name = "txtMzf_b"
        Me.txtMzf_b.ReadOnly = True
        Me.txtMzf_b.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_b.TabIndex = 58
        Me.txtMzf_b.Text = "10000"
        Me.txtMzf_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMzf_phi
        '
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
        '
        'txtMzf_ro
        '
        Me.txtMzf_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMzf_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMzf_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMzf_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMzf_ro.Location = New System.Drawing.Point(34, 96)
        Me.txtMzf_ro.Name = "txtMzf_ro"
        Me.txtMzf_ro.ReadOnly = True
        Me.txtMzf_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtMzf_ro.TabIndex = 72
        Me.txtMzf_ro.Text = "10000"
        Me.txtMzf_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMzf_lambdap
        '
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
        '
        'txtMzf_ksigma
        '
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
        '
        'CcLabel77
        '
        Me.CcLabel77.AutoSize = True
        Me.CcLabel77.Dimensions.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel77.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel77.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel77.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel77.Name = "CcLabel77"
        Me.CcLabel77.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel77.TabIndex = 126
        Me.CcLabel77.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel77.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.CcLabel74)
        Me.Panel3.Controls.Add(Me.CcLabel75)
        Me.Panel3.Controls.Add(Me.TextBox10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.CcLabel9)
        Me.Panel3.Controls.Add(Me.CcLabel37)
        Me.Panel3.Controls.Add(Me.CcLabel36)
        Me.Panel3.Controls.Add(Me.CcLabel8)
        Me.Panel3.Controls.Add(Me.CcLabel25)
        Me.Panel3.Controls.Add(Me.CcLabel31)
        Me.Panel3.Controls.Add(Me.CcLabel3)
        Me.Panel3.Controls.Add(Me.CcLabel38)
        Me.Panel3.Controls.Add(Me.CcLabel35)
        Me.Panel3.Controls.Add(Me.txtNf_beff)
        Me.Panel3.Controls.Add(Me.lblBar4)
        Me.Panel3.Controls.Add(Me.txtNf_b)
        Me.Panel3.Controls.Add(Me.txtNf_ro)
        Me.Panel3.Controls.Add(Me.txtNf_ksigma)
        Me.Panel3.Controls.Add(Me.txtNf_lambdap)
        Me.Panel3.Controls.Add(Me.txtNf_phi)
        Me.Panel3.Controls.Add(Me.txtNf_t)
        Me.Panel3.Controls.Add(Me.CcLabel33)
        Me.Panel3.Location = New System.Drawing.Point(30, 66)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(112, 156)
        Me.Panel3.TabIndex = 105
        '
        'CcLabel74
        '
        Me.CcLabel74.AutoSize = True
        Me.CcLabel74.Dimensions.Location = New System.Drawing.Point(74, 130)
        Me.CcLabel74.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel74.Location = New System.Drawing.Point(74, 130)
        Me.CcLabel74.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel74.Name = "CcLabel74"
        Me.CcLabel74.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel74.TabIndex = 122
        Me.CcLabel74.Text = "mm"
        Me.CcLabel74.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel75
        '
        Me.CcLabel75.AutoSize = True
        Me.CcLabel75.Dimensions.Location = New System.Drawing.Point(0, 132)
        Me.CcLabel75.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel75.Location = New System.Drawing.Point(0, 132)
        Me.CcLabel75.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel75.Name = "CcLabel75"
        Me.CcLabel75.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel75.TabIndex = 121
        Me.CcLabel75.Text = "b<sub>e2</sub> ="
        Me.CcLabel75.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.Location = New System.Drawing.Point(27, 132)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(50, 11)
        Me.TextBox10.TabIndex = 123
        Me.TextBox10.Text = "10000"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, -2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "_"
        '
        'CcLabel9
        '
        Me.CcLabel9.AutoSize = True
        Me.CcLabel9.Dimensions.Location = New System.Drawing.Point(74, 112)
        Me.CcLabel9.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel9.Location = New System.Drawing.Point(74, 112)
        Me.CcLabel9.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel9.Name = "CcLabel9"
        Me.CcLabel9.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel9.TabIndex = 114
        Me.CcLabel9.Text = "mm"
        Me.CcLabel9.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel37
        '
        Me.CcLabel37.AutoSize = True
        Me.CcLabel37.Dimensions.Location = New System.Drawing.Point(75, 29)
        Me.CcLabel37.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel37.Location = New System.Drawing.Point(75, 29)
        Me.CcLabel37.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel37.Name = "CcLabel37"
        Me.CcLabel37.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel37.TabIndex = 60
        Me.CcLabel37.Text = "mm"
        Me.CcLabel37.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel36
        '
        Me.CcLabel36.AutoSize = True
        Me.CcLabel36.Dimensions.Location = New System.Drawing.Point(75, 11)
        Me.CcLabel36.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel36.Location = New System.Drawing.Point(75, 11)
        Me.CcLabel36.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel36.Name = "CcLabel36"
        Me.CcLabel36.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel36.TabIndex = 57
        Me.CcLabel36.Text = "mm"
        Me.CcLabel36.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel8
        '
        Me.CcLabel8.AutoSize = True
        Me.CcLabel8.Dimensions.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel8.Dimensions.MySize = New System.Drawing.Size(32, 18)
        Me.CcLabel8.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel8.MinimumSize = New System.Drawing.Size(29, 18)
        Me.CcLabel8.Name = "CcLabel8"
        Me.CcLabel8.Size = New System.Drawing.Size(32, 18)
        Me.CcLabel8.TabIndex = 113
        Me.CcLabel8.Text = "b<sub>eff</sub> ="
        Me.CcLabel8.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel25
        '
        Me.CcLabel25.AutoSize = True
        Me.CcLabel25.Dimensions.Location = New System.Drawing.Point(7, 97)
        Me.CcLabel25.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel25.Location = New System.Drawing.Point(7, 97)
        Me.CcLabel25.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel25.Name = "CcLabel25"
        Me.CcLabel25.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel25.TabIndex = 69
        Me.CcLabel25.Text = "<sym>r </sym> ="
        Me.CcLabel25.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel31
        '
        Me.CcLabel31.AutoSize = True
        Me.CcLabel31.Dimensions.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel31.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel31.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel31.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel31.Name = "CcLabel31"
        Me.CcLabel31.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel31.TabIndex = 64
        Me.CcLabel31.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel31.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel3
        '
        Me.CcLabel3.AutoSize = True
        Me.CcLabel3.Dimensions.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel3.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel3.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel3.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel3.Name = "CcLabel3"
        Me.CcLabel3.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel3.TabIndex = 71
        Me.CcLabel3.Text = "<sym>y </sym> ="
        Me.CcLabel3.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel38
        '
        Me.CcLabel38.AutoSize = True
        Me.CcLabel38.Dimensions.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel38.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel38.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel38.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel38.Name = "CcLabel38"
        Me.CcLabel38.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel38.TabIndex = 59
        Me.CcLabel38.Text = "t ="
        Me.CcLabel38.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel35
        '
        Me.CcLabel35.AutoSize = True
        Me.CcLabel35.Dimensions.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel35.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel35.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel35.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel35.Name = "CcLabel35"
        Me.CcLabel35.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel35.TabIndex = 56
        Me.CcLabel35.Text = "c ="
        Me.CcLabel35.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'txtNf_beff
        '
        Me.txtNf_beff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_beff.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_beff.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_beff.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_beff.Location = New System.Drawing.Point(27, 114)
        Me.txtNf_beff.Name = "txtNf_beff"
        Me.txtNf_beff.ReadOnly = True
        Me.txtNf_beff.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_beff.TabIndex = 115
        Me.txtNf_beff.Text = "10000"
        Me.txtNf_beff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBar4
        '
        Me.lblBar4.AutoSize = True
        Me.lblBar4.Location = New System.Drawing.Point(4, 68)
        Me.lblBar4.Name = "lblBar4"
        Me.lblBar4.Size = New System.Drawing.Size(13, 13)
        Me.lblBar4.TabIndex = 112
        Me.lblBar4.Text = "_"
        '
        'txtNf_b
        '
        Me.txtNf_b.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtNf_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_b.Location = New System.Drawing.Point(29, 11)
        Me.txtNf_b.Name = "txtNf_b"
        Me.txtNf_b.ReadOnly = True
        Me.txtNf_b.Size = New System.Drawing.Size(47, 11)
        Me.txtNf_b.TabIndex = 58
        Me.txtNf_b.Text = "10000"
        Me.txtNf_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf_ro
        '
        Me.txtNf_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_ro.Location = New System.Drawing.Point(27, 97)
        Me.txtNf_ro.Name = "txtNf_ro"
        Me.txtNf_ro.ReadOnly = True
        Me.txtNf_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_ro.TabIndex = 72
        Me.txtNf_ro.Text = "10000"
        Me.txtNf_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf_ksigma
        '
        Me.txtNf_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_ksigma.Location = New System.Drawing.Point(28, 63)
        Me.txtNf_ksigma.Name = "txtNf_ksigma"
        Me.txtNf_ksigma.ReadOnly = True
        Me.txtNf_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_ksigma.TabIndex = 70
        Me.txtNf_ksigma.Text = "10000"
        Me.txtNf_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf_lambdap
        '
        Me.txtNf_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_lambdap.Location = New System.Drawing.Point(27, 80)
        Me.txtNf_lambdap.Name = "txtNf_lambdap"
        Me.txtNf_lambdap.ReadOnly = True
        Me.txtNf_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_lambdap.TabIndex = 65
        Me.txtNf_lambdap.Text = "10000"
        Me.txtNf_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf_phi
        '
        Me.txtNf_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_phi.Location = New System.Drawing.Point(28, 46)
        Me.txtNf_phi.Name = "txtNf_phi"
        Me.txtNf_phi.ReadOnly = True
        Me.txtNf_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_phi.TabIndex = 63
        Me.txtNf_phi.Text = "10000"
        Me.txtNf_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf_t
        '
        Me.txtNf_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf_t.Location = New System.Drawing.Point(28, 29)
        Me.txtNf_t.Name = "txtNf_t"
        Me.txtNf_t.ReadOnly = True
        Me.txtNf_t.Size = New System.Drawing.Size(50, 11)
        Me.txtNf_t.TabIndex = 61
        Me.txtNf_t.Text = "10000"
        Me.txtNf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CcLabel33
        '
        Me.CcLabel33.AutoSize = True
        Me.CcLabel33.Dimensions.Location = New System.Drawing.Point(4, 80)
        Me.CcLabel33.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel33.Location = New System.Drawing.Point(4, 80)
        Me.CcLabel33.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel33.Name = "CcLabel33"
        Me.CcLabel33.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel33.TabIndex = 62
        Me.CcLabel33.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel33.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label21.Location = New System.Drawing.Point(30, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 20)
        Me.Label21.TabIndex = 90
        Me.Label21.Text = "Flanges"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label20.Location = New System.Drawing.Point(30, 257)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 20)
        Me.Label20.TabIndex = 90
        Me.Label20.Text = "Flange"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label18.Location = New System.Drawing.Point(205, 257)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 20)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Web"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(27, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(156, 15)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "For Effective Area - Aeff"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(27, 232)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(248, 15)
        Me.Label15.TabIndex = 101
        Me.Label15.Text = "For Effective Section Modulus - Weff,y"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.CcLabel82)
        Me.Panel4.Controls.Add(Me.CcLabel83)
        Me.Panel4.Controls.Add(Me.TextBox11)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.CcLabel11)
        Me.Panel4.Controls.Add(Me.CcLabel60)
        Me.Panel4.Controls.Add(Me.CcLabel59)
        Me.Panel4.Controls.Add(Me.CcLabel10)
        Me.Panel4.Controls.Add(Me.CcLabel53)
        Me.Panel4.Controls.Add(Me.CcLabe56)
        Me.Panel4.Controls.Add(Me.CcLabel52)
        Me.Panel4.Controls.Add(Me.CcLabel61)
        Me.Panel4.Controls.Add(Me.CcLabel58)
        Me.Panel4.Controls.Add(Me.txtMyf_beff)
        Me.Panel4.Controls.Add(Me.lblBar2)
        Me.Panel4.Controls.Add(Me.txtMyf_b)
        Me.Panel4.Controls.Add(Me.txtMyf_t)
        Me.Panel4.Controls.Add(Me.txtMyf_phi)
        Me.Panel4.Controls.Add(Me.txtMyf_lambdap)
        Me.Panel4.Controls.Add(Me.txtMyf_ksigma)
        Me.Panel4.Controls.Add(Me.txtMyf_ro)
        Me.Panel4.Controls.Add(Me.CcLabel57)
        Me.Panel4.Location = New System.Drawing.Point(30, 277)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(112, 173)
        Me.Panel4.TabIndex = 106
        '
        'CcLabel82
        '
        Me.CcLabel82.AutoSize = True
        Me.CcLabel82.Dimensions.Location = New System.Drawing.Point(77, 131)
        Me.CcLabel82.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel82.Location = New System.Drawing.Point(77, 131)
        Me.CcLabel82.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel82.Name = "CcLabel82"
        Me.CcLabel82.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel82.TabIndex = 132
        Me.CcLabel82.Text = "mm"
        Me.CcLabel82.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel83
        '
        Me.CcLabel83.AutoSize = True
        Me.CcLabel83.Dimensions.Location = New System.Drawing.Point(-1, 132)
        Me.CcLabel83.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel83.Location = New System.Drawing.Point(-1, 132)
        Me.CcLabel83.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel83.Name = "CcLabel83"
        Me.CcLabel83.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel83.TabIndex = 131
        Me.CcLabel83.Text = "b<sub>e2</sub> ="
        Me.CcLabel83.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.Location = New System.Drawing.Point(29, 132)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(50, 11)
        Me.TextBox11.TabIndex = 130
        Me.TextBox11.Text = "10000"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, -1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 129
        Me.Label10.Text = "_"
        '
        'CcLabel11
        '
        Me.CcLabel11.AutoSize = True
        Me.CcLabel11.Dimensions.Location = New System.Drawing.Point(78, 113)
        Me.CcLabel11.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel11.Location = New System.Drawing.Point(78, 113)
        Me.CcLabel11.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel11.Name = "CcLabel11"
        Me.CcLabel11.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel11.TabIndex = 128
        Me.CcLabel11.Text = "mm"
        Me.CcLabel11.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel60
        '
        Me.CcLabel60.AutoSize = True
        Me.CcLabel60.Dimensions.Location = New System.Drawing.Point(78, 26)
        Me.CcLabel60.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel60.Location = New System.Drawing.Point(78, 26)
        Me.CcLabel60.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel60.Name = "CcLabel60"
        Me.CcLabel60.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel60.TabIndex = 122
        Me.CcLabel60.Text = "mm"
        Me.CcLabel60.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel59
        '
        Me.CcLabel59.AutoSize = True
        Me.CcLabel59.Dimensions.Location = New System.Drawing.Point(78, 9)
        Me.CcLabel59.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel59.Location = New System.Drawing.Point(78, 9)
        Me.CcLabel59.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel59.Name = "CcLabel59"
        Me.CcLabel59.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel59.TabIndex = 120
        Me.CcLabel59.Text = "mm"
        Me.CcLabel59.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel10
        '
        Me.CcLabel10.AutoSize = True
        Me.CcLabel10.Dimensions.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel10.Dimensions.MySize = New System.Drawing.Size(32, 18)
        Me.CcLabel10.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel10.MinimumSize = New System.Drawing.Size(29, 18)
        Me.CcLabel10.Name = "CcLabel10"
        Me.CcLabel10.Size = New System.Drawing.Size(32, 18)
        Me.CcLabel10.TabIndex = 127
        Me.CcLabel10.Text = "b<sub>eff</sub> ="
        Me.CcLabel10.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel53
        '
        Me.CcLabel53.AutoSize = True
        Me.CcLabel53.Dimensions.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel53.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel53.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel53.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel53.Name = "CcLabel53"
        Me.CcLabel53.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel53.TabIndex = 125
        Me.CcLabel53.Text = "<sym>r </sym> ="
        Me.CcLabel53.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabe56
        '
        Me.CcLabe56.AutoSize = True
        Me.CcLabe56.Dimensions.Location = New System.Drawing.Point(6, 62)
        Me.CcLabe56.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabe56.Location = New System.Drawing.Point(6, 62)
        Me.CcLabe56.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabe56.Name = "CcLabe56"
        Me.CcLabe56.Size = New System.Drawing.Size(26, 17)
        Me.CcLabe56.TabIndex = 124
        Me.CcLabe56.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabe56.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel52
        '
        Me.CcLabel52.AutoSize = True
        Me.CcLabel52.Dimensions.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel52.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel52.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel52.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel52.Name = "CcLabel52"
        Me.CcLabel52.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel52.TabIndex = 126
        Me.CcLabel52.Text = "<sym>y </sym> ="
        Me.CcLabel52.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel61
        '
        Me.CcLabel61.AutoSize = True
        Me.CcLabel61.Dimensions.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel61.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel61.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel61.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel61.Name = "CcLabel61"
        Me.CcLabel61.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel61.TabIndex = 121
        Me.CcLabel61.Text = "t ="
        Me.CcLabel61.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel58
        '
        Me.CcLabel58.AutoSize = True
        Me.CcLabel58.Dimensions.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel58.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel58.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel58.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel58.Name = "CcLabel58"
        Me.CcLabel58.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel58.TabIndex = 119
        Me.CcLabel58.Text = "c ="
        Me.CcLabel58.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'txtMyf_beff
        '
        Me.txtMyf_beff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_beff.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_beff.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_beff.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_beff.Location = New System.Drawing.Point(30, 114)
        Me.txtMyf_beff.Name = "txtMyf_beff"
        Me.txtMyf_beff.ReadOnly = True
        Me.txtMyf_beff.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_beff.TabIndex = 118
        Me.txtMyf_beff.Text = "10000"
        Me.txtMyf_beff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBar2
        '
        Me.lblBar2.AutoSize = True
        Me.lblBar2.BackColor = System.Drawing.Color.Transparent
        Me.lblBar2.Location = New System.Drawing.Point(4, 68)
        Me.lblBar2.Name = "lblBar2"
        Me.lblBar2.Size = New System.Drawing.Size(13, 13)
        Me.lblBar2.TabIndex = 111
        Me.lblBar2.Text = "_"
        '
        'txtMyf_b
        '
        Me.txtMyf_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_b.Location = New System.Drawing.Point(29, 11)
        Me.txtMyf_b.Name = "txtMyf_b"
        Me.txtMyf_b.ReadOnly = True
        Me.txtMyf_b.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_b.TabIndex = 58
        Me.txtMyf_b.Text = "10000"
        Me.txtMyf_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyf_t
        '
        Me.txtMyf_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_t.Location = New System.Drawing.Point(30, 28)
        Me.txtMyf_t.Name = "txtMyf_t"
        Me.txtMyf_t.ReadOnly = True
        Me.txtMyf_t.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_t.TabIndex = 61
        Me.txtMyf_t.Text = "10000"
        Me.txtMyf_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyf_phi
        '
        Me.txtMyf_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_phi.Location = New System.Drawing.Point(29, 45)
        Me.txtMyf_phi.Name = "txtMyf_phi"
        Me.txtMyf_phi.ReadOnly = True
        Me.txtMyf_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_phi.TabIndex = 63
        Me.txtMyf_phi.Text = "10000"
        Me.txtMyf_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyf_lambdap
        '
        Me.txtMyf_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_lambdap.Location = New System.Drawing.Point(30, 79)
        Me.txtMyf_lambdap.Name = "txtMyf_lambdap"
        Me.txtMyf_lambdap.ReadOnly = True
        Me.txtMyf_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_lambdap.TabIndex = 65
        Me.txtMyf_lambdap.Text = "10000"
        Me.txtMyf_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyf_ksigma
        '
        Me.txtMyf_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_ksigma.Location = New System.Drawing.Point(30, 62)
        Me.txtMyf_ksigma.Name = "txtMyf_ksigma"
        Me.txtMyf_ksigma.ReadOnly = True
        Me.txtMyf_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_ksigma.TabIndex = 70
        Me.txtMyf_ksigma.Text = "10000"
        Me.txtMyf_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyf_ro
        '
        Me.txtMyf_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyf_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyf_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyf_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyf_ro.Location = New System.Drawing.Point(30, 96)
        Me.txtMyf_ro.Name = "txtMyf_ro"
        Me.txtMyf_ro.ReadOnly = True
        Me.txtMyf_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtMyf_ro.TabIndex = 72
        Me.txtMyf_ro.Text = "10000"
        Me.txtMyf_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CcLabel57
        '
        Me.CcLabel57.AutoSize = True
        Me.CcLabel57.Dimensions.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel57.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel57.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel57.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel57.Name = "CcLabel57"
        Me.CcLabel57.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel57.TabIndex = 123
        Me.CcLabel57.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel57.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.CcLabel13)
        Me.Panel5.Controls.Add(Me.CcLabel12)
        Me.Panel5.Controls.Add(Me.CcLabel15)
        Me.Panel5.Controls.Add(Me.CcLabel14)
        Me.Panel5.Controls.Add(Me.CcLabel17)
        Me.Panel5.Controls.Add(Me.CcLabel50)
        Me.Panel5.Controls.Add(Me.CcLabel49)
        Me.Panel5.Controls.Add(Me.CcLabel16)
        Me.Panel5.Controls.Add(Me.CcLabel43)
        Me.Panel5.Controls.Add(Me.CcLabel46)
        Me.Panel5.Controls.Add(Me.CcLabel42)
        Me.Panel5.Controls.Add(Me.CcLabel51)
        Me.Panel5.Controls.Add(Me.CcLabel48)
        Me.Panel5.Controls.Add(Me.CcLabel47)
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.txtMyw_bc)
        Me.Panel5.Controls.Add(Me.txtMyw_be2)
        Me.Panel5.Controls.Add(Me.txtMyw_be1)
        Me.Panel5.Controls.Add(Me.lblBar1)
        Me.Panel5.Controls.Add(Me.txtMyw_b)
        Me.Panel5.Controls.Add(Me.txtMyw_t)
        Me.Panel5.Controls.Add(Me.txtMyw_phi)
        Me.Panel5.Controls.Add(Me.txtMyw_lambdap)
        Me.Panel5.Controls.Add(Me.txtMyw_ksigma)
        Me.Panel5.Controls.Add(Me.txtMyw_ro)
        Me.Panel5.Location = New System.Drawing.Point(205, 277)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(112, 173)
        Me.Panel5.TabIndex = 107
        '
        'CcLabel13
        '
        Me.CcLabel13.AutoSize = True
        Me.CcLabel13.Dimensions.Location = New System.Drawing.Point(84, 145)
        Me.CcLabel13.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel13.Location = New System.Drawing.Point(84, 145)
        Me.CcLabel13.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel13.Name = "CcLabel13"
        Me.CcLabel13.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel13.TabIndex = 167
        Me.CcLabel13.Text = "mm"
        Me.CcLabel13.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel12
        '
        Me.CcLabel12.AutoSize = True
        Me.CcLabel12.Dimensions.Location = New System.Drawing.Point(0, 148)
        Me.CcLabel12.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel12.Location = New System.Drawing.Point(0, 148)
        Me.CcLabel12.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel12.Name = "CcLabel12"
        Me.CcLabel12.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel12.TabIndex = 166
        Me.CcLabel12.Text = "b<sub>e2</sub> ="
        Me.CcLabel12.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel15
        '
        Me.CcLabel15.AutoSize = True
        Me.CcLabel15.Dimensions.Location = New System.Drawing.Point(81, 129)
        Me.CcLabel15.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel15.Location = New System.Drawing.Point(81, 129)
        Me.CcLabel15.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel15.Name = "CcLabel15"
        Me.CcLabel15.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel15.TabIndex = 165
        Me.CcLabel15.Text = "mm"
        Me.CcLabel15.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel14
        '
        Me.CcLabel14.AutoSize = True
        Me.CcLabel14.Dimensions.Location = New System.Drawing.Point(0, 131)
        Me.CcLabel14.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel14.Location = New System.Drawing.Point(0, 131)
        Me.CcLabel14.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel14.Name = "CcLabel14"
        Me.CcLabel14.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel14.TabIndex = 164
        Me.CcLabel14.Text = "b<sub>e1</sub> ="
        Me.CcLabel14.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel17
        '
        Me.CcLabel17.AutoSize = True
        Me.CcLabel17.Dimensions.Location = New System.Drawing.Point(80, 111)
        Me.CcLabel17.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel17.Location = New System.Drawing.Point(80, 111)
        Me.CcLabel17.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel17.Name = "CcLabel17"
        Me.CcLabel17.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel17.TabIndex = 163
        Me.CcLabel17.Text = "mm"
        Me.CcLabel17.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel50
        '
        Me.CcLabel50.AutoSize = True
        Me.CcLabel50.Dimensions.Location = New System.Drawing.Point(81, 26)
        Me.CcLabel50.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel50.Location = New System.Drawing.Point(81, 26)
        Me.CcLabel50.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel50.Name = "CcLabel50"
        Me.CcLabel50.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel50.TabIndex = 157
        Me.CcLabel50.Text = "mm"
        Me.CcLabel50.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel49
        '
        Me.CcLabel49.AutoSize = True
        Me.CcLabel49.Dimensions.Location = New System.Drawing.Point(81, 9)
        Me.CcLabel49.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel49.Location = New System.Drawing.Point(81, 9)
        Me.CcLabel49.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel49.Name = "CcLabel49"
        Me.CcLabel49.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel49.TabIndex = 155
        Me.CcLabel49.Text = "mm"
        Me.CcLabel49.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel16
        '
        Me.CcLabel16.AutoSize = True
        Me.CcLabel16.Dimensions.Location = New System.Drawing.Point(6, 114)
        Me.CcLabel16.Dimensions.MySize = New System.Drawing.Size(26, 18)
        Me.CcLabel16.Location = New System.Drawing.Point(6, 114)
        Me.CcLabel16.MinimumSize = New System.Drawing.Size(23, 18)
        Me.CcLabel16.Name = "CcLabel16"
        Me.CcLabel16.Size = New System.Drawing.Size(26, 18)
        Me.CcLabel16.TabIndex = 162
        Me.CcLabel16.Text = "b<sub>c</sub> ="
        Me.CcLabel16.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel43
        '
        Me.CcLabel43.AutoSize = True
        Me.CcLabel43.Dimensions.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel43.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel43.Location = New System.Drawing.Point(7, 96)
        Me.CcLabel43.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel43.Name = "CcLabel43"
        Me.CcLabel43.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel43.TabIndex = 160
        Me.CcLabel43.Text = "<sym>r </sym> ="
        Me.CcLabel43.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel46
        '
        Me.CcLabel46.AutoSize = True
        Me.CcLabel46.Dimensions.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel46.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel46.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel46.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel46.Name = "CcLabel46"
        Me.CcLabel46.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel46.TabIndex = 159
        Me.CcLabel46.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel46.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel42
        '
        Me.CcLabel42.AutoSize = True
        Me.CcLabel42.Dimensions.Location = New System.Drawing.Point(7, 45)
        Me.CcLabel42.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel42.Location = New System.Drawing.Point(7, 45)
        Me.CcLabel42.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel42.Name = "CcLabel42"
        Me.CcLabel42.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel42.TabIndex = 161
        Me.CcLabel42.Text = "<sym>y </sym> ="
        Me.CcLabel42.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel51
        '
        Me.CcLabel51.AutoSize = True
        Me.CcLabel51.Dimensions.Location = New System.Drawing.Point(14, 28)
        Me.CcLabel51.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel51.Location = New System.Drawing.Point(14, 28)
        Me.CcLabel51.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel51.Name = "CcLabel51"
        Me.CcLabel51.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel51.TabIndex = 156
        Me.CcLabel51.Text = "t ="
        Me.CcLabel51.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel48
        '
        Me.CcLabel48.AutoSize = True
        Me.CcLabel48.Dimensions.Location = New System.Drawing.Point(11, 11)
        Me.CcLabel48.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel48.Location = New System.Drawing.Point(11, 11)
        Me.CcLabel48.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel48.Name = "CcLabel48"
        Me.CcLabel48.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel48.TabIndex = 154
        Me.CcLabel48.Text = "b ="
        Me.CcLabel48.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel47
        '
        Me.CcLabel47.AutoSize = True
        Me.CcLabel47.Dimensions.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel47.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel47.Location = New System.Drawing.Point(4, 79)
        Me.CcLabel47.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel47.Name = "CcLabel47"
        Me.CcLabel47.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel47.TabIndex = 158
        Me.CcLabel47.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel47.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, -2)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 128
        Me.Label23.Text = "_"
        '
        'txtMyw_bc
        '
        Me.txtMyw_bc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_bc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_bc.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_bc.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_bc.Location = New System.Drawing.Point(28, 114)
        Me.txtMyw_bc.Name = "txtMyw_bc"
        Me.txtMyw_bc.ReadOnly = True
        Me.txtMyw_bc.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_bc.TabIndex = 127
        Me.txtMyw_bc.Text = "10000"
        Me.txtMyw_bc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyw_be2
        '
        Me.txtMyw_be2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_be2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_be2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_be2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_be2.Location = New System.Drawing.Point(29, 148)
        Me.txtMyw_be2.Name = "txtMyw_be2"
        Me.txtMyw_be2.ReadOnly = True
        Me.txtMyw_be2.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_be2.TabIndex = 124
        Me.txtMyw_be2.Text = "10000"
        Me.txtMyw_be2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyw_be1
        '
        Me.txtMyw_be1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_be1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_be1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_be1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_be1.Location = New System.Drawing.Point(29, 131)
        Me.txtMyw_be1.Name = "txtMyw_be1"
        Me.txtMyw_be1.ReadOnly = True
        Me.txtMyw_be1.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_be1.TabIndex = 121
        Me.txtMyw_be1.Text = "10000"
        Me.txtMyw_be1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBar1
        '
        Me.lblBar1.AutoSize = True
        Me.lblBar1.Location = New System.Drawing.Point(4, 68)
        Me.lblBar1.Name = "lblBar1"
        Me.lblBar1.Size = New System.Drawing.Size(13, 13)
        Me.lblBar1.TabIndex = 110
        Me.lblBar1.Text = "_"
        '
        'txtMyw_b
        '
        Me.txtMyw_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_b.Location = New System.Drawing.Point(29, 11)
        Me.txtMyw_b.Name = "txtMyw_b"
        Me.txtMyw_b.ReadOnly = True
        Me.txtMyw_b.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_b.TabIndex = 75
        Me.txtMyw_b.Text = "10000"
        Me.txtMyw_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyw_t
        '
        Me.txtMyw_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_t.Location = New System.Drawing.Point(29, 28)
        Me.txtMyw_t.Name = "txtMyw_t"
        Me.txtMyw_t.ReadOnly = True
        Me.txtMyw_t.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_t.TabIndex = 78
        Me.txtMyw_t.Text = "10000"
        Me.txtMyw_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyw_phi
        '
        Me.txtMyw_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_phi.Location = New System.Drawing.Point(29, 45)
        Me.txtMyw_phi.Name = "txtMyw_phi"
        Me.txtMyw_phi.ReadOnly = True
        Me.txtMyw_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_phi.TabIndex = 80
        Me.txtMyw_phi.Text = "10000"
        Me.txtMyw_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyw_lambdap
        '
        Me.txtMyw_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_lambdap.Location = New System.Drawing.Point(29, 79)
        Me.txtMyw_lambdap.Name = "txtMyw_lambdap"
        Me.txtMyw_lambdap.ReadOnly = True
        Me.txtMyw_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_lambdap.TabIndex = 82
        Me.txtMyw_lambdap.Text = "10000"
        Me.txtMyw_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyw_ksigma
        '
        Me.txtMyw_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_ksigma.Location = New System.Drawing.Point(29, 62)
        Me.txtMyw_ksigma.Name = "txtMyw_ksigma"
        Me.txtMyw_ksigma.ReadOnly = True
        Me.txtMyw_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_ksigma.TabIndex = 87
        Me.txtMyw_ksigma.Text = "10000"
        Me.txtMyw_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMyw_ro
        '
        Me.txtMyw_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtMyw_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMyw_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtMyw_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMyw_ro.Location = New System.Drawing.Point(28, 96)
        Me.txtMyw_ro.Name = "txtMyw_ro"
        Me.txtMyw_ro.ReadOnly = True
        Me.txtMyw_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtMyw_ro.TabIndex = 89
        Me.txtMyw_ro.Text = "10000"
        Me.txtMyw_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Controls.Add(Me.CcLabel21)
        Me.Panel7.Controls.Add(Me.txtEpsilon)
        Me.Panel7.Location = New System.Drawing.Point(514, 16)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(114, 27)
        Me.Panel7.TabIndex = 109
        Me.Panel7.Visible = False
        '
        'CcLabel21
        '
        Me.CcLabel21.AutoSize = True
        Me.CcLabel21.Dimensions.Location = New System.Drawing.Point(15, 7)
        Me.CcLabel21.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel21.Location = New System.Drawing.Point(15, 7)
        Me.CcLabel21.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel21.Name = "CcLabel21"
        Me.CcLabel21.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel21.TabIndex = 56
        Me.CcLabel21.Text = "<sym>e </sym> ="
        Me.CcLabel21.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'txtEpsilon
        '
        Me.txtEpsilon.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtEpsilon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEpsilon.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtEpsilon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEpsilon.Location = New System.Drawing.Point(31, 7)
        Me.txtEpsilon.Name = "txtEpsilon"
        Me.txtEpsilon.ReadOnly = True
        Me.txtEpsilon.Size = New System.Drawing.Size(50, 11)
        Me.txtEpsilon.TabIndex = 58
        Me.txtEpsilon.Text = "10000"
        Me.txtEpsilon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanelLowerFlange
        '
        Me.PanelLowerFlange.Controls.Add(Me.Label25)
        Me.PanelLowerFlange.Controls.Add(Me.Panel10)
        Me.PanelLowerFlange.Location = New System.Drawing.Point(364, 37)
        Me.PanelLowerFlange.Name = "PanelLowerFlange"
        Me.PanelLowerFlange.Size = New System.Drawing.Size(139, 189)
        Me.PanelLowerFlange.TabIndex = 110
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Location = New System.Drawing.Point(14, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 20)
        Me.Label25.TabIndex = 91
        Me.Label25.Text = "Lower Flange"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel10.Controls.Add(Me.CcLabel44)
        Me.Panel10.Controls.Add(Me.CcLabel65)
        Me.Panel10.Controls.Add(Me.CcLabel66)
        Me.Panel10.Controls.Add(Me.CcLabel30)
        Me.Panel10.Controls.Add(Me.CcLabel63)
        Me.Panel10.Controls.Add(Me.CcLabel745)
        Me.Panel10.Controls.Add(Me.CcLabel64)
        Me.Panel10.Controls.Add(Me.CcLabel54)
        Me.Panel10.Controls.Add(Me.CcLabel55)
        Me.Panel10.Controls.Add(Me.Label26)
        Me.Panel10.Controls.Add(Me.txtNf2_beff)
        Me.Panel10.Controls.Add(Me.Label27)
        Me.Panel10.Controls.Add(Me.txtNf2_b)
        Me.Panel10.Controls.Add(Me.txtNf2_t)
        Me.Panel10.Controls.Add(Me.txtNf2_phi)
        Me.Panel10.Controls.Add(Me.txtNf2_lambdap)
        Me.Panel10.Controls.Add(Me.txtNf2_ksigma)
        Me.Panel10.Controls.Add(Me.txtNf2_ro)
        Me.Panel10.Controls.Add(Me.CcLabel62)
        Me.Panel10.Location = New System.Drawing.Point(14, 30)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(112, 156)
        Me.Panel10.TabIndex = 104
        '
        'CcLabel44
        '
        Me.CcLabel44.AutoSize = True
        Me.CcLabel44.Dimensions.Location = New System.Drawing.Point(81, 112)
        Me.CcLabel44.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel44.Location = New System.Drawing.Point(81, 112)
        Me.CcLabel44.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel44.Name = "CcLabel44"
        Me.CcLabel44.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel44.TabIndex = 141
        Me.CcLabel44.Text = "mm"
        Me.CcLabel44.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel65
        '
        Me.CcLabel65.AutoSize = True
        Me.CcLabel65.Dimensions.Location = New System.Drawing.Point(81, 27)
        Me.CcLabel65.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel65.Location = New System.Drawing.Point(81, 27)
        Me.CcLabel65.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel65.Name = "CcLabel65"
        Me.CcLabel65.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel65.TabIndex = 135
        Me.CcLabel65.Text = "mm"
        Me.CcLabel65.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel66
        '
        Me.CcLabel66.AutoSize = True
        Me.CcLabel66.Dimensions.Location = New System.Drawing.Point(81, 11)
        Me.CcLabel66.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel66.Location = New System.Drawing.Point(81, 11)
        Me.CcLabel66.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel66.Name = "CcLabel66"
        Me.CcLabel66.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel66.TabIndex = 133
        Me.CcLabel66.Text = "mm"
        Me.CcLabel66.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel30
        '
        Me.CcLabel30.AutoSize = True
        Me.CcLabel30.Dimensions.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel30.Dimensions.MySize = New System.Drawing.Size(32, 18)
        Me.CcLabel30.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel30.MinimumSize = New System.Drawing.Size(29, 18)
        Me.CcLabel30.Name = "CcLabel30"
        Me.CcLabel30.Size = New System.Drawing.Size(32, 18)
        Me.CcLabel30.TabIndex = 140
        Me.CcLabel30.Text = "b<sub>eff</sub> ="
        Me.CcLabel30.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel63
        '
        Me.CcLabel63.AutoSize = True
        Me.CcLabel63.Dimensions.Location = New System.Drawing.Point(6, 97)
        Me.CcLabel63.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel63.Location = New System.Drawing.Point(6, 97)
        Me.CcLabel63.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel63.Name = "CcLabel63"
        Me.CcLabel63.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel63.TabIndex = 138
        Me.CcLabel63.Text = "<sym>r </sym> ="
        Me.CcLabel63.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel745
        '
        Me.CcLabel745.AutoSize = True
        Me.CcLabel745.Dimensions.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel745.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel745.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel745.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel745.Name = "CcLabel745"
        Me.CcLabel745.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel745.TabIndex = 137
        Me.CcLabel745.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel745.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel64
        '
        Me.CcLabel64.AutoSize = True
        Me.CcLabel64.Dimensions.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel64.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel64.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel64.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel64.Name = "CcLabel64"
        Me.CcLabel64.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel64.TabIndex = 139
        Me.CcLabel64.Text = "<sym>y </sym> ="
        Me.CcLabel64.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel54
        '
        Me.CcLabel54.AutoSize = True
        Me.CcLabel54.Dimensions.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel54.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel54.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel54.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel54.Name = "CcLabel54"
        Me.CcLabel54.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel54.TabIndex = 134
        Me.CcLabel54.Text = "t ="
        Me.CcLabel54.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel55
        '
        Me.CcLabel55.AutoSize = True
        Me.CcLabel55.Dimensions.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel55.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel55.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel55.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel55.Name = "CcLabel55"
        Me.CcLabel55.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel55.TabIndex = 132
        Me.CcLabel55.Text = "b ="
        Me.CcLabel55.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(9, -2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 119
        Me.Label26.Text = "_"
        '
        'txtNf2_beff
        '
        Me.txtNf2_beff.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf2_beff.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf2_beff.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf2_beff.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf2_beff.Location = New System.Drawing.Point(29, 114)
        Me.txtNf2_beff.Name = "txtNf2_beff"
        Me.txtNf2_beff.ReadOnly = True
        Me.txtNf2_beff.Size = New System.Drawing.Size(50, 11)
        Me.txtNf2_beff.TabIndex = 115
        Me.txtNf2_beff.Text = "10000"
        Me.txtNf2_beff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 68)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 13)
        Me.Label27.TabIndex = 112
        Me.Label27.Text = "_"
        '
        'txtNf2_b
        '
        Me.txtNf2_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf2_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf2_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf2_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf2_b.Location = New System.Drawing.Point(29, 11)
        Me.txtNf2_b.Name = "txtNf2_b"
        Me.txtNf2_b.ReadOnly = True
        Me.txtNf2_b.Size = New System.Drawing.Size(50, 11)
        Me.txtNf2_b.TabIndex = 75
        Me.txtNf2_b.Text = "10000"
        Me.txtNf2_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf2_t
        '
        Me.txtNf2_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf2_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf2_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf2_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf2_t.Location = New System.Drawing.Point(29, 29)
        Me.txtNf2_t.Name = "txtNf2_t"
        Me.txtNf2_t.ReadOnly = True
        Me.txtNf2_t.Size = New System.Drawing.Size(50, 11)
        Me.txtNf2_t.TabIndex = 78
        Me.txtNf2_t.Text = "10000"
        Me.txtNf2_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf2_phi
        '
        Me.txtNf2_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf2_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf2_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf2_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf2_phi.Location = New System.Drawing.Point(29, 46)
        Me.txtNf2_phi.Name = "txtNf2_phi"
        Me.txtNf2_phi.ReadOnly = True
        Me.txtNf2_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtNf2_phi.TabIndex = 80
        Me.txtNf2_phi.Text = "10000"
        Me.txtNf2_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf2_lambdap
        '
        Me.txtNf2_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf2_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf2_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf2_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf2_lambdap.Location = New System.Drawing.Point(29, 80)
        Me.txtNf2_lambdap.Name = "txtNf2_lambdap"
        Me.txtNf2_lambdap.ReadOnly = True
        Me.txtNf2_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtNf2_lambdap.TabIndex = 82
        Me.txtNf2_lambdap.Text = "10000"
        Me.txtNf2_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf2_ksigma
        '
        Me.txtNf2_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf2_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf2_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf2_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf2_ksigma.Location = New System.Drawing.Point(29, 63)
        Me.txtNf2_ksigma.Name = "txtNf2_ksigma"
        Me.txtNf2_ksigma.ReadOnly = True
        Me.txtNf2_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtNf2_ksigma.TabIndex = 87
        Me.txtNf2_ksigma.Text = "10000"
        Me.txtNf2_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNf2_ro
        '
        Me.txtNf2_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNf2_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNf2_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNf2_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNf2_ro.Location = New System.Drawing.Point(29, 97)
        Me.txtNf2_ro.Name = "txtNf2_ro"
        Me.txtNf2_ro.ReadOnly = True
        Me.txtNf2_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtNf2_ro.TabIndex = 89
        Me.txtNf2_ro.Text = "10000"
        Me.txtNf2_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CcLabel62
        '
        Me.CcLabel62.AutoSize = True
        Me.CcLabel62.Dimensions.Location = New System.Drawing.Point(4, 80)
        Me.CcLabel62.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel62.Location = New System.Drawing.Point(4, 80)
        Me.CcLabel62.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel62.Name = "CcLabel62"
        Me.CcLabel62.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel62.TabIndex = 136
        Me.CcLabel62.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel62.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.CcLabel7)
        Me.Panel2.Controls.Add(Me.CcLabel6)
        Me.Panel2.Controls.Add(Me.CcLabel5)
        Me.Panel2.Controls.Add(Me.CcLabel40)
        Me.Panel2.Controls.Add(Me.CcLabel39)
        Me.Panel2.Controls.Add(Me.CcLabel4)
        Me.Panel2.Controls.Add(Me.CcLabel24)
        Me.Panel2.Controls.Add(Me.CcLabel28)
        Me.Panel2.Controls.Add(Me.CcLabel1)
        Me.Panel2.Controls.Add(Me.CcLabel41)
        Me.Panel2.Controls.Add(Me.CcLabel2)
        Me.Panel2.Controls.Add(Me.CcLabel32)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.txtNw_be2)
        Me.Panel2.Controls.Add(Me.txtNw_be1)
        Me.Panel2.Controls.Add(Me.lblBar5)
        Me.Panel2.Controls.Add(Me.txtNw_b)
        Me.Panel2.Controls.Add(Me.txtNw_t)
        Me.Panel2.Controls.Add(Me.txtNw_phi)
        Me.Panel2.Controls.Add(Me.txtNw_lambdap)
        Me.Panel2.Controls.Add(Me.txtNw_ksigma)
        Me.Panel2.Controls.Add(Me.txtNw_ro)
        Me.Panel2.Location = New System.Drawing.Point(205, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(112, 156)
        Me.Panel2.TabIndex = 104
        '
        'CcLabel7
        '
        Me.CcLabel7.AutoSize = True
        Me.CcLabel7.Dimensions.Location = New System.Drawing.Point(81, 129)
        Me.CcLabel7.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel7.Location = New System.Drawing.Point(81, 129)
        Me.CcLabel7.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel7.Name = "CcLabel7"
        Me.CcLabel7.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel7.TabIndex = 153
        Me.CcLabel7.Text = "mm"
        Me.CcLabel7.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel6
        '
        Me.CcLabel6.AutoSize = True
        Me.CcLabel6.Dimensions.Location = New System.Drawing.Point(0, 131)
        Me.CcLabel6.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel6.Location = New System.Drawing.Point(0, 131)
        Me.CcLabel6.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel6.Name = "CcLabel6"
        Me.CcLabel6.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel6.TabIndex = 152
        Me.CcLabel6.Text = "b<sub>e2</sub> ="
        Me.CcLabel6.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel5
        '
        Me.CcLabel5.AutoSize = True
        Me.CcLabel5.Dimensions.Location = New System.Drawing.Point(81, 112)
        Me.CcLabel5.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel5.Location = New System.Drawing.Point(81, 112)
        Me.CcLabel5.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel5.Name = "CcLabel5"
        Me.CcLabel5.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel5.TabIndex = 151
        Me.CcLabel5.Text = "mm"
        Me.CcLabel5.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel40
        '
        Me.CcLabel40.AutoSize = True
        Me.CcLabel40.Dimensions.Location = New System.Drawing.Point(81, 27)
        Me.CcLabel40.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel40.Location = New System.Drawing.Point(81, 27)
        Me.CcLabel40.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel40.Name = "CcLabel40"
        Me.CcLabel40.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel40.TabIndex = 145
        Me.CcLabel40.Text = "mm"
        Me.CcLabel40.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel39
        '
        Me.CcLabel39.AutoSize = True
        Me.CcLabel39.Dimensions.Location = New System.Drawing.Point(81, 11)
        Me.CcLabel39.Dimensions.MySize = New System.Drawing.Size(22, 15)
        Me.CcLabel39.Location = New System.Drawing.Point(81, 11)
        Me.CcLabel39.MinimumSize = New System.Drawing.Size(19, 15)
        Me.CcLabel39.Name = "CcLabel39"
        Me.CcLabel39.Size = New System.Drawing.Size(22, 15)
        Me.CcLabel39.TabIndex = 143
        Me.CcLabel39.Text = "mm"
        Me.CcLabel39.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel4
        '
        Me.CcLabel4.AutoSize = True
        Me.CcLabel4.Dimensions.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel4.Dimensions.MySize = New System.Drawing.Size(31, 18)
        Me.CcLabel4.Location = New System.Drawing.Point(0, 114)
        Me.CcLabel4.MinimumSize = New System.Drawing.Size(28, 18)
        Me.CcLabel4.Name = "CcLabel4"
        Me.CcLabel4.Size = New System.Drawing.Size(31, 18)
        Me.CcLabel4.TabIndex = 150
        Me.CcLabel4.Text = "b<sub>e1</sub> ="
        Me.CcLabel4.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel24
        '
        Me.CcLabel24.AutoSize = True
        Me.CcLabel24.Dimensions.Location = New System.Drawing.Point(6, 97)
        Me.CcLabel24.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel24.Location = New System.Drawing.Point(6, 97)
        Me.CcLabel24.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel24.Name = "CcLabel24"
        Me.CcLabel24.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel24.TabIndex = 148
        Me.CcLabel24.Text = "<sym>r </sym> ="
        Me.CcLabel24.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel28
        '
        Me.CcLabel28.AutoSize = True
        Me.CcLabel28.Dimensions.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel28.Dimensions.MySize = New System.Drawing.Size(26, 17)
        Me.CcLabel28.Location = New System.Drawing.Point(6, 63)
        Me.CcLabel28.MinimumSize = New System.Drawing.Size(23, 17)
        Me.CcLabel28.Name = "CcLabel28"
        Me.CcLabel28.Size = New System.Drawing.Size(26, 17)
        Me.CcLabel28.TabIndex = 147
        Me.CcLabel28.Text = "k<sub><sym>s</sym></sub> ="
        Me.CcLabel28.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel1
        '
        Me.CcLabel1.AutoSize = True
        Me.CcLabel1.Dimensions.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel1.Dimensions.MySize = New System.Drawing.Size(25, 15)
        Me.CcLabel1.Location = New System.Drawing.Point(6, 45)
        Me.CcLabel1.MinimumSize = New System.Drawing.Size(22, 15)
        Me.CcLabel1.Name = "CcLabel1"
        Me.CcLabel1.Size = New System.Drawing.Size(25, 15)
        Me.CcLabel1.TabIndex = 149
        Me.CcLabel1.Text = "<sym>y </sym> ="
        Me.CcLabel1.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel41
        '
        Me.CcLabel41.AutoSize = True
        Me.CcLabel41.Dimensions.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel41.Dimensions.MySize = New System.Drawing.Size(18, 15)
        Me.CcLabel41.Location = New System.Drawing.Point(12, 27)
        Me.CcLabel41.MinimumSize = New System.Drawing.Size(15, 15)
        Me.CcLabel41.Name = "CcLabel41"
        Me.CcLabel41.Size = New System.Drawing.Size(18, 15)
        Me.CcLabel41.TabIndex = 144
        Me.CcLabel41.Text = "t ="
        Me.CcLabel41.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel2
        '
        Me.CcLabel2.AutoSize = True
        Me.CcLabel2.Dimensions.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel2.Dimensions.MySize = New System.Drawing.Size(21, 15)
        Me.CcLabel2.Location = New System.Drawing.Point(9, 11)
        Me.CcLabel2.MinimumSize = New System.Drawing.Size(18, 15)
        Me.CcLabel2.Name = "CcLabel2"
        Me.CcLabel2.Size = New System.Drawing.Size(21, 15)
        Me.CcLabel2.TabIndex = 142
        Me.CcLabel2.Text = "b ="
        Me.CcLabel2.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'CcLabel32
        '
        Me.CcLabel32.AutoSize = True
        Me.CcLabel32.Dimensions.Location = New System.Drawing.Point(4, 80)
        Me.CcLabel32.Dimensions.MySize = New System.Drawing.Size(28, 18)
        Me.CcLabel32.Location = New System.Drawing.Point(4, 80)
        Me.CcLabel32.MinimumSize = New System.Drawing.Size(25, 18)
        Me.CcLabel32.Name = "CcLabel32"
        Me.CcLabel32.Size = New System.Drawing.Size(28, 18)
        Me.CcLabel32.TabIndex = 146
        Me.CcLabel32.Text = "<sym>l </sym> <sub>p</sub> ="
        Me.CcLabel32.TextAlign = Fidesc4.ccLabelUserControl.ccLabel.TextAlignOptions.Left
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, -2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 119
        Me.Label22.Text = "_"
        '
        'txtNw_be2
        '
        Me.txtNw_be2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_be2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_be2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_be2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_be2.Location = New System.Drawing.Point(29, 131)
        Me.txtNw_be2.Name = "txtNw_be2"
        Me.txtNw_be2.ReadOnly = True
        Me.txtNw_be2.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_be2.TabIndex = 118
        Me.txtNw_be2.Text = "10000"
        Me.txtNw_be2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNw_be1
        '
        Me.txtNw_be1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_be1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_be1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_be1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_be1.Location = New System.Drawing.Point(29, 114)
        Me.txtNw_be1.Name = "txtNw_be1"
        Me.txtNw_be1.ReadOnly = True
        Me.txtNw_be1.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_be1.TabIndex = 115
        Me.txtNw_be1.Text = "10000"
        Me.txtNw_be1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblBar5
        '
        Me.lblBar5.AutoSize = True
        Me.lblBar5.Location = New System.Drawing.Point(4, 68)
        Me.lblBar5.Name = "lblBar5"
        Me.lblBar5.Size = New System.Drawing.Size(13, 13)
        Me.lblBar5.TabIndex = 112
        Me.lblBar5.Text = "_"
        '
        'txtNw_b
        '
        Me.txtNw_b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_b.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_b.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_b.Location = New System.Drawing.Point(29, 11)
        Me.txtNw_b.Name = "txtNw_b"
        Me.txtNw_b.ReadOnly = True
        Me.txtNw_b.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_b.TabIndex = 75
        Me.txtNw_b.Text = "10000"
        Me.txtNw_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNw_t
        '
        Me.txtNw_t.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_t.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_t.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_t.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_t.Location = New System.Drawing.Point(29, 29)
        Me.txtNw_t.Name = "txtNw_t"
        Me.txtNw_t.ReadOnly = True
        Me.txtNw_t.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_t.TabIndex = 78
        Me.txtNw_t.Text = "10000"
        Me.txtNw_t.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNw_phi
        '
        Me.txtNw_phi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_phi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_phi.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_phi.Location = New System.Drawing.Point(29, 46)
        Me.txtNw_phi.Name = "txtNw_phi"
        Me.txtNw_phi.ReadOnly = True
        Me.txtNw_phi.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_phi.TabIndex = 80
        Me.txtNw_phi.Text = "10000"
        Me.txtNw_phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNw_lambdap
        '
        Me.txtNw_lambdap.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_lambdap.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_lambdap.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_lambdap.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_lambdap.Location = New System.Drawing.Point(29, 80)
        Me.txtNw_lambdap.Name = "txtNw_lambdap"
        Me.txtNw_lambdap.ReadOnly = True
        Me.txtNw_lambdap.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_lambdap.TabIndex = 82
        Me.txtNw_lambdap.Text = "10000"
        Me.txtNw_lambdap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNw_ksigma
        '
        Me.txtNw_ksigma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_ksigma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_ksigma.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_ksigma.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_ksigma.Location = New System.Drawing.Point(29, 63)
        Me.txtNw_ksigma.Name = "txtNw_ksigma"
        Me.txtNw_ksigma.ReadOnly = True
        Me.txtNw_ksigma.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_ksigma.TabIndex = 87
        Me.txtNw_ksigma.Text = "10000"
        Me.txtNw_ksigma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNw_ro
        '
        Me.txtNw_ro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNw_ro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNw_ro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtNw_ro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNw_ro.Location = New System.Drawing.Point(29, 97)
        Me.txtNw_ro.Name = "txtNw_ro"
        Me.txtNw_ro.ReadOnly = True
        Me.txtNw_ro.Size = New System.Drawing.Size(50, 11)
        Me.txtNw_ro.TabIndex = 89
        Me.txtNw_ro.Text = "10000"
        Me.txtNw_ro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label19.Location = New System.Drawing.Point(205, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 20)
        Me.Label19.TabIndex = 91
        Me.Label19.Text = "Web"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'paneDetails
        '
        Me.paneDetails.AutoSize = True
        Me.paneDetails.BackColor = System.Drawing.Color.White
        Me.paneDetails.Controls.Add(Me.Label19)
        Me.paneDetails.Controls.Add(Me.Panel2)
        Me.paneDetails.Controls.Add(Me.PanelLowerFlange)
        Me.paneDetails.Controls.Add(Me.Panel7)
        Me.paneDetails.Controls.Add(Me.Panel5)
        Me.paneDetails.Controls.Add(Me.Panel4)
        Me.paneDetails.Controls.Add(Me.Label15)
        Me.paneDetails.Controls.Add(Me.Label16)
        Me.paneDetails.Controls.Add(Me.Label18)
        Me.paneDetails.Controls.Add(Me.Label20)
        Me.paneDetails.Controls.Add(Me.Label21)
        Me.paneDetails.Controls.Add(Me.Panel3)
        Me.paneDetails.Controls.Add(Me.PanelWeffZ)
        Me.paneDetails.Location = New System.Drawing.Point(10, 41)
        Me.paneDetails.Name = "paneDetails"
        Me.paneDetails.Size = New System.Drawing.Size(646, 478)
        Me.paneDetails.TabIndex = 139
        Me.paneDetails.Visible = False
        '
        'lblClass20
        '
        Me.lblClass20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClass20.BackColor = System.Drawing.Color.White
        Me.lblClass20.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblClass20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblClass20.ForeColor = System.Drawing.Color.Black
        Me.lblClass20.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblClass20.Location = New System.Drawing.Point(665, 519)
        Me.lblClass20.Name = "lblClass20"
        Me.lblClass20.Size = New System.Drawing.Size(88, 25)
        Me.lblClass20.TabIndex = 130
        Me.lblClass20.Tag = "class20"
        Me.lblClass20.Text = "Classification"
        Me.lblClass20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelClassification20C
        '
        Me.panelClassification20C.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelClassification20C.AutoScroll = True
        Me.panelClassification20C.BackColor = System.Drawing.Color.White
        Me.panelClassification20C.Location = New System.Drawing.Point(665, 41)
        Me.panelClassification20C.Name = "panelClassification20C"
        Me.panelClassification20C.Size = New System.Drawing.Size(177, 478)
        Me.panelClassification20C.TabIndex = 127
        '
        'panelProperties
        '
        Me.panelProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelProperties.AutoScroll = True
        Me.panelProperties.BackColor = System.Drawing.Color.White
        Me.panelProperties.Location = New System.Drawing.Point(665, 41)
        Me.panelProperties.Name = "panelProperties"
        Me.panelProperties.Size = New System.Drawing.Size(177, 478)
        Me.panelProperties.TabIndex = 126
        '
        'CrossSectionDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(858, 565)
        Me.Controls.Add(Me.paneDetails)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.picSelectDetails)
        Me.Controls.Add(Me.lblClass20)
        Me.Controls.Add(Me.panelProperties)
        Me.Controls.Add(Me.panelClassification20C)
        Me.Controls.Add(Me.lblProp)
        Me.Controls.Add(Me.panelClassificationFire)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picSelectN)
        Me.Controls.Add(Me.picSelectGross)
        Me.Controls.Add(Me.lblClassFire)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.picSelectMy)
        Me.Controls.Add(Me.picSelectMz)
        Me.Controls.Add(Me.TrackBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "CrossSectionDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cross Section - Details"
        CType(Me.picSelectDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectGross, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectMz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectMy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelWeffZ.ResumeLayout(False)
        Me.PanelWeffZ.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.PanelLowerFlange.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.paneDetails.ResumeLayout(False)
        Me.paneDetails.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
