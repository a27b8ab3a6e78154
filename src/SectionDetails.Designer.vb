<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SectionDetails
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtNw_ksigma As System.Windows.Forms.TextBox
    Friend WithEvents txtNw_ro As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNw_lambdap As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtEpsilon As System.Windows.Forms.TextBox
    Friend WithEvents txtMyf_b As System.Windows.Forms.TextBox
    Friend WithEvents txtNw_t As System.Windows.Forms.TextBox
    Friend WithEvents txtNw_phi As System.Windows.Forms.TextBox
    Friend WithEvents txtMyf_t As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtNf_ro As System.Windows.Forms.TextBox
    Friend WithEvents txtNf_ksigma As System.Windows.Forms.TextBox
    Friend WithEvents txtNf_lambdap As System.Windows.Forms.TextBox
    Friend WithEvents txtNf_phi As System.Windows.Forms.TextBox
    Friend WithEvents txtNf_t As System.Windows.Forms.TextBox
    Friend WithEvents txtNf_b As System.Windows.Forms.TextBox
    Friend WithEvents txtMyf_phi As System.Windows.Forms.TextBox
    Friend WithEvents txtMyf_lambdap As System.Windows.Forms.TextBox
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WhatToDrawToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrossCrossSectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EffectiveNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EffectiveMyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EffectiveMzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SectionDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrosssectionalResistanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyPropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserProfilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolstripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents picSelectGross As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picSelectDetails As System.Windows.Forms.PictureBox
    Friend WithEvents txtMzf_b As System.Windows.Forms.TextBox
    Friend WithEvents paneDetails As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtMzf_t As System.Windows.Forms.TextBox
    Friend WithEvents txtMzf_phi As System.Windows.Forms.TextBox
    Friend WithEvents txtMzf_ro As System.Windows.Forms.TextBox
    Friend WithEvents txtMzf_lambdap As System.Windows.Forms.TextBox
    Friend WithEvents txtMzf_ksigma As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtMyw_b As System.Windows.Forms.TextBox
    Friend WithEvents txtMyw_t As System.Windows.Forms.TextBox
    Friend WithEvents txtMyw_phi As System.Windows.Forms.TextBox
    Friend WithEvents txtMyw_lambdap As System.Windows.Forms.TextBox
    Friend WithEvents txtMyw_ksigma As System.Windows.Forms.TextBox
    Friend WithEvents txtMyw_ro As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtMyf_ksigma As System.Windows.Forms.TextBox
    Friend WithEvents txtMyf_ro As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtNw_b As System.Windows.Forms.TextBox
    Friend WithEvents lblClass20 As System.Windows.Forms.Label
    Friend WithEvents lblProp As System.Windows.Forms.Label
    Friend WithEvents panelProperties As System.Windows.Forms.Panel
    Friend WithEvents panelClassification20C As System.Windows.Forms.Panel
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picSelectMy As System.Windows.Forms.PictureBox
    Friend WithEvents picSelectN As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents panelClassificationFire As System.Windows.Forms.Panel
    Friend WithEvents lblClassFire As System.Windows.Forms.Label
    Friend WithEvents picSelectMz As System.Windows.Forms.PictureBox
    Friend WithEvents CcLabel37 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel36 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel25 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel33 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel31 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel3 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel38 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel35 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel21 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel80 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel79 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel73 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel77 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel76 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel72 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel81 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel78 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel50 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel49 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel43 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel47 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel46 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel42 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel51 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel48 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel60 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel59 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel53 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel57 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel56 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel52 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel61 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel58 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel40 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel39 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel24 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel32 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel28 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel1 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel41 As Fidesc4.ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel2 As Fidesc4.ccLabelUserControl.ccLabel
End Class
