' Form code-behind that shows or hides one menu item and a separator at load, copies two values
' from a modal dialog into gamaM0 and gamaMfi when it returns OK, and keeps considerFactorF in
' step with a radio-button pair.
Partial Public Class RM_BendingCompression
    Inherits System.Windows.Forms.Form

    Private Sub RM_BendingCompression_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolStripMenuItem8.Visible = OptionsMenuVisible
        ToolStripSeparator3.Visible = OptionsMenuVisible
    End Sub

    Private Sub SafetyFactorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SafetyFactorsToolStripMenuItem.Click
        Dim dlgresult As DialogResult = SafetyFactors.ShowDialog()

        ' Cancelling or closing the dialog any other way leaves gamaM0 and gamaMfi unchanged.
        If dlgresult = Windows.Forms.DialogResult.OK Then
            ' Val reads only the leading numeric part of the text and returns 0 for text that does
            ' not start with a number.
            gamaM0 = Val(SafetyFactors.txtGamaM0CarbonSteel.Text)
            gamaMfi = Val(SafetyFactors.txtGamaMfiCarbonSteel.Text)
        End If
    End Sub

    ''' <summary>
    ''' Both buttons share this handler, so considerFactorF tracks rbtn_factorfYes whichever button
    ''' changes.
    ''' </summary>
    Private Sub rbtn_factorfYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtn_factorfNo.CheckedChanged, rbtn_factorfYes.CheckedChanged
        If rbtn_factorfYes.Checked Then
            considerFactorF = True
        Else
            considerFactorF = False
        End If
    End Sub
End Class
