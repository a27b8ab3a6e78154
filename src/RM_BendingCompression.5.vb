' Collects the inputs for a bending-plus-compression check and drives the dialogs that define the
' major-axis bending diagrams. Button2 validates the data and copies the system length into the
' moment forms. It then maps the chosen profile to profile.Type, opens Loads modally, and decides
' whether the lateral-torsional buckling section is shown. Shared flags such as momdef_y, momdef_z
' and EncLat tie the handlers together: editing a length clears them, which forces the diagrams to
' be defined again. Closing the form is cancelled unless Windows is shutting down, Task Manager is
' closing it, or GoingExit is set.
Partial Public Class RM_BendingCompression
    Inherits System.Windows.Forms.Form

    ' Profile

    Public WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label6, Label41, Label43, Label45 and Text2 are shown only while RadioButton7 is checked.
    ''' </summary>
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Used by RadioButton5678_CheckedChanged: the checked option gets this bolder font and the
    ''' unchecked one gets the font below.
    ''' </summary>
    Private ReadOnly radioOptionCheckedFont As New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Private ReadOnly radioOptionUncheckedFont As New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    ' ----------------------------------------------------------------------
    '   BENDING MOMENTS ABOUT THE MAJOR AXIS
    ' ----------------------------------------------------------------------

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Variables
        Dim profileName() As String
        Dim profileType As String
        Dim index As Integer

        ' ----------------------------------------------------------------------
        '   Verification 
        ' ----------------------------------------------------------------------
        If CheckValues(False) = False Then Exit Sub
        ' Val returns 0 for an empty or non-numeric entry, so a blank length is blocked here just
        ' like a typed 0.
        If Val(TextBox4.Text) = 0 Then
            message = T.T("Please enter the system length before defining the bending diagrams.")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        ' ----------------------------------------------------------------------
        '   Definition of the diagrams about the major axis
        ' ----------------------------------------------------------------------
        momdef_y = False
        ' momdef_y is cleared before the Loads dialog opens, so the buckling choice after the
        ' dialog can show that section only if momdef_y is True by then.
        Loads.Label1.Text = "y,fi,Ed"
        Loads.RadioButton4.Text = T.T("No moments about the major axis   (M          = 0)")
        Loads.RadioButton4.Checked = True

        ' Hide this form
        Me.Hide()

        ' Reset LTB
        resetLTB()
        ' Buckling results are discarded each time the diagrams are redefined, so the section has
        ' to be recomputed.
        EncLat = False
        HideLTB()

        momY_MI = 0

        ' The system length is copied into both moment forms and locked there, so the diagrams
        ' always use the length entered on this form.
        MomentsLoadsEndMoments.TextBox7.Text = TextBox4.Text
        MomentsLoadsEndMoments.TextBox7.Enabled = False

        MomentsLateralLoads.TextBox3.Text = TextBox4.Text
        MomentsLateralLoads.TextBox3.Enabled = False

        ' IF the profile is a user profile -> ...
        If Combo1.SelectedIndex = 12 Then

            ' Get the user profile
            profileName = UserProfiles.GetProfile(Combo2.SelectedItem)
            profileType = profileName(1)

            ' User profiles store their type as a string code from "0" to "5"; any other code
            ' leaves profile.Type as it was.
            If profileType = CStr(0) Then
                profile.Type = clsSection.ProfileType.I

            ElseIf profileType = CStr(1) Then
                profile.Type = clsSection.ProfileType.RHS_or_SHS

            ElseIf profileType = CStr(2) Then
                profile.Type = clsSection.ProfileType.CHS

            ElseIf profileType = CStr(3) Then
                profile.Type = clsSection.ProfileType.RHS_or_SHS_solid

            ElseIf profileType = CStr(4) Then
                profile.Type = clsSection.ProfileType.CHS_solid

                ' Composite Beam
            ElseIf profileType = CStr(5) Then
                profile.Type = clsSection.ProfileType.Iass

            End If

            ' Profiles
        Else
            index = Combo1.SelectedIndex()
            If index <= 8 Then
                profile.Type = clsSection.ProfileType.I
            ElseIf index = 9 Then
                profile.Type = clsSection.ProfileType.CHS
            Else
                profile.Type = clsSection.ProfileType.RHS_or_SHS
            End If
        End If

        ' ----------------------------------------------------------------------
        '   Define again the values
        ' ----------------------------------------------------------------------
        If (Loads.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            ' Lateral Torsional Buckling
            If (Option2.Checked) Or (Option3.Checked) Then

                ' Changes:
                Select Case Combo1.SelectedIndex - 9
                    ' Shifting by 9 makes indexes 9, 10 and 11 land on cases 0 to 2 and hide
                    ' buckling. For example, index 10 gives 1, so HideLTB runs. Index 12 (user
                    ' profile) lands on case 3, and indexes up to 8 fall to Case Else.
                    Case 0, 1, 2
                        HideLTB()
                    Case 3
                        If ((profile.Type = clsSection.ProfileType.I) Or (profile.Type = clsSection.ProfileType.Iass)) And (momdef_y) Then
                            ShowLTB()
                        Else
                            HideLTB()
                        End If
                    Case Else
                        ' Buckling is re-evaluated only when Option2 or Option3 is checked and the
                        ' dialog returned OK; otherwise the earlier HideLTB stays in effect.
                        If (momdef_y) And (Not Option1.Checked) Then ShowLTB()
                End Select

            End If
        End If

        ' Show the form
        Me.Show()

    End Sub

    ''' <summary>
    ''' Keeps GroupBox4 in step with EncLat and resizes the form in both cases, because hiding or
    ''' showing the group changes the layout.
    ''' </summary>
    Private Sub RefreshEncLat()
        If EncLat Then
            GroupBox4.Visible = True
            RefreshSize()
        Else
            GroupBox4.Visible = False
            RefreshSize()
        End If
    End Sub

    Private Sub BendingCompression_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Runs on every show or hide, including the hide and show around the Loads dialog.
        RefreshEncLat()
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, and the branch is picked by which button raised the
    ''' event.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioChangeNo.CheckedChanged, radioChangeYes.CheckedChanged
        ' If Changes
        If sender.Equals(radioChangeYes) Then
            TextBox9.Enabled = True
            TextBox8.Enabled = True
            txtMcr.Enabled = True
        Else
            If EncLat Then
                ' Coefficients and Mcr are recalculated before the fields are locked, so they show
                ' computed values rather than the user's edits.
                refreshC1C2Mcr()
            End If
            TextBox9.Enabled = False
            TextBox8.Enabled = False
            txtMcr.Enabled = False
        End If
    End Sub

    Private Sub TextBox98_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged, TextBox9.TextChanged
        ' While a buckling result exists, editing TextBox8 or TextBox9 recalculates it at once.
        If EncLat Then
            refreshC1C2Mcr()
        End If
    End Sub

    Private Sub TextBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEncLatL.TextChanged
        ' Any change to the buckling length invalidates the current result and hides its group.
        EncLat = False
        RefreshEncLat()
    End Sub

    ''' <summary>
    ''' sender is used late-bound here (Font, Checked), so this relies on Option Strict being off.
    ''' </summary>
    Private Sub RadioButton5678_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged, RadioButton5.CheckedChanged
        If sender.Checked Then
            sender.Font = radioOptionCheckedFont
            If True = sender.Equals(RadioButton7) Then
                Label6.Visible = True
                Label41.Visible = True
                Label43.Visible = True
                Label45.Visible = True
                Text2.Visible = True
            End If
        Else
            sender.Font = radioOptionUncheckedFont
            If True = sender.Equals(RadioButton7) Then
                Label6.Visible = False
                Label41.Visible = False
                Label43.Visible = False
                Label45.Visible = False
                Text2.Visible = False
                ' Text2 is cleared when hidden, so a stale value is not used after the option is
                ' switched off.
                Text2.Text = ""
            End If
        End If
    End Sub

    Private Sub Combo3_RightToLeftChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.RightToLeftChanged
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        ' This assignment raises txtEncLatL's TextChanged when the text differs, which also clears
        ' EncLat.
        txtEncLatL.Text = TextBox5.Text
        optNO_LTB.Checked = True
        ' A new length invalidates the minor-axis moments, so Button3 goes back to asking for a
        ' definition.
        momdef_z = False
        Button3.Text = T.T("Define")
    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' Changing the system length discards every major-axis moment value and hides the related
        ' frames, so the diagrams must be defined again through Button2.
        momdef_y = False
        Button2.Text = T.T("Define")
        momY_MI = 0 : momY_carga = 0 : momY_M1 = 0 : momY_M2 = 0 : momY_MQ = 0 : momy_Mmax = 0
        BendingDiagrams_y = BendingDiagramsEnum.NoMoments
        Frame2.Visible = False
        GroupBox4.Visible = False
        RefreshSize()
    End Sub

    Private Sub txtBuckZ_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuckZ.TextChanged
        ' Changing the buckling length resets the buckling option to "no".
        optNO_LTB.Checked = True
    End Sub

    Private Sub GroupBox6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' The form is hidden while the modal About box is open and shown again afterwards.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ExitAll()
    End Sub

    Private Sub BendingCompression_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A Windows shutdown, task manager close or application exit proceeds; otherwise the close
        ' is cancelled, so this form is not disposed; a user close goes through ExitAll, any other
        ' close reason just shows the form again.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            ExitAll()


        Else
            Me.Show()
            Me.Focus()

        End If
    End Sub

    Private Sub ComoCalcularATemperaturaCríticaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' Using disposes the dialog once it closes, so each click creates a fresh instance.
        Using frm As New optTemperature1
            frm.ShowDialog()
        End Using

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click, ToolStripMenuItem5.Click
        ' The restart happens only if the user confirms; answering No leaves every value
        ' untouched.
        message = "" : message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dim res = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        If res = Windows.Forms.DialogResult.No Then
        Else
            ' All data is reset before the initial menu is brought back and this form is hidden.
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub

    Private Sub ReductionFactorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        ' Opened modally and disposed on close, like the temperature dialog.
        Using frm As New ReductionFactors
            frm.ShowDialog()
        End Using
    End Sub

End Class
