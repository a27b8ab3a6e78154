''' <summary>
''' The outcome of a cross-section or member calculation. The analysis screens fill its labels and show it; the
''' report (relatorio4, or relatorio5 for a bending and compression member's resistance) reads them back.
''' </summary>
Public Class Results

    ''' <summary>
    ''' The analysis screen of the main menu's option in use, from the flags the main menu sets.
    ''' </summary>
    Private Function AnalysisForm() As Form
        Select Case True
            Case opçãoB : Return CS_BendingShear
            Case opção10b : Return CS_BiAxialBending
            Case opção10 : Return CS_BendingAxial
            Case opção11 : Return CS_BendingShearAxial
            Case opção12 : Return CS_Compression
            Case opção1 : Return CS_Tension
            Case opção2 : Return RM_Compression
            Case opção3 : Return CS_Shear
            Case opção4 : Return RM_Bending
            Case opção6 : Return RM_BendingCompression
        End Select
        Return InitialMenu
    End Function

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Me.Hide()
        AnalysisForm.Show()
        AnalysisForm.BringToFront()
    End Sub

    Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click
        Dialog4.Label1.Text = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        Dialog4.Text = T.T("Warning")
        If Dialog4.ShowDialog <> Windows.Forms.DialogResult.Yes Then Exit Sub
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub cmdReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReport.Click
        Call HideWindow(Me)
        ' The bending and compression member's resistance lines have their own report (relatorio5).
        If opção6 And RM_BendingCompression.RadioButton7.Checked Then
            Call relatorio5()
        Else
            Call relatorio4()
        End If
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub cmdDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDetails.Click
        CrossSectionDetails.Show()
        CrossSectionDetails.BringToFront()
    End Sub

    Private Sub cmdResistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResistance.Click
        CSResistance.Show()
        CSResistance.BringToFront()
    End Sub

    Private Sub Results_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then ExitAll()
    End Sub

End Class
