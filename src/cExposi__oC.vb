''' <summary>
''' Form where the user picks one of three section protections (Option3 unprotected, Option4 contour
''' encasement, Option5 hollow encasement), then continues or goes back in a multi-form calculation.
''' A shared default instance is rebuilt whenever it is missing or disposed. Checking an option
''' bolds its label and swaps the preview picture, and activating the form redraws it the same way.
''' Continuing first reconciles the shared k1 factor with the choice, then opens Curvas and, for
''' protected sections, a temperature or encasement form, sets cExposição = 1 and hides. Going back
''' resets to unprotected and reopens a form picked from the shared opção flags.
''' </summary>
Public Class cExposiçãoC

    Private Shared m_vb6FormDefInstance As cExposiçãoC
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Lazily creates the form when the cached one is missing or disposed, so callers always get a
    ''' live instance; m_InitializingDefInstance is True only while that constructor runs. The
    ''' setter replaces the cached instance directly.
    ''' </summary>
    Public Shared Property DefInstance() As cExposiçãoC
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New cExposiçãoC()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(value As cExposiçãoC)
            m_vb6FormDefInstance = value
        End Set
    End Property

    ''' <summary>
    ''' Uses the _solid images when Navigation.ExposicaoOutroSolido is True. With no option checked
    ''' the image is left as it was; if several were checked, the later test wins.
    ''' </summary>
    Private Sub RefreshOptions()

        If Not Navigation.ExposicaoOutroSolido Then
            If Option3.Checked = True Then Picture1.Image = My.Resources._4s_C
            If Option4.Checked = True Then Picture1.Image = My.Resources._4c_C
            If Option5.Checked = True Then Picture1.Image = My.Resources._4cx_C
        Else
            If Option3.Checked = True Then Picture1.Image = My.Resources._4s_C_solid
            If Option4.Checked = True Then Picture1.Image = My.Resources._4c_C_solid
            If Option5.Checked = True Then Picture1.Image = My.Resources._4cx_C_solid
        End If

    End Sub

    Private Sub Option345_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged, Option5.CheckedChanged, Option4.CheckedChanged
        ' sender is Object, so Checked and font are resolved late-bound at run time. Only the
        ' newly checked option refreshes the picture; the unchecked one just goes back to regular
        ' weight.
        If sender.Checked Then
            sender.font = New Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RefreshOptions()
        Else
            sender.font = New Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Going back resets the choice to unprotected; checking Option3 also fires
        ' Option345_CheckedChanged, which bolds it and refreshes the picture.
        protecção = False
        Hide()
        Option3.Enabled = True
        Option4.Enabled = True
        Option5.Enabled = True
        Option3.Checked = True

        ' Select Case True runs the first case whose expression is True. Or and And don't
        ' short-circuit, so every operand, including the RadioButton1 and Option1 states, is read.
        ' For example, opção10 and opção10temp both True fails the first opção10 case and, if
        ' CS_BendingAxialTemp.RadioButton1 is unchecked, shows CS_BendingAxialTemp. Flags matching
        ' none of the earlier cases end on Results.
        Select Case True
            Case opção1
                CS_Tension.Show()
                CS_Tension.BringToFront()
            Case opção7 Or opção8
                Form10.Show()
                Form10.BringToFront()
            Case opção9_3
                CS_BendingShear.Show()
            Case opção10 And Not opção10temp And Not CS_BendingAxial.RadioButton1.Checked
                ' When opção10temp is set, the next case shows the temperature form.
                If Not opção10temp Then
                    CS_BendingAxial.Show()
                    CS_BendingAxial.BringToFront()
                End If
            Case opção10 And Not CS_BendingAxialTemp.RadioButton1.Checked
                If Not opção10temp Then
                    CS_BendingAxial.Show()
                    CS_BendingAxial.BringToFront()
                Else
                    CS_BendingAxialTemp.Show()
                    CS_BendingAxialTemp.BringToFront()
                End If
            Case opção10b And Not CS_BiAxialBending.RadioButton1.Checked
                CS_BiAxialBending.Show()
                CS_BiAxialBending.BringToFront()
            Case opção12 And Not CS_Compression.Option1.Checked
                CS_Compression.Show()
                CS_Compression.BringToFront()
            Case Not opção6
                Results.Show()
                Results.BringToFront()
            Case Else
                Results.Show()
                Results.BringToFront()
        End Select
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click

        ' Only when Navigation.HasK1: k1 must be 0.85 for a protected section (Option4 or Option5)
        ' and 0.7 for Option3. Answering No clears message and leaves the whole click, so nothing
        ' below runs; Yes switches k1, checks the matching AdaptationFactors option and
        ' recalculates through calcularintermedio. The tests use exact equality, so any other k1
        ' value is left alone.
        If Navigation.HasK1 Then
            If k1 = 0.7 And Not Option3.Checked Then
                message = T.T("The adaption factor currently defined is for a profile without protection (k1=0.7). If the profile is protected this value must be k1=0.85!") & vbCrLf & vbCrLf & T.T("Do you wish to consider k1=0.85 and proceed?")
                If MsgBox(message, vbExclamation + vbYesNo + vbDefaultButton1, title) = vbNo Then message = "" : Exit Sub
                k1 = 0.85
                AdaptationFactors.ValorK1_085.Checked = True
                Navigation.MechanicalForm.calcularintermedio()
            ElseIf k1 = 0.85 And Option3.Checked Then
                message = T.T("The adaption factor currently defined is for a profile with protection (k1=0.85). If the profile is not protected this value must be k1=0.7!") & vbCrLf & vbCrLf & T.T("Do you wish to consider k1=0.7 and proceed?")
                If MsgBox(message, vbExclamation + vbYesNo + vbDefaultButton1, title) = vbNo Then message = "" : Exit Sub
                k1 = 0.7
                AdaptationFactors.ValorK1_07.Checked = True
                Navigation.MechanicalForm.calcularintermedio()
            End If
        End If
        message = ""
        ' With no option checked the user is warned and the form stays open.
        If Option3.Checked = False And Option4.Checked = False And Option5.Checked = False Then
            message = T.T("Please choose a section protection!")
            MsgBox(message, vbExclamation, title)
        Else
            If Option3.Checked Then
                Curvas.Command6.Enabled = False
                Curvas.Label3.Text = T.T("Unprotected profile")
                Curvas.Label4.Text = T.T("No protection material")
                protecção = False
                Curvas.Show()
                Curvas.BringToFront()
            Else
                If Option4.Checked Then Curvas.Label3.Text = T.T("Profile with contour encasement")
                If Option5.Checked Then Curvas.Label3.Text = T.T("Profile with hollow encasement")
                Curvas.Command6.Enabled = True
                protecção = True
                ' OK opens revTemperatura, any other result opens Revestimento. If
                ' HasWritePermissions fails, the sub exits before cExposição is set and before
                ' hiding, so this form stays visible.
                If dlgRevestimento.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Not HasWritePermissions() Then Exit Sub
                    revTemperatura.Show()
                    revTemperatura.BringToFront()
                Else
                    Revestimento.Show()
                    Revestimento.BringToFront()
                End If
            End If
            ' Reached on every path except the permission exit.
            cExposição = 1
            Me.Hide()
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The form is hidden while About is shown modally, then shown and focused again once it
        ' closes.
        Hide()
        About.ShowDialog()
        Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub cExposiçãoC_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RefreshOptions()
    End Sub

    Private Sub cExposiçãoC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled except on shutdown, a task-manager close or application exit; a user
        ' close runs ExitAll instead, and any other close reason just keeps the form shown.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            Show()
            Me.Focus()
            ExitAll()
        Else
            Show()
            Me.Focus()
        End If
    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        relatorio4()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' message and title are shared, so title stays "Warning" for later MsgBox calls that pass
        ' it, such as those in Command3_Click.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?") : title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        ' Only Yes restarts the whole calculation; No or closing the dialog keeps the data.
        Select Case Dialog4.ShowDialog()
            Case System.Windows.Forms.DialogResult.No, System.Windows.Forms.DialogResult.Cancel
                Exit Sub
            Case Else
                reiniciarTUDO()
                InitialMenu.Show()
                InitialMenu.BringToFront()
                Me.Hide()
        End Select
    End Sub

    Private Sub cExposiçãoC_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
End Class
