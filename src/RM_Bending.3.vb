' Event handlers for the bending form: picking the bending axis, switching the LTB option on or
' off, defining buckling data, opening helper windows, and starting or restarting the calculation.
' The Define button reads the buckling length, sets profile.Type from the section combo, and opens
' a modal LateralBuckling dialog. On OK, that dialog's results are copied into fields declared
' elsewhere (C1, C2, Mcr, MfiEd and others) and shown in the text boxes. Fields such as EncLat,
' message, title and profile carry state between the handlers here. When EncLat is set, edits to
' the length or the C1/C2 boxes call refreshC1C2Mcr.
Imports Fidesc4.ReductionFactors

Partial Public Class RM_Bending
    Inherits System.Windows.Forms.Form

    Friend WithEvents CcLabel2 As ccLabelUserControl.ccLabel
    Friend WithEvents CcLabel1 As ccLabelUserControl.ccLabel
    Friend WithEvents butDefine As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents optLoadFunctionTemperature As System.Windows.Forms.RadioButton
    Friend WithEvents optCriticalTemperatureFunctionLoads As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Both fonts are created once and reused by the load-option handler, so toggling an option
    ''' never allocates a new Font.
    ''' </summary>
    Private ReadOnly optionCheckedFont As New Font("arial narrow", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    Private ReadOnly optionUncheckedFont As New Font("arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDefine.Click
        If Not CheckValues(False) Then Exit Sub
        message = ""

        ' Val returns 0 for empty or non-numeric text and reads only the leading number, so "abc"
        ' is rejected but "12abc" gives 12. A zero length clears the box and stops before any
        ' dialog opens.
        If Val(Text4.Text) = 0 Then
            Text4.Text = ""
            message = T.T("Please enter buckling length between lateral restraints before defining the load.")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
        Else
            L_LTB = Val(Text4.Text)

            FlexaoComposta = False

            'checking profile section
            If Combo1.SelectedIndex = 12 Then
                'user defined profile selected. Find the correct class type for this profile from the list
                Dim tmpProfile As String() = UserProfiles.GetProfile(Combo2.SelectedItem)

                'find the type of the user defined profile
                Select Case tmpProfile(1)
                    ' tmpProfile(1) is a string, and VB converts it for these numeric cases. A
                    ' value outside 0 to 5 leaves profile.Type as it was.
                    Case 0
                        profile.Type = clsSection.ProfileType.I
                    Case 1
                        profile.Type = clsSection.ProfileType.RHS_or_SHS
                    Case 2
                        profile.Type = clsSection.ProfileType.CHS
                    Case 3
                        profile.Type = clsSection.ProfileType.RHS_or_SHS_solid
                    Case 4
                        profile.Type = clsSection.ProfileType.CHS_solid
                    Case 5
                        profile.Type = clsSection.ProfileType.Iass
                End Select
            Else
                'default profiles
                Select Case Combo1.SelectedIndex
                    ' Index 12 is taken by the branch above. So 0 to 8 map to I, 9 to CHS, and 10,
                    ' 11 and anything above 12 fall to RHS_or_SHS. A value of -1, meaning no
                    ' selection, also counts as I.
                    Case Is <= 8
                        profile.Type = clsSection.ProfileType.I
                    Case 9
                        profile.Type = clsSection.ProfileType.CHS
                    Case Else
                        profile.Type = clsSection.ProfileType.RHS_or_SHS
                End Select
            End If

            'create new instance from class LateralBuckling
            Dim DxfrmLateralBuckling As New LateralBuckling

            ' The length has to be set before ShowDialog so the dialog can use it while it is
            ' open.
            DxfrmLateralBuckling.lficontr = L_LTB

            ' This form is hidden while the modal dialog runs. Only Cancel and OK show it again,
            ' so an Abort result leaves it hidden.
            Me.Hide()
            Dim r As DialogResult = DxfrmLateralBuckling.ShowDialog
            If r = Windows.Forms.DialogResult.Cancel Then
                EncLat = False

                ' Checking optNO_LTB runs RadioButton12_CheckedChanged, which hides the LTB group
                ' and clears Text4 and Text1.
                optNO_LTB.Checked = True

                Me.Show()
            Else
                If r = Windows.Forms.DialogResult.Abort Then
                    r = r
                ElseIf r = Windows.Forms.DialogResult.OK Then
                    Me.Show()

                    psi = DxfrmLateralBuckling.psi
                    C1 = DxfrmLateralBuckling.C1
                    C2 = DxfrmLateralBuckling.C2
                    Mcr = DxfrmLateralBuckling.Mcr
                    MfiEd = DxfrmLateralBuckling.MfiEd
                    zg = DxfrmLateralBuckling.zg
                    kz = DxfrmLateralBuckling.kz
                    kw = DxfrmLateralBuckling.kw
                    loadvalue = DxfrmLateralBuckling.loadvalue
                    same = DxfrmLateralBuckling.same
                    moment = DxfrmLateralBuckling.moment

                    ' For Iass sections, psi_f and zj come from the two flange inertias about the
                    ' weak axis. Example: t1=10, b1=200, t2=10, b2=100 gives Igzj1≈6,666,667 and
                    ' Igzj2≈833,333, so psi_f≈0.778. With h=400, hj=390 and
                    ' zj=0.8×0.778×195≈121.3. When psi_f is negative, the 0.8 factor is dropped.
                    If profile.Type = clsSection.ProfileType.Iass Then
                        Dim Igzj1 As Double = profile.t1 * profile.b1 ^ 3 / 12
                        Dim Igzj2 As Double = profile.t2 * profile.b2 ^ 3 / 12

                        psi_f = (Igzj1 - Igzj2) / (Igzj1 + Igzj2)
                        Dim hj As Double 'lever arm between the middle planes of the flanges
                        hj = profile.h - profile.t1 / 2 - profile.t2 / 2

                        If psi_f >= 0 Then
                            zj = 0.8 * psi_f * (hj / 2)
                        Else
                            zj = psi_f * (hj / 2)
                        End If
                    End If
                End If
                ' This block runs for every non-Cancel result, Abort included, and fills the boxes
                ' from the current field values.
                Frame1.Visible = False
                GroupBox1.Visible = True

                TextBox1.Text = FormatarNum(C1, 3)
                TextBox2.Text = FormatarNum(C2, 3)
                ' A nonzero MfiEd is scaled by 10^-6, made positive and locked. For example,
                ' -150,000,000 gives 150 passed with 3 decimals. When MfiEd is zero, the box is
                ' unlocked and emptied so the user can type a value.
                If MfiEd <> 0 Then
                    Text1.Text = FormatarNum(System.Math.Abs(MfiEd * (10 ^ -6)), 3)
                    Text1.Enabled = False
                Else
                    Text1.Enabled = True
                    Text1.Text = ""
                End If

                txtMcr.Text = FormatarNum(System.Math.Abs(Mcr * (10 ^ -6)), 3)
            End If
            DxfrmLateralBuckling.Dispose()
        End If
    End Sub

    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNO_LTB.CheckedChanged, optWith_LTB.CheckedChanged
        ' Any change of the LTB option drops previously defined buckling data. The user must press
        ' Define again before the refresh routines run.
        EncLat = False
        If optWith_LTB.Checked = True Then
            pnl_factorf.Visible = True
            rbtn_factorfYes.Checked = True
            Frame2.Height = 70
            Label9.Enabled = True
            Label11.Enabled = True
            Label7.Enabled = True
            Text4.Enabled = True
            butDefine.Enabled = True
            Frame1.Visible = False
            GroupBox1.Visible = True
            ' Frame1 and GroupBox1 swap visibility. GroupBox1 is moved to a fixed Y of 174 so it
            ' fills the space Frame1 leaves.
            GroupBox1.Location = New Point(GroupBox1.Location.X, 174)
            lblK1.Text = "?"
            lblK2.Text = "?"
            butDefine.Text = "Define"
            txtMcr.Text = ""
            Exit Sub
        Else
            pnl_factorf.Visible = False
            Frame2.Height = 45
            Label9.Enabled = False
            Label11.Enabled = False
            Label7.Enabled = False
            Text4.Text = ""
            Text4.Enabled = False
            butDefine.Enabled = False
            Frame1.Visible = True
            GroupBox1.Visible = False

            Text1.Enabled = True
            Text1.Text = ""
            Exit Sub
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' And binds tighter than Or here. So CHS always matches, while "Other" or "Outro" matches
        ' only when OtherProfile.RadioButton3 is checked. On a match, the first K1 option is
        ' forced and the other two are disabled.
        If Combo1.Text = "CHS" Or (Combo1.Text = "Other" Or Combo1.Text = "Outro") And OtherProfile.RadioButton3.Checked = True Then
            AdaptationFactors.ValorK1_1.Checked = True : AdaptationFactors.ValorK1_07.Enabled = False : AdaptationFactors.ValorK1_085.Enabled = False
        Else
            AdaptationFactors.ValorK1_07.Enabled = True : AdaptationFactors.ValorK1_085.Enabled = True
        End If
        ' AdaptationFactors is shown without a dialog. This form stays hidden until other code
        ' shows it again.
        Me.Hide()
        AdaptationFactors.Panel1.Visible = False
        AdaptationFactors.Show()
        AdaptationFactors.BringToFront()
    End Sub

    Private Sub Text4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text4.TextChanged
        message = ""
        ' Bad input only sets message, and no box is shown here. A non-empty message stops the
        ' refresh below.
        If Not IsNumeric(sender.Text) And sender.Text <> "" And sender.text <> "." Then message = T.T("Please enter a number!")
        ' A lone "." becomes "0." with the caret at the end. That assignment raises TextChanged
        ' again, and "0." passes the numeric test.
        If sender.text = "." Then sender.text = "0." : sender.SelectionStart = Len(sender.text)

        If message = "" And EncLat Then
            refreshC1C2Mcr()
            refreshMomento()
        End If
    End Sub

    Private Sub RadioButton34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged, RadioButton3.CheckedChanged

        ' The handler looks only at the sender, not its Checked state, so it also runs when either
        ' button is unchecked. RadioButton3 unlocks C1, C2 and Mcr for manual entry. RadioButton4
        ' recomputes them and locks the boxes.
        If sender.Equals(RadioButton3) Then
            TextBox1.Enabled = True
            TextBox2.Enabled = True
            txtMcr.Enabled = True
            Exit Sub
        End If
        refreshC1C2Mcr()
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        txtMcr.Enabled = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Every keystroke in either box recomputes the values, so partial input reaches refreshC1C2Mcr
    ''' as it is typed.
    ''' </summary>
    Private Sub TextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged, TextBox1.TextChanged
        refreshC1C2Mcr()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Both options share this handler. The checked one turns bold and shows its label and input,
    ''' and the unchecked one hides its input and clears it.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLoadFunctionTemperature.CheckedChanged, optCriticalTemperatureFunctionLoads.CheckedChanged
        If sender.Checked Then
            sender.Font = optionCheckedFont

            Select Case True
                Case sender.Equals(optCriticalTemperatureFunctionLoads)
                    CcLabel1.Visible = True
                    Label38.Visible = True
                    Text1.Visible = True
                Case sender.Equals(optLoadFunctionTemperature)
                    CcLabel2.Visible = True
                    Label26.Visible = True
                    Text2.Visible = True
            End Select
        Else
            sender.Font = optionUncheckedFont
            Select Case True
                Case sender.Equals(optCriticalTemperatureFunctionLoads)
                    CcLabel1.Visible = False
                    Label38.Visible = False
                    Text1.Visible = False
                    ' Text1 keeps its value only when buckling is defined and the LateralBuckling
                    ' default instance has ComboBox1 at index 1.
                    If Not (EncLat And LateralBuckling.ComboBox1.SelectedIndex = 1) Then Text1.Text = ""
                Case sender.Equals(optLoadFunctionTemperature)
                    CcLabel2.Visible = False
                    Label26.Visible = False
                    Text2.Visible = False
                    Text2.Text = ""

            End Select
        End If
        ' After the toggle, a defined nonzero MfiEd is written back into Text1 and locked. This
        ' overrides the clearing above even when Text1 is hidden.
        If EncLat Then
            If MfiEd <> 0 Then
                Text1.Text = FormatarNum(System.Math.Abs(MfiEd * (10 ^ -6)), 3)
                Text1.Enabled = False
            Else
                Text1.Enabled = True
                Text1.Text = ""
            End If
        End If
    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinorAxis.CheckedChanged, optMajorAxis.CheckedChanged
        ' Only the major axis allows the LTB option. Choosing the minor axis forces optNO_LTB,
        ' which resets the buckling controls through its own handler. Frame2 stays enabled for
        ' both axes.
        If optMajorAxis.Checked = True Then
            optWith_LTB.Enabled = True
            Frame2.Enabled = True
            other_profile = 3
        Else
            optWith_LTB.Enabled = False
            Frame2.Enabled = True
            optNO_LTB.Checked = True
            other_profile = 4
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' The form hides while About is shown modally, then comes back with focus.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Call ExitAll()
    End Sub

    Private Sub Shear_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A Windows shutdown, task manager close or application exit proceeds; otherwise closing is
        ' cancelled. A user close goes through ExitAll, and any other close reason keeps the form
        ' shown.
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
        Dim f As New optTemperature1
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click, ToolStripMenuItem5.Click
        message = "" : message = T.T("Some data will be lost. Are you sure you want to restart calculation?") : title = T.T("Warning")
        Dim ans As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        ' Nothing is reset unless the user answers Yes. After reiniciarTUDO, the initial menu is
        ' brought forward before this form is hidden.
        If ans = Windows.Forms.DialogResult.No Then Exit Sub
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub ReductionFactorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Dim r As New ReductionFactors
        r.ShowDialog()
        r.Dispose()
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' The form registers itself in Navigation.MechanicalForm before Calcular runs.
        Navigation.MechanicalForm = Me
        Calcular(False)
    End Sub

    Public Sub ChangeK1()
        ' lblK1 shows the value of k1 passed with 2 decimals.
        lblK1.Text = FormatarNum(k1, 2)
    End Sub

    ''' <summary>
    ''' lblK1 is refreshed from k1 before Calcular(True) runs. This is the only path here that calls
    ''' it with True; Command3 calls it with False.
    ''' </summary>
    Public Sub CalcularIntermedio()
        ChangeK1()
        Calcular(True)
    End Sub
End Class
