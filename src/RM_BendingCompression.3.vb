' Fills the section list and steel-grade list for the chosen profile series, loads the chosen
' section's properties, and decides whether the lateral-torsional buckling inputs are shown.
' Picking a series in Combo1 reads that series' .dat file, or the user-profile store for "Other",
' into Combo2. Picking an entry in Combo2 loads the section into the shared profile object, sets
' its type and steel list, and, when the member is laterally unsupported (EncLat), either makes
' the user type Mcr or computes C1, C2 and Mcr in refreshC1C2Mcr. The handlers share form-level
' state such as profile, EncLat, momdef_y, the remembered selected_* names, and the Mcr inputs kz,
' kw, psi and MomentDiagram.
Imports System.Math

Partial Public Class RM_BendingCompression
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Store of user-defined profiles: it fills Combo2 when the series is "Other" and returns a
    ''' profile's record and properties by name.
    ''' </summary>
    Private UserProfiles As New clsUserProfiles()

    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' TextBox8 shows C2 and TextBox9 shows C1, both written by refreshC1C2Mcr with three decimals.
    ''' </summary>
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds the unbraced length that refreshC1C2Mcr reads as lficontr.
    ''' </summary>
    Friend WithEvents txtEncLatL As System.Windows.Forms.TextBox
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged

        selected_profile_serie = Combo1.Text

        'erase anything on the second combo box:
        Combo2.Items.Clear()

        'populate second combo box:
        Dim i As Short
        ' The comparison is against the translated word, so the "Other" entry is recognised in any
        ' UI language.
        If Combo1.Text <> T.T("Other") Then


            Select Case Combo1.Text

                Case "HD"

                    ' Each known series name maps to its own data file in dataFolder, always
                    ' opened as file number 1 and closed after the list is read.
                    FileOpen(1, dataFolder & "\hd.dat", OpenMode.Input)

                Case "HE"

                    FileOpen(1, dataFolder & "\he.dat", OpenMode.Input)

                Case "HL"

                    FileOpen(1, dataFolder & "\hl.dat", OpenMode.Input)

                Case "HP"

                    FileOpen(1, dataFolder & "\hp.dat", OpenMode.Input)

                Case "IPN"

                    FileOpen(1, dataFolder & "\ipn.dat", OpenMode.Input)
                Case "IPE"

                    FileOpen(1, dataFolder & "\ipe.dat", OpenMode.Input)
                Case "UB"
                    FileOpen(1, dataFolder & "\ub.dat", OpenMode.Input)
                Case "UC"
                    FileOpen(1, dataFolder & "\uc.dat", OpenMode.Input)
                Case "W"
                    FileOpen(1, dataFolder & "\w.dat", OpenMode.Input)
                Case "CHS"
                    FileOpen(1, dataFolder & "\chs.dat", OpenMode.Input)
                Case "SHS"
                    FileOpen(1, dataFolder & "\shs.dat", OpenMode.Input)
                Case "RHS"
                    FileOpen(1, dataFolder & "\rhs.dat", OpenMode.Input)
            End Select

            ' The first three fields of every series file are read and discarded, so the section
            ' names start after them.
            For i = 1 To 3
                Input(1, section)


            Next

            Combo2.Visible = True
            Label1.Visible = True
            Label1.Text = T.T("Cross-section:")

            While Not EOF(1)
                Input(1, section)
                ' Only the text before the first double space is kept as the section name, e.g.
                ' "HE 100 A  12.3" becomes "HE 100 A".
                section = section.Substring(0, section.IndexOf("  "))
                Combo2.Items.Add(section)
            End While

            FileClose(1)

            SelectProfileSerie(Combo2, selected_section_name)

            'define steel list
            Select Case Combo1.SelectedIndex
                ' Series at indexes 0 to 8 get the general steel list and the rest get the
                ' hollow-section list.
                Case 0 To 8
                    SteelList(Combo3)
                Case Else
                    SteelList_Hollow(Combo3)
            End Select

            'define cross-section type:
            AddSSGrades()
            SelectProfileSerie(Combo3, selected_steel_name)

        Else
            ' Set to 6 here; the Combo2 handler sets it back to 0 when the profile dialog is
            ' cancelled.
            other_profile = 6

            Combo2.Visible = True
            Label1.Visible = True
            Label1.Text = T.T("Profile Name:")

            Combo2.Items.Clear()
            ' Index 0 is always "Create new..." and index 1 a separator, so user profiles start at
            ' index 2; the Combo2 handler relies on this layout.
            Combo2.Items.Add(T.T("Create new..."))
            Combo2.Items.Add("=============================")

            UserProfiles.PopulateComboBox(Me.Combo2)
            SelectProfileSerie(Combo2, selected_section_name)

            ' For "Other", the profile type, menus and LTB visibility are settled later, when an
            ' entry is picked in Combo2.
            Exit Sub
        End If


        AddSSGrades()
        AddMenus()

        ' At index 12 the type comes from the rolled-form code in the user-profile record. Other
        ' indexes map by position: 0–8 give I, 9 gives CHS, and the rest give RHS/SHS.
        If Combo1.SelectedIndex = 12 Then

            'read profile properties in the database:
            Dim valores() As String = UserProfiles.GetProfile(Combo2.SelectedItem)
            ' The second field of the record holds the rolled-form code that is matched against
            ' ProfileFormRolled.
            Dim temp As String = valores(1)

            Select Case temp
                Case Is = ProfileFormRolled.IPE_IPN_IPEaa_HE_UB_UC    ' = 0,
                    profile.Type = clsSection.ProfileType.I
                Case Is = ProfileFormRolled.RHS_or_SHS_hot    ' = 1
                    profile.Type = clsSection.ProfileType.RHS_or_SHS
                Case Is = ProfileFormRolled.CHS_hot    ' = 2,
                    profile.Type = clsSection.ProfileType.CHS
                Case Is = ProfileFormRolled.Solid_rectangular    ' = 3,
                    profile.Type = clsSection.ProfileType.RHS_or_SHS_solid
                Case Is = ProfileFormRolled.Solid_circular    ' = 4,
                    profile.Type = clsSection.ProfileType.CHS_solid
                Case Is = ProfileFormRolled.Iass    ' = 5
                    profile.Type = clsSection.ProfileType.Iass
            End Select

        Else

            Select Case Combo1.SelectedIndex

                Case Is <= 8
                    profile.Type = clsSection.ProfileType.I

                Case 9
                    profile.Type = clsSection.ProfileType.CHS

                Case Else
                    profile.Type = clsSection.ProfileType.RHS_or_SHS

            End Select

        End If

        'Modification factor for the effective slenderness of members
        'subjected to combined flexural buckling and lateral torsional buckling:
        'only for Iass
        Select Case Combo1.SelectedIndex

            Case 9, 10, 11
                HideLTB()

            Case 12
                If (profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.Iass) And momdef_y = True Then
                    ShowLTB()
                Else
                    HideLTB()
                End If

            Case Else
                If momdef_y = True And Option1.Checked = False Then
                    ShowLTB()
                End If

        End Select

    End Sub

    Private Sub refreshC1C2Mcr()

        ' Nothing is calculated unless the member is laterally unsupported.
        If EncLat = False Then Exit Sub

        ' The grade is set before calcfy so that fyd is worked out for the steel now chosen in
        ' Combo3.
        profile.selected_steel = Combo3.Text

        'update the value of fyd:
        profile.calcfy(1, True)

        ' Val returns 0 for a blank or non-numeric length. With lficontr = 0 no Mcr is computed
        ' and txtMcr is cleared.
        lficontr = Val(txtEncLatL.Text)
        If lficontr = 0 Then
            txtMcr.Text = ""
            Exit Sub
        End If

        ' depends on the loading position
        If position_zg = PointOfLoadEnum.UpperFlange Then
            ' zg is the height of the load above the shear centre: +h/2 on the upper flange, −h/2
            ' on the lower flange, otherwise 0. For h = 300, a top-flange load gives zg = 150.
            zg = profile.h / 2
        ElseIf position_zg = PointOfLoadEnum.LowerFlange Then
            zg = -profile.h / 2
        Else
            zg = 0
        End If

        'read values of MomentDiagram C1, C2, Kz and Kw from file
        Dim mcrCalc As New clsMcr(profile, dataFolder)
        ' clsMcr supplies C1 and C2 for this moment diagram and these end conditions. The moment
        ' is passed scaled by 10^6, matching the 10^-6 applied to Mcr for display.
        mcrCalc.ConstMcr(lficontr, kz, psi, MomentDiagram, loadvalue, moment * 10 ^ 6, same)
        C1 = mcrCalc.C1
        C2 = mcrCalc.C2

        TextBox9.Text = FormatarNum(C1, 3)
        TextBox8.Text = FormatarNum(C2, 3)

        ' Mcr = C1·π²·E·Iz/(kz·L)² · [√((kz/kw)²·Iw/Iz + (kz·L)²·G·It/(π²·E·Iz) + (C2·zg)²) −
        ' C2·zg], with G taken as E/2.6. When zg = 0 the C2 terms drop out and C1 alone scales the
        ' result.
        Mcr = (C1 * (Pi ^ 2) * profile.E * profile.Inz) / ((kz * lficontr) ^ 2) * ((((kz / kw) ^ 2) * profile.Iw / profile.Inz + ((kz * lficontr) ^ 2) * profile.E / 2.6 * profile.It / ((Pi ^ 2) * profile.E * profile.Inz) + (C2 * zg) ^ 2) ^ 0.5 - C2 * zg)
        ' The absolute value is shown, scaled by 10^-6, to three decimals.
        txtMcr.Text = FormatarNum(Abs(Mcr * 10 ^ -6), 3)

    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged

        If Combo1.Text <> T.T("Other") Then
            ' Standard series load the section's properties by name from the data folder.
            profile.Open(Combo2.Text, dataFolder)
        Else
            If Combo2.Text <> T.T("Create new...") Then

                ' Index 1 is the separator line, so picking it moves the selection to the first
                ' user profile, or back to "Create new..." when there are none. Setting
                ' SelectedIndex raises this handler again, which handles the new Combo2.Text, so
                ' the outer call stops there.
                If Combo2.SelectedIndex = 1 Then
                    If Combo2.Items.Count = 2 Then
                        Combo2.SelectedIndex = 0
                    Else
                        Combo2.SelectedIndex = 2
                    End If
                    Exit Sub
                End If

                ' The whole profile object is replaced by the stored user profile, so its type
                ' must be set again below.
                profile = UserProfiles.GetProfileProps(Combo2.Text)

                'define cross-section type:
                If Combo1.SelectedIndex = 12 Then
                    'read profile properties in the database:
                    Dim valores() As String = UserProfiles.GetProfile(Combo2.SelectedItem)
                    Dim temp As String = valores(1)

                    Select Case temp
                        Case Is = ProfileFormRolled.IPE_IPN_IPEaa_HE_UB_UC
                            profile.Type = clsSection.ProfileType.I
                        Case Is = ProfileFormRolled.RHS_or_SHS_hot
                            profile.Type = clsSection.ProfileType.RHS_or_SHS
                        Case Is = ProfileFormRolled.CHS_hot
                            profile.Type = clsSection.ProfileType.CHS
                        Case Is = ProfileFormRolled.Solid_rectangular
                            profile.Type = clsSection.ProfileType.RHS_or_SHS_solid
                        Case Is = ProfileFormRolled.Solid_circular
                            profile.Type = clsSection.ProfileType.CHS_solid
                        Case Is = ProfileFormRolled.Iass
                            profile.Type = clsSection.ProfileType.Iass
                    End Select

                Else

                    Select Case Combo1.SelectedIndex
                        Case Is <= 8
                            profile.Type = clsSection.ProfileType.I
                        Case 9
                            profile.Type = clsSection.ProfileType.CHS
                        Case Else
                            profile.Type = clsSection.ProfileType.RHS_or_SHS
                    End Select

                End If

                'Modification factor for the effective slenderness of members
                'subjected to combined flexural buckling and lateral torsional buckling:
                'only for Iass
                If momdef_y = True And (Option2.Checked = True Or Option3.Checked = True) Then
                    Select Case Combo1.SelectedIndex

                        Case 9, 10, 11
                            HideLTB()
                        Case 12
                            If (profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.Iass) And momdef_y = True Then
                                ShowLTB()
                            Else
                                HideLTB()
                            End If

                        Case Else
                            If momdef_y = True And Option1.Checked = False Then
                                ShowLTB()
                            End If

                    End Select
                Else
                    HideLTB()
                End If


                If profile.Type = clsSection.ProfileType.I Then
                    SteelList(Combo3)
                ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                    If profile.FabricationHollow = clsSection.ProfileFabricationHollow.ColdFormed Then
                        SteelList_Hollow_Cold(Combo3)
                    ElseIf profile.FabricationHollow = clsSection.ProfileFabricationHollow.HotFinished Then
                        SteelList_Hollow_Hot(Combo3)
                    ElseIf profile.FabricationHollow = clsSection.ProfileFabricationHollow.Welded Then
                        SteelList(Combo3)
                    End If
                Else
                    SteelList_Hollow(Combo3)
                End If

                SelectProfileSerie(Combo3, selected_steel_name)

            Else
                'Call user form to define profile properties manually:
                Dim result As DialogResult
                ' Opens the dialog where a new profile is defined by hand.
                result = OtherProfile.ShowDialog()

                If result = DialogResult.OK Then

                    Dim profileFromTable As Boolean
                    profileFromTable = True

                    Select Case profileFromTable
                        Case OtherProfile.RadioButton1.Checked
                            'populate steel list with all steel grades for I
                            SteelList(Combo3)

                        Case OtherProfile.RadioButton2.Checked

                            'populate steel list with all steel grades for RHS/SHS:

                            If OtherProfile.RadioButton8.Checked Then
                                SteelList_Hollow_Cold(Combo3)
                            ElseIf OtherProfile.RadioButton7.Checked Then
                                SteelList_Hollow_Hot(Combo3)
                            ElseIf OtherProfile.RadioButton9.Checked Then
                                SteelList(Combo3)
                            End If

                        Case Else
                            SteelList_Hollow(Combo3)
                    End Select

                    SelectProfileSerie(Combo3, selected_steel_name)


                    ' After OK, Combo2 is rebuilt from UserProfiles with the same two fixed items
                    ' first, then the remembered section is reselected.
                    Combo2.Items.Clear()
                    Combo2.Items.Add(T.T("Create new..."))
                    Combo2.Items.Add("=============================")
                    UserProfiles.PopulateComboBox(Me.Combo2)
                    SelectProfileSerie(Combo2, selected_section_name)

                    Label1.Text = T.T("Profile Name:")
                Else
                    ' On cancel the form returns to the HD series and the remembered series and
                    ' section are reselected.
                    other_profile = 0
                    Combo1.Text = "HD"
                    SelectProfileSerie(Combo1, selected_profile_serie)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Combo2.Visible = True
                    Label1.Visible = True

                End If

            End If

        End If

        ' Remembered so that later list rebuilds can reselect this section.
        selected_section_name = Combo2.Text
        SelectProfileSerie(Combo2, selected_section_name)

        'if laterally unsupported beam
        AddSSGrades()
        AddMenus()

        If EncLat = True Then
            ' With RadioButton1 checked, a txtBuckZ value above 1 forces a typed Mcr when TextBox4
            ' equals TextBox5, and computes it otherwise. Values from 0.5 up to just under 1
            ' compute Mcr only for bending diagrams 1–3. Any other value, including exactly 1,
            ' always computes. For example, 0.7 with diagram 4 asks the user for Mcr.
            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then

                If TextBox4.Text = TextBox5.Text Then
                    EncLat = True
                    UserMustDefineMcr = True
                    ShowLTB()
                    ' The change options are locked so the user cannot switch back to a computed
                    ' Mcr in this case.
                    lblChange.Enabled = False
                    radioChangeYes.Checked = True
                    radioChangeNo.Enabled = False
                    radioChangeYes.Enabled = False
                    butDefine.Enabled = False
                    txtMcr.Text = ""

                    Panel1.Visible = False
                    Panel2.Visible = True
                    ' Panel2 replaces Panel1 at the top, and RefreshSize lets the form adjust to
                    ' the changed panels.
                    Panel2.Top = 15
                    txtMcr.Enabled = True
                    txtMcr.Focus()
                    RefreshSize()
                Else
                    refreshC1C2Mcr()
                End If

                'If 0.5 < BuckZ < 1, user must define Mcr, only for Iass,EI, EH and EM
            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then
                'BendingDiagrams_y (FEM) 1 - A,B,C,D; 2 - E,F,J
                Select Case BendingDiagrams_y
                    Case 1, 2, 3
                        refreshC1C2Mcr()
                    Case Else
                        EncLat = True
                        UserMustDefineMcr = True
                        ShowLTB()
                        lblChange.Enabled = False
                        radioChangeYes.Checked = True
                        radioChangeNo.Enabled = False
                        radioChangeYes.Enabled = False
                        butDefine.Enabled = False
                        txtMcr.Text = ""

                        Panel1.Visible = False
                        Panel2.Visible = True
                        Panel2.Top = 15
                        txtMcr.Enabled = True
                        txtMcr.Focus()
                        RefreshSize()
                End Select
            Else

                refreshC1C2Mcr()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached to an event with AddHandler.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ExitAll()

    End Sub


End Class
