' Keeps form-level settings in step with user input: the factor-f radio buttons set
' considerFactorF, the safety-factors dialog supplies gamaM0 and gamaMfi, and loading shows or
' hides option menu entries.
Partial Public Class RM_Bending
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both radio buttons share this handler, so considerFactorF always mirrors rbtn_factorfYes,
    ''' whichever button changed.
    ''' </summary>
    Private Sub rbtn_factorfYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_factorfYes.CheckedChanged, rbtn_factorfNo.CheckedChanged
        If rbtn_factorfYes.Checked = True Then
            considerFactorF = True
        Else
            considerFactorF = False
        End If
    End Sub

    Private Sub SafetyFactorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SafetyFactorsToolStripMenuItem.Click
        ' The factors change only on OK; Val reads the leading number, so "1.1" gives 1.1 and
        ' non-numeric text gives 0.
        If My.Forms.SafetyFactors.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            gamaM0 = Val(My.Forms.SafetyFactors.txtGamaM0CarbonSteel.Text)
            gamaMfi = Val(My.Forms.SafetyFactors.txtGamaMfiCarbonSteel.Text)
        End If
    End Sub

    Private Sub RM_Bending_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The menu item and its separator are shown or hidden together.
        ToolStripMenuItem8.Visible = OptionsMenuVisible
        ToolStripSeparator3.Visible = OptionsMenuVisible
    End Sub

End Class
