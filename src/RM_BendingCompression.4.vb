' Handles the member-buckling inputs on this form: it validates the restraint length, the span and
' the lz,fi/L factor, then opens a LateralBuckling dialog set up for the current y-axis bending
' diagram. On OK it copies that dialog's results (C1, C2, Mcr and related values) into shared
' variables and shows them. The radio handlers switch between a computed Mcr and one the user must
' type, driven by the shared flags EncLat and UserMustDefineMcr. ShowLTB and HideLTB toggle the
' LTB groups and both end in RefreshSize, which sets the form height from whatever is visible.
' Button3 opens the loads dialog.
Partial Public Class RM_BendingCompression
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBuckY As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents optNO_LTB As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Two fonts built once per form instance and reused by the option handler, so switching
    ''' options only swaps Font references rather than creating new Font objects.
    ''' </summary>
    Private ReadOnly optionRegularFont As New System.Drawing.Font("microsoft sans serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private ReadOnly optionBoldFont As New System.Drawing.Font("microsoft sans serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

    ' declare module's private variables

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDefine.Click
        ' Button to define lateral torsional buckling
        ' Creating LTB to mechanical buckling

        ' Lcr check
        If Val(txtEncLatL.Text) = 0 Then
            ' Val of an empty or non-numeric text gives 0, so a blank restraint length is cleared
            ' and rejected before any dialog is built.
            txtEncLatL.Text = "" : message = T.T("Please enter buckling length between lateral restraints before defining the load.") : MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, title) : Exit Sub
        End If
        ' TextBox4 holds Ly and is the upper bound; equality passes and leads to the equal-length
        ' branch below.
        If Val(txtEncLatL.Text) > Val(TextBox4.Text) Then message = T.T("The buckling length between lateral restraints should be less or equal than Ly.") : MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, title) : Exit Sub
        ' An empty factor is accepted and later makes kz start at 1.0 and stay editable; only a
        ' typed value below 0.5 is refused.
        If Val(txtBuckZ.Text) < 0.5 And txtBuckZ.Text <> "" Then
            message = T.T("The effective length factor lz,fi/L cannot be less than 0.5.") : MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : txtBuckZ.Focus() : Exit Sub
        End If

        ' These shared values are set before the dialog opens and stay set even if the dialog is
        ' later cancelled.
        L_LTB = Val(txtEncLatL.Text)

        ' A new LateralBuckling instance is created on each click, so its controls start from
        ' their designer defaults and are configured below before ShowDialog.
        Dim ltb As New LateralBuckling
        ltb.lficontr = L_LTB

        FlexaoComposta = True
        FlexaoCompostaL = Val(TextBox4.Text)
        FlexaoCompostaL_ = Val(txtEncLatL.Text)

        ' The branch is chosen by exact text equality, not numeric equality, so "5" and "5.0" take
        ' the Else branch; FlexaoCompostaLcritL records which branch ran.
        If txtEncLatL.Text = TextBox4.Text Then
            FlexaoCompostaLcritL = True
            With ltb
                ' Each diagram type fixes and locks the dialog's combo selections; the index
                ' values are passed as they stand.
                Select Case BendingDiagrams_y
                    Case BendingDiagramsEnum.A : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 2 : .ComboBox1.SelectedIndex = 1 : .RefreshCombo1()

                        ' Same rule in every case below: with no factor typed, kz starts at 1.0
                        ' and stays editable; otherwise the typed factor is copied into kz and
                        ' locked.
                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        ' Case A passes the load value scaled by 0.001 while case B passes it
                        ' unscaled, e.g. momY_carga = 5000 shows 5 here but 5000 under B.
                        .TextBox5.Enabled = False : .TextBox5.Text = momY_carga * 0.001

                    Case BendingDiagramsEnum.B : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .RefreshCombo1() : .ComboBox2.SelectedIndex = 0 : .ComboBox1.SelectedIndex = 1

                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        .TextBox5.Enabled = False : .TextBox5.Text = momY_carga

                    ' DEF takes Psi from DiagramaMomentosPsi and locks it, selecting ComboBox1
                    ' index 0 without setting ComboBox2.
                    Case BendingDiagramsEnum.DEF : .TextBox1.Text = DiagramaMomentosPsi : .TextBox1.Enabled = False : .ComboBox1.Enabled = False : .ComboBox1.SelectedIndex = 0

                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        .RefreshCombo1()

                    ' D and E put the larger end-moment magnitude in TextBox4: momY_M1 = -30 and
                    ' momY_M2 = 20 give 30.
                    Case BendingDiagramsEnum.D : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 3 : .ComboBox1.SelectedIndex = 1 : .TextBox1.Text = DiagramaMomentosPsi : .TextBox1.Enabled = False
                        .TextBox4.Enabled = False : .TextBox4.Text = Math.Max(Math.Abs(momY_M1), Math.Abs(momY_M2)) : .TextBox3.Text = momY_carga * 0.001 : .TextBox3.Enabled = False

                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        .RefreshCombo1()

                    Case BendingDiagramsEnum.E : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 1 : .ComboBox1.SelectedIndex = 1 : .TextBox1.Text = DiagramaMomentosPsi : .TextBox1.Enabled = False
                        .TextBox4.Enabled = False : .TextBox4.Text = Math.Max(Math.Abs(momY_M1), Math.Abs(momY_M2)) : .TextBox3.Text = momY_carga : .TextBox3.Enabled = False

                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        .RefreshCombo1()
                End Select
            End With
        Else
            FlexaoCompostaLcritL = False

            With ltb
                Select Case BendingDiagrams_y
                    ' If the restraint length exceeds half of Ly (Ly = 6, restraint 4 > 3), the
                    ' choices are locked; otherwise ComboBox1 stays open and Psi is left blank for
                    ' the user.
                    Case BendingDiagramsEnum.A : If Val(txtEncLatL.Text) > Val(TextBox4.Text) / 2 Then : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 3 : .ComboBox1.SelectedIndex = 1

                            .TextBox3.Enabled = False : .TextBox3.Text = momY_carga * 0.001

                            If txtBuckZ.Text = "" Then
                                .txtKz.Text = "1.0" : .txtKz.Enabled = True
                            Else
                                .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                            End If

                            .RefreshCombo1()

                        Else
                            .ComboBox1.Enabled = True : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 3 : .ComboBox1.SelectedIndex = 0 : .RefreshCombo1() : .TextBox1.Text = "" : .TextBox1.Enabled = True : .TextBox3.Enabled = False : .TextBox3.Text = momY_carga * 0.001

                            If txtBuckZ.Text = "" Then
                                .txtKz.Text = "1.0" : .txtKz.Enabled = True
                            Else
                                .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                            End If

                        End If

                        ' RefreshCargaPontual runs after either sub-branch, once the combo and
                        ' load fields are set.
                        .RefreshCargaPontual()

                    ' In the unequal-length branch, B leaves both Psi and TextBox4 blank and
                    ' editable for the user to fill.
                    Case BendingDiagramsEnum.B : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .ComboBox1.SelectedIndex = 1 : .RefreshCombo1() : .ComboBox2.SelectedIndex = 1 : .TextBox1.Text = "" : .TextBox1.Enabled = True : .TextBox4.Text = "" : .TextBox4.Enabled = True

                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        .TextBox3.Enabled = False : .TextBox3.Text = momY_carga

                    Case BendingDiagramsEnum.DEF : .TextBox1.Text = "" : .TextBox1.Enabled = True : .ComboBox1.SelectedIndex = 0 : .ComboBox1.Enabled = False

                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        .RefreshCombo1()

                    Case BendingDiagramsEnum.E : .TextBox1.Text = "" : .TextBox4.Text = "" : .TextBox1.Enabled = True : .TextBox4.Enabled = True : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 1 : .ComboBox1.SelectedIndex = 1 : .TextBox3.Text = momY_carga
                        .TextBox3.Enabled = False

                        If txtBuckZ.Text = "" Then
                            .txtKz.Text = "1.0" : .txtKz.Enabled = True
                        Else
                            .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                        End If

                        .RefreshCombo1()

                    Case BendingDiagramsEnum.D : If Val(txtEncLatL.Text) > Val(TextBox4.Text) / 2 Then : .ComboBox1.Enabled = False : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 3 : .ComboBox1.SelectedIndex = 1 : .TextBox1.Text = DiagramaMomentosPsi : .TextBox1.Enabled = False : .TextBox4.Enabled = False
                            .TextBox4.Text = Math.Max(Math.Abs(momY_M1), Math.Abs(momY_M2)) : .TextBox3.Text = momY_carga * 0.001 : .TextBox3.Enabled = False

                            If txtBuckZ.Text = "" Then
                                .txtKz.Text = "1.0" : .txtKz.Enabled = True
                            Else
                                .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                            End If

                            .RefreshCombo1()

                        Else
                            .ComboBox1.Enabled = True : .ComboBox2.Enabled = False : .ComboBox2.SelectedIndex = 3 : .ComboBox1.SelectedIndex = 0 : .RefreshCombo1() : .TextBox1.Text = "" : .TextBox1.Enabled = True : .TextBox3.Enabled = False : .TextBox3.Text = momY_carga * 0.001

                            If txtBuckZ.Text = "" Then
                                .txtKz.Text = "1.0" : .txtKz.Enabled = True
                            Else
                                .txtKz.Text = txtBuckZ.Text : .txtKz.Enabled = False
                            End If

                        End If

                        .RefreshCargaPontual()
                End Select
            End With

        End If

        ' The form hides while the modal dialog runs and is shown again for every result.
        Me.Hide()

        Dim result As DialogResult
        result = ltb.ShowDialog()

        ' Checking optNO_LTB unchecks RadioButton1, whose CheckedChanged runs the radio handler's
        ' final Else and clears the LTB state before returning.
        If result = DialogResult.Cancel Then
            EncLat = False
            Me.optNO_LTB.Checked = True

            ltb.Dispose()
            Me.Show() : Exit Sub
        ElseIf result = DialogResult.Abort Then
        ElseIf result = DialogResult.OK Then
            Me.Show()
            ' Results are copied into the shared variables only on OK and before the dialog is
            ' disposed.
            psi = ltb.psi
            C1 = ltb.C1
            C2 = ltb.C2
            Mcr = ltb.Mcr
            MfiEd = ltb.MfiEd
            zg = ltb.zg
            kz = ltb.kz
            kw = ltb.kw
            loadvalue = ltb.loadvalue
            same = ltb.same
            moment = ltb.moment
        End If
        ' An Abort result copies nothing, so the display below repeats the C1, C2 and Mcr values
        ' held from before.
        ltb.Dispose()

        '1.6.4.1.6       Show the Mcr values
        Me.TextBox9.Text = FormatarNum(C1, 3) : Me.TextBox8.Text = FormatarNum(C2, 3)
        Me.radioChangeNo.Checked = True 'shows the moment values
        ' Mcr is scaled by 10^-6 and shown as a magnitude: Mcr = -2.5E8 displays 250.000.
        Me.txtMcr.Text = FormatarNum(Math.Abs(Mcr * 10 ^ -6), 3)
        Me.Panel2.Visible = True
        Me.lblChange.Enabled = True
        Me.lblChange.Visible = True
        Me.radioChangeNo.Enabled = True
        radioChangeYes.Enabled = True
        Me.radioChangeNo.Visible = True
        Me.radioChangeYes.Visible = True
        ' A child's Visible reads False while its form is hidden, so the form is shown before
        ' RefreshSize measures the panels.
        Me.Show() 'showing and refreshing form
        Me.BringToFront()
        Call RefreshSize()
    End Sub

    ''' <summary>
    ''' Switches the form to manual Mcr entry: it warns, sets EncLat and UserMustDefineMcr, disables
    ''' the define button and the change options, and leaves only the empty Mcr box in focus.
    ''' </summary>
    Private Sub UserDefineMcr(ByVal msg As String)
        MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

        ' global variables
        EncLat = True
        ' private variable - used below
        UserMustDefineMcr = True

        ' EncLat is set first so ShowLTB makes GroupBox4 visible.
        Call ShowLTB()
        Me.lblChange.Enabled = False
        Me.radioChangeYes.Checked = True ' shows the moment and shear force values
        Me.radioChangeNo.Enabled = False
        radioChangeYes.Enabled = False
        Me.butDefine.Enabled = False 'disabling the button and showing parts of the form
        Me.txtMcr.Text = "" 'empyting the text in the lateral torsional buckling
        ' Only Panel2, holding the Mcr box, is shown and moved up to 15; RefreshSize then sizes
        ' GroupBox4 from Panel2.
        Me.Panel1.Visible = False : Me.Panel2.Visible = True : Me.Panel2.Top = 15
        Me.txtMcr.Enabled = True : Me.txtMcr.Focus()
        Call RefreshSize()
    End Sub


    ''' <summary>
    ''' Shared by both LTB radio buttons; the sender test restricts the factor checks to the event
    ''' raised by optNO_LTB while RadioButton1 is checked.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNO_LTB.CheckedChanged, RadioButton1.CheckedChanged
        ' Lateral Torsional Radio Buttons
        'different sizes
        If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked = True And sender Is optNO_LTB Then
            ' if both length are equal, the user can define Mcr,
            ' otherwise a warning is showed
            If TextBox4.Text = TextBox5.Text Then
                ' Matching texts in TextBox4 and TextBox5 let the user supply Mcr; otherwise the
                ' LTB choice is undone.
                Call UserDefineMcr(T.T("Since lz,fi/L > 1.0, the Elastic Critical Moment (Mcr) has to be defined by the user."))
            Else
                MsgBox(T.T("Since lz,fi/L > 1.0 and Ly≠Lz FIDESC4 can't continue with the calculation."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                ' Re-checking optNO_LTB unchecks RadioButton1, so this handler runs again through
                ' its final Else and resets the state.
                optNO_LTB.Checked = True
            End If

        Else
            ' An empty factor gives Val 0, skips this check and the next, and reaches the set-up
            ' below without touching kz.
            If Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked = True And sender Is optNO_LTB Then

                Select Case BendingDiagrams_y

                    Case BendingDiagramsEnum.A, BendingDiagramsEnum.B, BendingDiagramsEnum.DEF
                        ' These settings go to the default instance of LateralBuckling.
                        LateralBuckling.txtKz.Text = txtBuckZ.Text
                        LateralBuckling.txtKz.Enabled = False
                    Case Else
                        Call UserDefineMcr(T.T("Due to 0.5 <= lz,fi/L < 1.0 and the bending diagrams currently selected, the Elastic Critical Moment (Mcr) has to be defined by the user."))

                        ' Exiting keeps the set-up block below from overriding the layout
                        ' UserDefineMcr just made.
                        Exit Sub
                End Select

            End If

            If Val(txtBuckZ.Text) = 1 And RadioButton1.Checked = True And sender Is optNO_LTB Then
                LateralBuckling.txtKz.Text = "1.0"
                LateralBuckling.txtKz.Enabled = False
            End If

            If RadioButton1.Checked = True Then
                ' Once UserMustDefineMcr is set, later events leave the manual layout alone until
                ' RadioButton1 is unchecked, which clears the flag.
                If UserMustDefineMcr = False Then
                    butDefine.Enabled = True ' enabling the next button
                    pnl_factorf.Visible = True
                    rbtn_factorfYes.Checked = True
                    Frame2.Height = 70
                    radioChangeNo.Enabled = True : radioChangeYes.Enabled = True
                    Label19.Enabled = True
                    Label7.Enabled = True
                    Label20.Enabled = True
                    ' txtEncLatL is left disabled here, whatever its comment says.
                    txtEncLatL.Enabled = False ' enabling the next group box
                    EncLat = True
                    Call ShowLTB()
                    Me.lblChange.Enabled = False
                    Me.radioChangeYes.Checked = True 'shows the moment and shear force values
                    Me.radioChangeNo.Enabled = False
                    radioChangeYes.Enabled = False
                    Me.txtMcr.Enabled = False 'fixing the lateral tortional buckling values
                    Me.Panel1.Visible = True : Me.Panel2.Visible = False : Me.Panel2.Top = 90
                    Me.lblChange.Visible = False 'hideing the moment and shear force values
                    Me.radioChangeYes.Visible = False : Me.radioChangeNo.Visible = False
                End If
            Else
                ' Unchecking RadioButton1 clears both flags and shrinks Frame2 to 45, so
                ' RefreshSize adds less height.
                UserMustDefineMcr = False
                EncLat = False
                pnl_factorf.Visible = False
                Frame2.Height = 45
                Label7.Enabled = False : butDefine.Enabled = False
                Label19.Enabled = False
                Label20.Enabled = False
                txtEncLatL.Enabled = False
                GroupBox4.Visible = False
                RefreshSize()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Shared by the three axis options: it bolds the sender, enables the length inputs, blanks the
    ''' length for the excluded axis, sets profile.Type from Combo1, then shows or hides LTB.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged, Option2.CheckedChanged, Option1.CheckedChanged

        ' make bold the selected option
        Option1.Font = optionRegularFont
        Option2.Font = optionRegularFont
        Option3.Font = optionRegularFont
        ' sender is typed Object, so Font is set through late binding.
        sender.Font = optionBoldFont

        ' enable controls
        Label13.Enabled = True
        Label17.Enabled = True
        Label15.Enabled = True
        TextBox4.Enabled = True
        Label11.Enabled = True
        Label18.Enabled = True
        Label9.Enabled = True
        TextBox5.Enabled = True
        Label14.Enabled = True
        Label28.Enabled = True
        Label31.Enabled = True
        txtBuckY.Enabled = True
        Label27.Enabled = True
        Label12.Enabled = True
        Label32.Enabled = True
        txtBuckZ.Enabled = True


        ' specify some options
        If sender.Equals(Option1) Then
            ' about major y axis
            ' not allowed to buckle about the y axis
            txtBuckZ.Text = ""
            txtBuckZ.Enabled = False
        ElseIf sender.Equals(Option2) Then
            ' about minor axis z
            ' not allowed to buckle about the z axis
            txtBuckY.Text = ""
            txtBuckY.Enabled = False
        Else
            ' allowed to bend in both axis
            ' user has to specify both lengths
            txtBuckZ.Enabled = True
            txtBuckY.Enabled = True
        End If

        ' define profile type
        If Combo1.SelectedIndex = 12 Then
            ' user profile selected, get the type from database
            Dim profileData As String()
            ' The profile's second field holds a type code as text, 0 to 5; any other code leaves
            ' profile.Type unchanged.
            profileData = UserProfiles.GetProfile(Combo2.SelectedItem)
            Dim tipo As String = profileData(1)
            If tipo = CStr(0) Then
                profile.Type = clsSection.ProfileType.I
            ElseIf tipo = CStr(1) Then
                profile.Type = clsSection.ProfileType.RHS_or_SHS
            ElseIf tipo = CStr(2) Then
                profile.Type = clsSection.ProfileType.CHS
            ElseIf tipo = CStr(3) Then
                profile.Type = clsSection.ProfileType.RHS_or_SHS_solid
            ElseIf tipo = CStr(4) Then
                profile.Type = clsSection.ProfileType.CHS_solid
            ElseIf tipo = CStr(5) Then
                profile.Type = clsSection.ProfileType.Iass
            End If
        Else
            ' For the built-in list, indices 0 to 8 map to I, 9 to CHS, and 10 upward to
            ' RHS_or_SHS.
            Select Case Combo1.SelectedIndex
                Case Is <= 8
                    profile.Type = clsSection.ProfileType.I
                Case 9
                    profile.Type = clsSection.ProfileType.CHS
                Case Else
                    profile.Type = clsSection.ProfileType.RHS_or_SHS
            End Select
        End If

        ' can verify LTB?
        If momdef_y = True And (Option2.Checked = True Or Option3.Checked = True) Then
            ' assembled and solid profiles are checked in the included file
            Select Case Combo1.SelectedIndex
                ' By the mapping above these indices are CHS (9) or RHS_or_SHS (10, 11), and all
                ' of them hide LTB.
                Case 9 To 11
                    ' most angular tubes cannot verify LTB
                    Call HideLTB()
                    'Option 2 for angular tubes only verifies normal stress and shear stress due to shear at y direction 
                    'That happens too for profiles with "Thin-walled open" cross-sections
                Case 12
                    ' user profile verification
                    If (profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.Iass) And momdef_y Then
                        Call ShowLTB()
                    Else
                        Call HideLTB()
                    End If
                ' The remaining indices show LTB when Option1 is unchecked but never hide it here,
                ' so otherwise the controls keep their previous state.
                Case Else
                    ' UB, UC, I, Circular hollow sections can verify LTB
                    If Option1.Checked = False And momdef_y Then
                        Call ShowLTB()
                    End If
            End Select
        Else
            ' cannot verify LTB
            Call HideLTB()
        End If

    End Sub

    ''' <summary>
    ''' GroupBox4 follows EncLat, so the Mcr group appears only once LTB has been chosen or Mcr must
    ''' be typed.
    ''' </summary>
    Public Sub ShowLTB()
        Frame2.Visible = True
        RadioButton1.Enabled = True
        If EncLat Then
            GroupBox4.Visible = True
            RefreshSize()
        Else
            GroupBox4.Visible = False
            RefreshSize()
        End If
    End Sub

    ''' <summary>
    ''' Checking optNO_LTB raises the radio handler, which clears EncLat and the factor panel if
    ''' RadioButton1 was checked; Frame2 stays visible while a y moment is defined.
    ''' </summary>
    Public Sub HideLTB()
        RadioButton1.Enabled = False
        optNO_LTB.Checked = True
        If momdef_y = False Then
            Frame2.Visible = False
        End If
        GroupBox4.Visible = False
        RefreshSize()
    End Sub

    ''' <summary>
    ''' Height is 384 plus each visible group's height plus 5. With Frame2 at 70, Panel1 visible and
    ''' a hidden 13-high lblChange, Panel1 = 47, GroupBox4 = 67 and the form gets 384 + 75 + 72 =
    ''' 531.
    ''' </summary>
    Public Sub RefreshSize()
        ' Resizes the form depending on its contents.
        Dim size As Integer = 384

        If Frame2.Visible Then
            size = size + (Frame2.Height + 5)
        End If

        If lblChange.Visible = False Then
            Me.Panel1.Height = 75 - lblChange.Height - 15
        Else
            Me.Panel1.Height = 75
        End If

        If Panel1.Visible = False And Panel2.Visible = True Then
            GroupBox4.Height = Panel2.Height + 20
        ElseIf Panel2.Visible = False And Panel1.Visible = True Then
            GroupBox4.Height = Panel1.Height + 20
        Else
            ' When both panels or neither are visible, GroupBox4 gets a fixed height of 121.
            GroupBox4.Height = 95 + 26
        End If

        If GroupBox4.Visible Then
            size = size + (GroupBox4.Height + 5)
        End If

        ' set new size
        Me.Height = size
    End Sub

    ''' <summary>
    ''' Opens the loads dialog only after CheckValues passes and a non-zero system length is present
    ''' in TextBox5.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Button to define Bending Diagrams
        If CheckValues(False) = False Then
            Exit Sub
        End If

        ' Launch loads form
        If Val(TextBox5.Text) = 0 Then
            message = T.T("Please enter the system length before defining the bending diagrams.") : MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, title) : Exit Sub
        End If

        ' The minor-axis flag and value are cleared, and the loads dialog opens with its
        ' no-minor-axis-moment option checked.
        momdef_z = False
        Loads.Label1.Text = "z,fi,Ed"
        Loads.RadioButton4.Text = T.T("No moments about the minor axis   (M          = 0)") : Loads.RadioButton4.Checked = True

        Me.Hide()
        momZ_MI = 0

        ' The system length is copied into both moment-input forms and locked, so their span
        ' always matches TextBox5.
        MomentsLoadsEndMoments.TextBox7.Text = TextBox5.Text : MomentsLoadsEndMoments.TextBox7.Enabled = False
        MomentsLateralLoads.TextBox3.Text = TextBox5.Text : MomentsLateralLoads.TextBox3.Enabled = False
        Loads.ShowDialog()
        Me.Show()
    End Sub

End Class
