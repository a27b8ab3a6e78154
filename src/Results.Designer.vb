<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Results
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblProfileName = New System.Windows.Forms.Label()
        Me.lb_GeralCriticalTemperature = New System.Windows.Forms.Label()
        Me.txtkfy = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.lblCriticalTemperatureResult2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblEncLat = New System.Windows.Forms.Label()
        Me.lblMom1 = New System.Windows.Forms.Label()
        Me.lblMomSignal = New System.Windows.Forms.Label()
        Me.lblMomfiEd = New System.Windows.Forms.Label()
        Me.lblMomfiRd = New System.Windows.Forms.Label()
        Me.lb_kyElementoTitulo = New System.Windows.Forms.Label()
        Me.lb_kyElementoValidateMsg = New System.Windows.Forms.Label()
        Me.lb_kyElementoValor = New System.Windows.Forms.Label()
        Me.lb_kyApoioEsqTitulo = New System.Windows.Forms.Label()
        Me.lb_kyApoioEsqValidateMsg = New System.Windows.Forms.Label()
        Me.lb_kyApoioEsqValor = New System.Windows.Forms.Label()
        Me.lb_kyApoioDirTitulo = New System.Windows.Forms.Label()
        Me.lb_kyApoioDirValidateMsg = New System.Windows.Forms.Label()
        Me.lb_kyApoioDirValor = New System.Windows.Forms.Label()
        Me.lb_CTElementoTitulo = New System.Windows.Forms.Label()
        Me.cclb_CTElementoValor = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.lb_CTApoioEsqTitulo = New System.Windows.Forms.Label()
        Me.cclb_CTApoioEsqValor = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.lb_CTApoioDirTitulo = New System.Windows.Forms.Label()
        Me.cclb_CTApoioDirValor = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.lb_CTValor = New System.Windows.Forms.Label()
        Me.CcLvalid = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.CcLvalid2 = New Fidesc4.ccLabelUserControl.ccLabel()
        Me.aquiiii = New System.Windows.Forms.Label()
        Me.gggg = New System.Windows.Forms.Label()
        Me.hahaha = New System.Windows.Forms.Label()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdMenu = New System.Windows.Forms.Button()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.cmdDetails = New System.Windows.Forms.Button()
        Me.cmdResistance = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.lblProfileName)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_GeralCriticalTemperature)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtkfy)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblCriticalTemperatureResult2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label10)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label11)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label13)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label14)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label16)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label18)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblEncLat)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblMom1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblMomSignal)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblMomfiEd)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblMomfiRd)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyElementoTitulo)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyElementoValidateMsg)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyElementoValor)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyApoioEsqTitulo)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyApoioEsqValidateMsg)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyApoioEsqValor)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyApoioDirTitulo)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyApoioDirValidateMsg)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_kyApoioDirValor)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_CTElementoTitulo)
        Me.FlowLayoutPanel1.Controls.Add(Me.cclb_CTElementoValor)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_CTApoioEsqTitulo)
        Me.FlowLayoutPanel1.Controls.Add(Me.cclb_CTApoioEsqValor)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_CTApoioDirTitulo)
        Me.FlowLayoutPanel1.Controls.Add(Me.cclb_CTApoioDirValor)
        Me.FlowLayoutPanel1.Controls.Add(Me.lb_CTValor)
        Me.FlowLayoutPanel1.Controls.Add(Me.CcLvalid)
        Me.FlowLayoutPanel1.Controls.Add(Me.CcLvalid2)
        Me.FlowLayoutPanel1.Controls.Add(Me.aquiiii)
        Me.FlowLayoutPanel1.Controls.Add(Me.gggg)
        Me.FlowLayoutPanel1.Controls.Add(Me.hahaha)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(536, 384)
        Me.FlowLayoutPanel1.TabIndex = 0
        Me.FlowLayoutPanel1.WrapContents = False
        '
        'lblProfileName
        '
        Me.lblProfileName.AutoSize = True
        Me.lblProfileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblProfileName.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.TabIndex = 0
        '
        'lb_GeralCriticalTemperature
        '
        Me.lb_GeralCriticalTemperature.AutoSize = True
        Me.lb_GeralCriticalTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb_GeralCriticalTemperature.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_GeralCriticalTemperature.Name = "lb_GeralCriticalTemperature"
        Me.lb_GeralCriticalTemperature.TabIndex = 1
        Me.lb_GeralCriticalTemperature.Visible = False
        '
        'txtkfy
        '
        Me.txtkfy.Size = New System.Drawing.Size(520, 20)
        Me.txtkfy.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.txtkfy.Name = "txtkfy"
        Me.txtkfy.TabIndex = 2
        Me.txtkfy.Visible = False
        '
        'lblCriticalTemperatureResult2
        '
        Me.lblCriticalTemperatureResult2.AutoSize = True
        Me.lblCriticalTemperatureResult2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblCriticalTemperatureResult2.Name = "lblCriticalTemperatureResult2"
        Me.lblCriticalTemperatureResult2.TabIndex = 3
        Me.lblCriticalTemperatureResult2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        Me.Label1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 5
        Me.Label5.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 6
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 7
        Me.Label11.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 8
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 9
        Me.Label14.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 10
        Me.Label16.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 11
        Me.Label18.Visible = False
        '
        'lblEncLat
        '
        Me.lblEncLat.AutoSize = True
        Me.lblEncLat.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblEncLat.Name = "lblEncLat"
        Me.lblEncLat.TabIndex = 12
        Me.lblEncLat.Visible = False
        '
        'lblMom1
        '
        Me.lblMom1.AutoSize = True
        Me.lblMom1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblMom1.Name = "lblMom1"
        Me.lblMom1.TabIndex = 13
        Me.lblMom1.Visible = False
        '
        'lblMomSignal
        '
        Me.lblMomSignal.AutoSize = True
        Me.lblMomSignal.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblMomSignal.Name = "lblMomSignal"
        Me.lblMomSignal.TabIndex = 14
        Me.lblMomSignal.Visible = False
        '
        'lblMomfiEd
        '
        Me.lblMomfiEd.AutoSize = True
        Me.lblMomfiEd.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblMomfiEd.Name = "lblMomfiEd"
        Me.lblMomfiEd.TabIndex = 15
        Me.lblMomfiEd.Visible = False
        '
        'lblMomfiRd
        '
        Me.lblMomfiRd.AutoSize = True
        Me.lblMomfiRd.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lblMomfiRd.Name = "lblMomfiRd"
        Me.lblMomfiRd.TabIndex = 16
        Me.lblMomfiRd.Visible = False
        '
        'lb_kyElementoTitulo
        '
        Me.lb_kyElementoTitulo.AutoSize = True
        Me.lb_kyElementoTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb_kyElementoTitulo.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyElementoTitulo.Name = "lb_kyElementoTitulo"
        Me.lb_kyElementoTitulo.TabIndex = 17
        Me.lb_kyElementoTitulo.Visible = False
        '
        'lb_kyElementoValidateMsg
        '
        Me.lb_kyElementoValidateMsg.AutoSize = True
        Me.lb_kyElementoValidateMsg.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyElementoValidateMsg.Name = "lb_kyElementoValidateMsg"
        Me.lb_kyElementoValidateMsg.TabIndex = 18
        Me.lb_kyElementoValidateMsg.Visible = False
        '
        'lb_kyElementoValor
        '
        Me.lb_kyElementoValor.AutoSize = True
        Me.lb_kyElementoValor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyElementoValor.Name = "lb_kyElementoValor"
        Me.lb_kyElementoValor.TabIndex = 19
        Me.lb_kyElementoValor.Visible = False
        '
        'lb_kyApoioEsqTitulo
        '
        Me.lb_kyApoioEsqTitulo.AutoSize = True
        Me.lb_kyApoioEsqTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb_kyApoioEsqTitulo.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyApoioEsqTitulo.Name = "lb_kyApoioEsqTitulo"
        Me.lb_kyApoioEsqTitulo.TabIndex = 20
        Me.lb_kyApoioEsqTitulo.Visible = False
        '
        'lb_kyApoioEsqValidateMsg
        '
        Me.lb_kyApoioEsqValidateMsg.AutoSize = True
        Me.lb_kyApoioEsqValidateMsg.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyApoioEsqValidateMsg.Name = "lb_kyApoioEsqValidateMsg"
        Me.lb_kyApoioEsqValidateMsg.TabIndex = 21
        Me.lb_kyApoioEsqValidateMsg.Visible = False
        '
        'lb_kyApoioEsqValor
        '
        Me.lb_kyApoioEsqValor.AutoSize = True
        Me.lb_kyApoioEsqValor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyApoioEsqValor.Name = "lb_kyApoioEsqValor"
        Me.lb_kyApoioEsqValor.TabIndex = 22
        Me.lb_kyApoioEsqValor.Visible = False
        '
        'lb_kyApoioDirTitulo
        '
        Me.lb_kyApoioDirTitulo.AutoSize = True
        Me.lb_kyApoioDirTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb_kyApoioDirTitulo.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyApoioDirTitulo.Name = "lb_kyApoioDirTitulo"
        Me.lb_kyApoioDirTitulo.TabIndex = 23
        Me.lb_kyApoioDirTitulo.Visible = False
        '
        'lb_kyApoioDirValidateMsg
        '
        Me.lb_kyApoioDirValidateMsg.AutoSize = True
        Me.lb_kyApoioDirValidateMsg.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyApoioDirValidateMsg.Name = "lb_kyApoioDirValidateMsg"
        Me.lb_kyApoioDirValidateMsg.TabIndex = 24
        Me.lb_kyApoioDirValidateMsg.Visible = False
        '
        'lb_kyApoioDirValor
        '
        Me.lb_kyApoioDirValor.AutoSize = True
        Me.lb_kyApoioDirValor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_kyApoioDirValor.Name = "lb_kyApoioDirValor"
        Me.lb_kyApoioDirValor.TabIndex = 25
        Me.lb_kyApoioDirValor.Visible = False
        '
        'lb_CTElementoTitulo
        '
        Me.lb_CTElementoTitulo.AutoSize = True
        Me.lb_CTElementoTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb_CTElementoTitulo.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_CTElementoTitulo.Name = "lb_CTElementoTitulo"
        Me.lb_CTElementoTitulo.TabIndex = 26
        Me.lb_CTElementoTitulo.Visible = False
        '
        'cclb_CTElementoValor
        '
        Me.cclb_CTElementoValor.Size = New System.Drawing.Size(520, 20)
        Me.cclb_CTElementoValor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.cclb_CTElementoValor.Name = "cclb_CTElementoValor"
        Me.cclb_CTElementoValor.TabIndex = 27
        Me.cclb_CTElementoValor.Visible = False
        '
        'lb_CTApoioEsqTitulo
        '
        Me.lb_CTApoioEsqTitulo.AutoSize = True
        Me.lb_CTApoioEsqTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb_CTApoioEsqTitulo.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_CTApoioEsqTitulo.Name = "lb_CTApoioEsqTitulo"
        Me.lb_CTApoioEsqTitulo.TabIndex = 28
        Me.lb_CTApoioEsqTitulo.Visible = False
        '
        'cclb_CTApoioEsqValor
        '
        Me.cclb_CTApoioEsqValor.Size = New System.Drawing.Size(520, 20)
        Me.cclb_CTApoioEsqValor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.cclb_CTApoioEsqValor.Name = "cclb_CTApoioEsqValor"
        Me.cclb_CTApoioEsqValor.TabIndex = 29
        Me.cclb_CTApoioEsqValor.Visible = False
        '
        'lb_CTApoioDirTitulo
        '
        Me.lb_CTApoioDirTitulo.AutoSize = True
        Me.lb_CTApoioDirTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb_CTApoioDirTitulo.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_CTApoioDirTitulo.Name = "lb_CTApoioDirTitulo"
        Me.lb_CTApoioDirTitulo.TabIndex = 30
        Me.lb_CTApoioDirTitulo.Visible = False
        '
        'cclb_CTApoioDirValor
        '
        Me.cclb_CTApoioDirValor.Size = New System.Drawing.Size(520, 20)
        Me.cclb_CTApoioDirValor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.cclb_CTApoioDirValor.Name = "cclb_CTApoioDirValor"
        Me.cclb_CTApoioDirValor.TabIndex = 31
        Me.cclb_CTApoioDirValor.Visible = False
        '
        'lb_CTValor
        '
        Me.lb_CTValor.AutoSize = True
        Me.lb_CTValor.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.lb_CTValor.Name = "lb_CTValor"
        Me.lb_CTValor.TabIndex = 32
        Me.lb_CTValor.Visible = False
        '
        'CcLvalid
        '
        Me.CcLvalid.Size = New System.Drawing.Size(520, 20)
        Me.CcLvalid.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.CcLvalid.Name = "CcLvalid"
        Me.CcLvalid.TabIndex = 33
        Me.CcLvalid.Visible = False
        '
        'CcLvalid2
        '
        Me.CcLvalid2.Size = New System.Drawing.Size(520, 20)
        Me.CcLvalid2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.CcLvalid2.Name = "CcLvalid2"
        Me.CcLvalid2.TabIndex = 34
        Me.CcLvalid2.Visible = False
        '
        'aquiiii
        '
        Me.aquiiii.AutoSize = True
        Me.aquiiii.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.aquiiii.Name = "aquiiii"
        Me.aquiiii.TabIndex = 35
        Me.aquiiii.Visible = False
        '
        'gggg
        '
        Me.gggg.AutoSize = True
        Me.gggg.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.gggg.Name = "gggg"
        Me.gggg.TabIndex = 36
        Me.gggg.Visible = False
        '
        'hahaha
        '
        Me.hahaha.AutoSize = True
        Me.hahaha.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.hahaha.Name = "hahaha"
        Me.hahaha.TabIndex = 37
        Me.hahaha.Visible = False
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.Location = New System.Drawing.Point(12, 408)
        Me.cmdBack.Size = New System.Drawing.Size(94, 36)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.TabIndex = 38
        Me.cmdBack.Text = "Back"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMenu.Location = New System.Drawing.Point(112, 408)
        Me.cmdMenu.Size = New System.Drawing.Size(94, 36)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.TabIndex = 39
        Me.cmdMenu.Text = "Main menu"
        Me.cmdMenu.UseVisualStyleBackColor = True
        '
        'cmdReport
        '
        Me.cmdReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdReport.Location = New System.Drawing.Point(212, 408)
        Me.cmdReport.Size = New System.Drawing.Size(94, 36)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.TabIndex = 40
        Me.cmdReport.Text = "Report"
        Me.cmdReport.UseVisualStyleBackColor = True
        '
        'cmdDetails
        '
        Me.cmdDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDetails.Location = New System.Drawing.Point(312, 408)
        Me.cmdDetails.Size = New System.Drawing.Size(94, 36)
        Me.cmdDetails.Name = "cmdDetails"
        Me.cmdDetails.TabIndex = 41
        Me.cmdDetails.Text = "Section details"
        Me.cmdDetails.UseVisualStyleBackColor = True
        '
        'cmdResistance
        '
        Me.cmdResistance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdResistance.Location = New System.Drawing.Point(412, 408)
        Me.cmdResistance.Size = New System.Drawing.Size(94, 36)
        Me.cmdResistance.Name = "cmdResistance"
        Me.cmdResistance.TabIndex = 42
        Me.cmdResistance.Text = "Cross-sectional resistance"
        Me.cmdResistance.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(260, 227)
        Me.Label15.Name = "Label15"
        Me.Label15.Visible = False
        '
        'Results
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 456)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdMenu)
        Me.Controls.Add(Me.cmdReport)
        Me.Controls.Add(Me.cmdDetails)
        Me.Controls.Add(Me.cmdResistance)
        Me.Name = "Results"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Results"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProfileName As System.Windows.Forms.Label
    Friend WithEvents lb_GeralCriticalTemperature As System.Windows.Forms.Label
    Friend WithEvents txtkfy As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents lblCriticalTemperatureResult2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblEncLat As System.Windows.Forms.Label
    Friend WithEvents lblMom1 As System.Windows.Forms.Label
    Friend WithEvents lblMomSignal As System.Windows.Forms.Label
    Friend WithEvents lblMomfiEd As System.Windows.Forms.Label
    Friend WithEvents lblMomfiRd As System.Windows.Forms.Label
    Friend WithEvents lb_kyElementoTitulo As System.Windows.Forms.Label
    Friend WithEvents lb_kyElementoValidateMsg As System.Windows.Forms.Label
    Friend WithEvents lb_kyElementoValor As System.Windows.Forms.Label
    Friend WithEvents lb_kyApoioEsqTitulo As System.Windows.Forms.Label
    Friend WithEvents lb_kyApoioEsqValidateMsg As System.Windows.Forms.Label
    Friend WithEvents lb_kyApoioEsqValor As System.Windows.Forms.Label
    Friend WithEvents lb_kyApoioDirTitulo As System.Windows.Forms.Label
    Friend WithEvents lb_kyApoioDirValidateMsg As System.Windows.Forms.Label
    Friend WithEvents lb_kyApoioDirValor As System.Windows.Forms.Label
    Friend WithEvents lb_CTElementoTitulo As System.Windows.Forms.Label
    Friend WithEvents cclb_CTElementoValor As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents lb_CTApoioEsqTitulo As System.Windows.Forms.Label
    Friend WithEvents cclb_CTApoioEsqValor As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents lb_CTApoioDirTitulo As System.Windows.Forms.Label
    Friend WithEvents cclb_CTApoioDirValor As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents lb_CTValor As System.Windows.Forms.Label
    Friend WithEvents CcLvalid As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLvalid2 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents aquiiii As System.Windows.Forms.Label
    Friend WithEvents gggg As System.Windows.Forms.Label
    Friend WithEvents hahaha As System.Windows.Forms.Label
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdReport As System.Windows.Forms.Button
    Friend WithEvents cmdDetails As System.Windows.Forms.Button
    Friend WithEvents cmdResistance As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
