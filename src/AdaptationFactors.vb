''' <summary>
''' A dialog for choosing the K1 factor (1.0, 0.7 or 0.85) and the K2 factor (0.85 or 1.0) and
''' passing them back as label text to the form that opened it. The shared flags opçãoB, opção4 and
''' opção5 decide which form is the target: CS_BendingShear or RM_Bending. Command3 writes the
''' chosen values there and returns, while Command2 returns without writing anything and resets the
''' choices. Closing is redirected so the default instance stays alive to be shown again.
''' </summary>
Public Class AdaptationFactors

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ExitAll()
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        'Voltar, ValorK1 e K2 ambos tomados como 1.0
        Me.Hide()
        ' Re-enables the 0.7 and 0.85 options, and RadioButton5 is the K2 = 1.0 option, as
        ' Command3 shows. The next visit therefore starts from the defaults.
        ValorK1_07.Enabled = True
        ValorK1_085.Enabled = True
        ValorK1_1.Checked = True
        RadioButton5.Checked = True

        ' opçãoB is tested first, so if it and opção4 or opção5 are both set, only CS_BendingShear
        ' is shown. If no flag is set, this form hides and nothing is shown.
        If (opçãoB = True) Then
            My.Forms.CS_BendingShear.Show()
            My.Forms.CS_BendingShear.BringToFront()
        ElseIf (opção4 = True Or opção5 = True) Then
            My.Forms.RM_Bending.Show()
            My.Forms.RM_Bending.BringToFront()
        End If

    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Me.Hide()
        ' The If tests are independent, so if no option in a group is checked, the target label
        ' keeps its previous text. Example: ValorK1_085 and RadioButton4 checked give Label30 =
        ' "0.85" and Label31 = "0.85".
        If (opçãoB = True) Then


            If ValorK1_1.Checked = True Then
                My.Forms.CS_BendingShear.Label30.Text = "1.0"
            End If
            If ValorK1_07.Checked = True Then
                My.Forms.CS_BendingShear.Label30.Text = "0.7"
            End If
            If ValorK1_085.Checked = True Then
                My.Forms.CS_BendingShear.Label30.Text = "0.85"
            End If

            '------------------------------------K2

            If RadioButton4.Checked = True Then
                My.Forms.CS_BendingShear.Label31.Text = "0.85"
            End If

            If RadioButton5.Checked = True Then
                My.Forms.CS_BendingShear.Label31.Text = "1.0"
            End If
            My.Forms.CS_BendingShear.Show()
            My.Forms.CS_BendingShear.BringToFront()

        ElseIf (opção4 = True Or opção5 = True) Then

            ' Same mapping as above, but written to RM_Bending's lblK1 and lblK2.
            If ValorK1_1.Checked = True Then
                My.Forms.RM_Bending.lblK1.Text = "1.0"
            End If
            If ValorK1_07.Checked = True Then
                My.Forms.RM_Bending.lblK1.Text = "0.7"
            End If
            If ValorK1_085.Checked = True Then
                My.Forms.RM_Bending.lblK1.Text = "0.85"
            End If

            '--------------------------------------------K2
            If RadioButton4.Checked = True Then
                My.Forms.RM_Bending.lblK2.Text = "0.85"
            End If

            If RadioButton5.Checked = True Then
                My.Forms.RM_Bending.lblK2.Text = "1.0"
            End If

            My.Forms.RM_Bending.Show()
            My.Forms.RM_Bending.BringToFront()

        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' ShowDialog blocks until About closes, so this form is hidden only while the dialog is
        ' open.
        Me.Hide()
        My.Forms.About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Call ExitAll()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled except on shutdown, a task-manager close or application exit, so this
        ' default instance is otherwise kept to be shown again. A close by the user runs ExitAll.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            Call ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' The prompt and title go through T.T and are stored in the shared message and title
        ' variables.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dim answer2 As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        ' On Yes, control goes back to InitialMenu and this form is only hidden, so its current
        ' choices are kept.
        If answer2 = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        My.Forms.InitialMenu.Show()
        My.Forms.InitialMenu.BringToFront()
        Me.Hide()
    End Sub
End Class
