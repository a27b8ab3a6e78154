' Lets the user choose how bending moments about one axis are described, then either opens the
' matching detail dialog or clears the stored moments for that axis. Label1's text picks the axis:
' "y,fi,Ed" or "y,Ed" select y, and any other text selects z. It also picks the "fi,Ed" or "Ed"
' caption copied into the detail dialogs. The shared closewindow flag gates FormClosing: each path
' that really leaves this form sets it to True first, and each path that returns to this form sets
' it back to False. Menu items open About, exit the program, or restart the whole calculation.
Option Strict Off
Option Explicit On
Partial Public Class Loads
    ''' <summary>
    ''' Hides this form and sets closewindow before opening any sub-dialog, so that the later Close
    ''' is not cancelled by FormClosing. An OK from the sub-dialog closes this form with OK. Any
    ''' other result clears closewindow, shows this form again and returns, so no later branch runs.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Me.Hide()
        closewindow = True
        If RadioButton1.Checked = True Then
            ' The inputs are emptied so the dialog always opens blank rather than with values from
            ' a previous use.
            EndMoments.TextBox1.Text = ""
            EndMoments.TextBox2.Text = ""
            If EndMoments.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                closewindow = False
                Me.Show()
                Return
            End If
        End If
        If RadioButton2.Checked = True Then
            MomentsLateralLoads.TextBox1.Text = ""
            MomentsLateralLoads.TextBox2.Text = ""
            ' The caption follows Label1: for example, "z,fi,Ed" gives "fi,Ed", while "y,Ed" or
            ' any other text gives "Ed".
            If Me.Label1.Text = "y,fi,Ed" Or Me.Label1.Text = "z,fi,Ed" Then
                MomentsLateralLoads.Label5.Text = "fi,Ed"
            Else
                MomentsLateralLoads.Label5.Text = "Ed"
            End If

            If MomentsLateralLoads.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                closewindow = False
                Me.Show()
                Return
            End If
        End If
        If RadioButton3.Checked = True Then
            MomentsLoadsEndMoments.TextBox1.Text = ""
            MomentsLoadsEndMoments.TextBox2.Text = ""
            MomentsLoadsEndMoments.TextBox3.Text = ""
            MomentsLoadsEndMoments.TextBox4.Text = ""
            MomentsLoadsEndMoments.TextBox5.Text = ""
            MomentsLoadsEndMoments.TextBox6.Text = ""
            If Me.Label1.Text = "y,fi,Ed" Or Me.Label1.Text = "z,fi,Ed" Then
                MomentsLoadsEndMoments.Label11.Text = "fi,Ed"
            Else
                MomentsLoadsEndMoments.Label11.Text = "Ed"
            End If

            If MomentsLoadsEndMoments.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                closewindow = False
                Me.Show()
                Return
            End If
        End If
        ' For the y axis, MyfiEd, MyEd and every momY_ value become 0, the diagram type becomes
        ' NoMoments and momdef_y becomes False. The z branch clears the matching z values. Either
        ' way the Define caption is restored and the form closes with Cancel.
        If RadioButton4.Checked = True Then
            If Me.Label1.Text = "y,fi,Ed" Or Me.Label1.Text = "y,Ed" Then
                MyfiEd = 0
                MyEd = 0
                RM_BendingCompression.Button2.Text = T.T("Define")
                BendingDiagrams_y = BendingDiagramsEnum.NoMoments
                momdef_y = False
                momY_M1 = 0
                momY_M2 = 0
                momY_MQ = 0
                momY_tipo = 0
            Else
                RM_BendingCompression.Button3.Text = T.T("Define")
                MzfiEd = 0
                MzEd = 0
                BendingDiagrams_z = BendingDiagramsEnum.NoMoments
                momZ_M1 = 0
                momZ_M2 = 0
                momZ_MQ = 0
                momZ_tipo = 0
                momdef_z = False
            End If
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Empties the inputs of all three detail dialogs and selects RadioButton2 on two of them, so
    ''' their next opening starts from that state. It then clears the same axis values as the "no
    ''' moments" choice in Command3_Click.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        EndMoments.TextBox1.Text = ""
        EndMoments.TextBox2.Text = ""
        MomentsLoadsEndMoments.RadioButton2.Checked = True
        MomentsLoadsEndMoments.TextBox1.Text = ""
        MomentsLoadsEndMoments.TextBox2.Text = ""
        MomentsLoadsEndMoments.TextBox3.Text = ""
        MomentsLoadsEndMoments.TextBox4.Text = ""
        MomentsLoadsEndMoments.TextBox5.Text = ""
        MomentsLoadsEndMoments.TextBox6.Text = ""
        MomentsLateralLoads.RadioButton2.Checked = True
        MomentsLateralLoads.TextBox1.Text = ""
        MomentsLateralLoads.TextBox2.Text = ""
        If Me.Label1.Text = "y,fi,Ed" Or Me.Label1.Text = "y,Ed" Then
            momdef_y = False
            MyfiEd = 0
            MyEd = 0
            RM_BendingCompression.Button2.Text = T.T("Define")
            BendingDiagrams_y = BendingDiagramsEnum.NoMoments
            momY_M1 = 0
            momY_M2 = 0
            momY_MQ = 0
            momY_tipo = 0
        Else
            momdef_z = False
            RM_BendingCompression.Button3.Text = T.T("Define")
            MzfiEd = 0
            MzEd = 0
            BendingDiagrams_z = BendingDiagramsEnum.NoMoments
            momZ_M1 = 0
            momZ_M2 = 0
            momZ_MQ = 0
            momZ_tipo = 0
        End If
        Me.Hide()
        ' Checking RadioButton4 also raises its CheckedChanged handler, so the picture is blanked
        ' before the next time this form is shown.
        Me.RadioButton4.Checked = True
        closewindow = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each option shows its own diagram image, with a 3D border, in PictureBox1.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = My.Resources.DiagTipo1

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = My.Resources.DiagTipo2

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ' When opção6 is False, the picture is left as whatever the previously selected option
        ' set.
        If opção6 Then
            Me.PictureBox1.Image = My.Resources.DiagTipo3
        End If
    End Sub

    ''' <summary>
    ''' The option with no moments removes the border and shows a blank image on the control colour.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PictureBox1.BackColor = SystemColors.Control
        Me.PictureBox1.Image = My.Resources.blank

    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' This form stays hidden while About is open, then is shown again and given focus.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    ''' <summary>
    ''' Unless a button has set closewindow, every close but a shutdown, a task-manager close or
    ''' application exit is cancelled. A user close from the title bar instead calls ExitAll, and
    ''' any other close reason just shows this form again.
    ''' </summary>
    Private Sub Form12_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If closewindow = True Then
        Else
            If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
            e.Cancel = True
            ' Because e.Cancel is already True, ExitAll runs while this form is still open and
            ' visible.
            If e.CloseReason = CloseReason.UserClosing Then
                Me.Show()
                Me.Focus()
                ExitAll()
            Else
                Me.Show()
                Me.Focus()
            End If
        End If

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        message = ""
        ' Restarting needs a Yes; answering No returns before anything is changed.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dim res As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        If res = Windows.Forms.DialogResult.No Then
            Return
        End If
        ' After the reset, the initial menu is brought to the front in place of this form.
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        ' closewindow is set before hiding and setting DialogResult, so any close that follows is
        ' not cancelled and the form is not shown again by FormClosing.
        closewindow = True
        Me.Hide()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Clearing closewindow on load turns the FormClosing guard back on. Each button path sets the
    ''' flag again just before it closes or hides the form.
    ''' </summary>
    Private Sub Loads_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        closewindow = False
    End Sub

End Class
