' Collects bending-check input on a form: a section series in Combo1, a section in Combo2 and a
' steel grade in Combo3, and enables or locks the axis and lateral-torsional-buckling options to
' match. Choosing a series fills Combo2, either from that series' data file or from the saved user
' profiles. Choosing a section loads its properties into the shared `profile` and picks the grade
' list that fits its type and fabrication. When EncLat is True, both handlers end by calling
' refreshC1C2Mcr, which reads `profile`, Combo3 and Text4 to compute and show C1, C2 and Mcr. A
' section must therefore be loaded before that refresh runs. The handlers also share state outside
' this class, such as selected_section_name, selected_steel_name, C1, C2, kz and lficontr.
Partial Public Class RM_Bending
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the user-defined profiles. It lists their names in Combo2 when the "Other" series is
    ''' active and returns a profile's properties by name.
    ''' </summary>
    Dim UserProfiles As New clsUserProfiles()
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents optMinorAxis As System.Windows.Forms.RadioButton
    Friend WithEvents optMajorAxis As System.Windows.Forms.RadioButton
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMcr As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents optNO_LTB As System.Windows.Forms.RadioButton
    Friend WithEvents optWith_LTB As System.Windows.Forms.RadioButton
    Public WithEvents Text1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Fills the combo with grades from both EN 10210-1 and EN 10219-1, followed by a translated
    ''' "Other..." entry. It clears the combo first, so calling it again replaces the list instead
    ''' of adding to it.
    ''' </summary>
    Private Sub SteelList_Hollow(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.Add("S235 H (EN 10210-1)")
        ComboBox.Items.Add("S275 H (EN 10210-1)")
        ComboBox.Items.Add("S355 H (EN 10210-1)")
        ComboBox.Items.Add("S275 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add("S355 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add("S420 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add("S460 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add("S235 H (EN 10219-1)")
        ComboBox.Items.Add("S275 H (EN 10219-1)")
        ComboBox.Items.Add("S355 H (EN 10219-1)")
        ComboBox.Items.Add("S275 NH/NLH (EN 10219-1)")
        ComboBox.Items.Add("S355 NH/NLH (EN 10219-1)")
        ComboBox.Items.Add("S460 NH/NLH (EN 10219-1)")
        ComboBox.Items.Add("S275 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add("S355 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add("S420 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add("S460 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add(T.T("Other..."))
    End Sub
    ''' <summary>
    ''' Lists only the EN 10219-1 grades. Combo2's handler uses it for RHS/SHS profiles marked
    ''' ColdFormed, and for dialog input with RadioButton8 checked.
    ''' </summary>
    Private Sub SteelList_Hollow_Cold(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.Add("S235 H (EN 10219-1)")
        ComboBox.Items.Add("S275 H (EN 10219-1)")
        ComboBox.Items.Add("S355 H (EN 10219-1)")
        ComboBox.Items.Add("S275 NH/NLH (EN 10219-1)")
        ComboBox.Items.Add("S355 NH/NLH (EN 10219-1)")
        ComboBox.Items.Add("S460 NH/NLH (EN 10219-1)")
        ComboBox.Items.Add("S275 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add("S355 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add("S420 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add("S460 MH/MLH (EN 10219-1)")
        ComboBox.Items.Add(T.T("Other..."))
    End Sub
    ''' <summary>
    ''' Lists only the EN 10210-1 grades. Combo2's handler uses it for RHS/SHS profiles marked
    ''' HotFinished, and for dialog input with RadioButton7 checked.
    ''' </summary>
    Private Sub SteelList_Hollow_Hot(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.Add("S235 H (EN 10210-1)")
        ComboBox.Items.Add("S275 H (EN 10210-1)")
        ComboBox.Items.Add("S355 H (EN 10210-1)")
        ComboBox.Items.Add("S275 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add("S355 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add("S420 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add("S460 NH/NLH (EN 10210-1)")
        ComboBox.Items.Add(T.T("Other..."))
    End Sub
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' The series is saved before Combo2 is cleared and refilled, so later calls to
        ' SelectProfileSerie can restore it.
        selected_profile_serie = Combo1.Text
        Combo2.Items.Clear()

        ' Any series other than "Other" reads its section names from a data file. "Other" instead
        ' lists the user profiles after a "Create new..." entry and a separator line.
        If Combo1.Text <> T.T("Other") Then
            Select Case Combo1.Text
                Case Is = "HD"
                    FileOpen(1, dataFolder & "\hd.dat", OpenMode.Input)
                Case Is = "HE"
                    FileOpen(1, dataFolder & "\he.dat", OpenMode.Input)
                Case Is = "HL"
                    FileOpen(1, dataFolder & "\hl.dat", OpenMode.Input)
                Case Is = "HP"
                    FileOpen(1, dataFolder & "\hp.dat", OpenMode.Input)
                Case Is = "IPN"
                    FileOpen(1, dataFolder & "\ipn.dat", OpenMode.Input)
                Case Is = "IPE"
                    FileOpen(1, dataFolder & "\ipe.dat", OpenMode.Input)
                Case Is = "UB"
                    FileOpen(1, dataFolder & "\ub.dat", OpenMode.Input)
                Case Is = "UC"
                    FileOpen(1, dataFolder & "\uc.dat", OpenMode.Input)
                Case Is = "W"
                    FileOpen(1, dataFolder & "\w.dat", OpenMode.Input)
                Case Is = "CHS"
                    FileOpen(1, dataFolder & "\chs.dat", OpenMode.Input)
                Case Is = "SHS"
                    FileOpen(1, dataFolder & "\shs.dat", OpenMode.Input)
                Case Is = "RHS"
                    FileOpen(1, dataFolder & "\rhs.dat", OpenMode.Input)
            End Select

            ' The first three records of each data file are skipped; section names begin at the
            ' fourth record.
            For y As Short = 1 To 3
                Input(1, section)
            Next y

            Combo2.Visible = True
            Label1.Visible = True
            Label1.Text = T.T("Cross-section:")

            ' File number 1 is shared by every case above. It must be closed below before a later
            ' selection opens it again.
            Do Until EOF(1) = True
                Input(1, section)

                ' Keeps the text before the first double space as the section name, so each data
                ' line must contain two spaces after the name. If it does not, IndexOf returns -1
                ' and Substring raises an exception.
                section = section.Substring(0, section.IndexOf("  "))

                Combo2.Items.Add(section)
            Loop

            FileClose(1)

            ' Series at list index 9 or later cannot take lateral-torsional buckling, so the "no
            ' LTB" option is forced. At index 9, a K1 label other than "1.0" is shown as "?".
            If Combo1.SelectedIndex >= 9 Then
                optWith_LTB.Enabled = False
                optNO_LTB.Checked = True
                If Combo1.SelectedIndex = 9 And lblK1.Text <> "1.0" Then
                    lblK1.Text = "?"
                    lblK2.Text = "?"
                End If
            Else
                optWith_LTB.Enabled = True
            End If

            ' Indices 9 and 10 lock bending to the major axis. All other series allow both axes.
            If Combo1.SelectedIndex = 9 Or Combo1.SelectedIndex = 10 Then
                Label40.Enabled = True
                optMajorAxis.Checked = True
                optMajorAxis.Enabled = True
                optMinorAxis.Enabled = False
            Else
                Label40.Enabled = True
                optMajorAxis.Enabled = True
                optMinorAxis.Enabled = True
            End If

            SelectProfileSerie(Combo2, selected_section_name)

            ' The first nine series (indices 0 to 8) use the general steel list. Later series use
            ' the combined hollow-section list.
            Select Case Combo1.SelectedIndex
                Case 0 To 8
                    SteelList(Combo3)
                Case Else
                    SteelList_Hollow(Combo3)
            End Select

            AddSSGrades()
            SelectProfileSerie(Combo3, selected_steel_name)
        Else
            ' If both flags are True, other_profile ends as 4 because that check runs second.
            If (opção4) Then
                other_profile = 3
            End If
            If (opção5) Then
                other_profile = 4
            End If
            Combo2.Visible = True
            Label1.Visible = True
            Label1.Text = T.T("Profile Name:")
            Combo2.Items.Clear()
            Combo2.Items.Add(T.T("Create new..."))
            Combo2.Items.Add("=============================")
            UserProfiles.PopulateComboBox(Combo2)
            SelectProfileSerie(Combo2, selected_section_name)
            ' Leaves before AddMenus and the Mcr refresh. Those run only once Combo2 selects a
            ' profile.
            Exit Sub
        End If
        AddSSGrades()
        AddMenus()
        If EncLat = True Then
            refreshC1C2Mcr()
        End If
    End Sub
    ''' <summary>
    ''' Works out the elastic critical moment from the current profile and the shared buckling
    ''' inputs. C1 and C2 (and C3 for Iass) come from clsMcr.ConstMcr. Text4 supplies the length,
    ''' and the load position sets zg. Mcr is shown in txtMcr as an absolute value scaled by 10^-6,
    ''' so 2.5e8 is shown as 250.
    ''' </summary>
    Private Sub refreshC1C2Mcr()
        Dim Iz1 As Double
        Dim Iz2 As Double
        Dim h0 As Double
        Dim tempMcr As clsMcr
        Dim tempMcr2 As clsMcr
        If Not EncLat Then
            Exit Sub
        End If

        profile.selected_steel = Combo3.Text
        ' Resets the profile's steel grade from Combo3 and recomputes fy from the thicker of
        ' flange and web, so strength follows the current grade selection.
        profile.calcfy(Math.Max(profile.tf, profile.tw), True)
        ''Faz o calculo de lfic
        lficontr = Val(Text4.Text)

        ' For Iass sections, psi_f measures flange asymmetry from each flange's minor-axis inertia
        ' t·b³/12. For example, b1 = 200, t1 = 10, b2 = 100, t2 = 10 gives Iz1 ≈ 6.667e6 and Iz2 ≈
        ' 8.333e5, so psi_f ≈ 0.778. Because psi_f ≥ 0, zj = 0.8·0.778·h0/2, where h0 is the
        ' distance between flange centrelines.
        If profile.Type = clsSection.ProfileType.Iass Then
            Iz1 = (profile.t1 * profile.b1 ^ 3) / 12
            Iz2 = (profile.t2 * profile.b2 ^ 3) / 12

            psi_f = (Iz1 - Iz2) / (Iz1 + Iz2)
            h0 = profile.h - profile.t1 / 2 - profile.t2 / 2
            If psi_f >= 0 Then
                zj = 0.8 * psi_f * (h0 / 2)
            Else
                zj = psi_f * (h0 / 2)
            End If
            ' zg is the load height measured from the shear centre. Upper- and lower-flange cases
            ' use profile.h, zgg and zs. Shear-centre loading gives 0. Any other position falls
            ' back to zs.
            If position_zg = PointOfLoadEnum.UpperFlange Then
                zg = profile.h - profile.zgg - profile.zs
            ElseIf position_zg = PointOfLoadEnum.LowerFlange Then
                zg = -(profile.zgg + profile.zs)
            ElseIf position_zg = PointOfLoadEnum.ShearCentre Then
                zg = 0
            Else
                zg = profile.zs
            End If
            tempMcr2 = New clsMcr(profile, dataFolder)
            ' The end moment is multiplied by 10^6 before it is passed in, matching the 10^-6
            ' factor applied to Mcr for display.
            tempMcr2.ConstMcr(lficontr, kz, psi, MomentDiagram, loadvalue, moment * 1000000, same)
            C1 = tempMcr2.C1
            C2 = tempMcr2.C2
            C3 = tempMcr2.C3
            TextBox1.Text = FormatarNum(C1, 3)
            TextBox2.Text = FormatarNum(C2, 3)
            ' E/2.6 acts as the shear modulus in the St Venant term. The asymmetry term C3·zj is
            ' subtracted from C2·zg both inside and outside the square root.
            Mcr = C1 * Math.PI ^ 2 * profile.E * profile.Inz / ((kz * lficontr) ^ 2) * (((kz / kw) ^ 2 * profile.Iw / profile.Inz + (kz * lficontr) ^ 2 * profile.E / 2.6 * profile.It / (Math.PI ^ 2 * profile.E * profile.Inz) + (C2 * zg - C3 * zj) ^ 2) ^ 0.5 - (C2 * zg - C3 * zj))

        Else
            ' Other section types are treated as symmetric. The load sits at ±h/2 for the flanges,
            ' and every other position counts as the shear centre.
            If position_zg = PointOfLoadEnum.UpperFlange Then
                zg = profile.h / 2
            ElseIf position_zg = PointOfLoadEnum.LowerFlange Then
                zg = -profile.h / 2
            Else
                zg = 0
            End If
            tempMcr = New clsMcr(profile, dataFolder)
            tempMcr.ConstMcr(lficontr, kz, psi, MomentDiagram, loadvalue, moment * 1000000, same)
            C1 = tempMcr.C1
            C2 = tempMcr.C2

            ' Both branches write C1 and C2 to TextBox1 and TextBox2; C3 is read only for Iass
            ' sections.
            TextBox1.Text = FormatarNum(C1, 3)
            TextBox2.Text = FormatarNum(C2, 3)


            ' Same expression as the Iass branch without the C3·zj term, which is zero for a
            ' symmetric section.
            Mcr = C1 * Math.PI ^ 2 * profile.E * profile.Inz / ((kz * lficontr) ^ 2) * (((kz / kw) ^ 2 * profile.Iw / profile.Inz + (kz * lficontr) ^ 2 * profile.E / 2.6 * profile.It / (Math.PI ^ 2 * profile.E * profile.Inz) + (C2 * zg) ^ 2) ^ 0.5 - C2 * zg)
        End If

        ' Math.Abs drops the sign the formula may produce, so only the magnitude is shown.
        txtMcr.Text = FormatarNum(Math.Abs(Mcr * 0.000001), 3)
    End Sub
    ''' <summary>
    ''' Works out the design moment from the selected moment diagram through clsMcr.Moment_fi_Ed.
    ''' End-moment diagrams pass the shared end moment (scaled by 10^6) and the `same` flag. The
    ''' pin-ended diagrams pass the codes 1, 3 or 5 with zero end moment and True. Any other diagram
    ''' gives 0.
    ''' </summary>
    Private Sub refreshMomento()
        Dim MyMcr As New clsMcr(profile, dataFolder)
        If MomentDiagram = BendingMomentDiagramEnum.EndMomentsAndUniformLoad Then
            MfiEd = MyMcr.Moment_fi_Ed(lficontr, psi, clsMcr.BendingMomentDiagramEnum.EndMomentsAndUniformLoad, loadvalue, moment * 1000000, same)
        ElseIf MomentDiagram = BendingMomentDiagramEnum.EndMomentsAndPointLoad Then
            MfiEd = MyMcr.Moment_fi_Ed(lficontr, psi, clsMcr.BendingMomentDiagramEnum.EndMomentsAndPointLoad, loadvalue, moment * 1000000, same)
        ElseIf MomentDiagram = BendingMomentDiagramEnum.PinEndsAndUniformLoad Then
            MfiEd = MyMcr.Moment_fi_Ed(lficontr, psi, 1, loadvalue, 0, True)
        ElseIf MomentDiagram = BendingMomentDiagramEnum.PinEndsAndOnePointLoad Then
            MfiEd = MyMcr.Moment_fi_Ed(lficontr, psi, 3, loadvalue, 0, True)
        ElseIf MomentDiagram = BendingMomentDiagramEnum.PinEndsAndTwoPointLoad Then
            MfiEd = MyMcr.Moment_fi_Ed(lficontr, psi, 5, loadvalue, 0, True)
        Else
            MfiEd = 0
        End If

        ' A computed moment is shown read-only in Text1. With a result of zero, Text1 is cleared
        ' and unlocked so the user can type a value.
        If MfiEd <> 0 Then
            Text1.Text = FormatarNum(Math.Abs(MfiEd * 0.000001), 3)
            Text1.Enabled = False
        Else
            Text1.Enabled = True
            Text1.Text = ""
        End If
    End Sub
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        ' Standard series load the profile by name from the data folder. The "Other" series uses
        ' the user profiles or the creation dialog instead.
        If Combo1.Text <> T.T("Other") Then
            profile.Open(Combo2.Text, dataFolder)
            selected_section_name = Combo2.Text
            SelectProfileSerie(Combo2, selected_section_name)
        Else
            If Combo2.Text <> T.T("Create new...") Then

                ' Index 1 is the separator line. Selection moves to the first user profile at
                ' index 2, or back to "Create new..." when no user profiles exist. Setting
                ' SelectedIndex raises this handler again for the new entry.
                If Combo2.SelectedIndex = 1 Then
                    If Combo2.Items.Count = 2 Then
                        Combo2.SelectedIndex = 0
                        MsgBox("teste")
                        Exit Sub
                    Else
                        Combo2.SelectedIndex = 2
                    End If
                End If

                profile = UserProfiles.GetProfileProps(Combo2.Text)

                If profile.Type = clsSection.ProfileType.I Then
                    SteelList(Combo3)
                    optWith_LTB.Enabled = True
                    Label40.Enabled = True
                    optMajorAxis.Enabled = True
                    optMinorAxis.Enabled = True
                ElseIf profile.Type = clsSection.ProfileType.Iass Then
                    SteelList(Combo3)
                    optWith_LTB.Enabled = True
                Else
                    If profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        If profile.FabricationHollow = clsSection.ProfileFabricationHollow.ColdFormed Then
                            SteelList_Hollow_Cold(Combo3)
                        ElseIf profile.FabricationHollow = clsSection.ProfileFabricationHollow.HotFinished Then
                            SteelList_Hollow_Hot(Combo3)
                        ElseIf profile.FabricationHollow = clsSection.ProfileFabricationHollow.Welded Then
                            SteelList(Combo3)
                        End If
                        optWith_LTB.Enabled = False
                        optNO_LTB.Checked = True
                    Else
                        SteelList_Hollow(Combo3)
                        optWith_LTB.Enabled = False
                        optNO_LTB.Checked = True
                    End If

                End If
                If profile.Type = clsSection.ProfileType.CHS Then
                    If lblK1.Text <> "1.0" Then
                        lblK1.Text = "?"
                        lblK2.Text = "?"
                    End If
                End If
                ' And binds tighter than Or. The condition reads as (RHS/SHS with h = b) or CHS or
                ' Iass, and any of these locks bending to the major axis.
                If (profile.Type = clsSection.ProfileType.RHS_or_SHS And profile.h = profile.b Or profile.Type = clsSection.ProfileType.CHS Or profile.Type = clsSection.ProfileType.Iass) Then
                    Label40.Enabled = True
                    optMajorAxis.Checked = True
                    optMajorAxis.Enabled = True
                    optMinorAxis.Enabled = False
                End If
                SelectProfileSerie(Combo3, selected_steel_name)
            Else
                Dim x As System.Windows.Forms.DialogResult
                ' Opens the profile-creation dialog. Its radio buttons then decide the grade list
                ' and options, following the same rules as for saved profiles.
                x = OtherProfile.ShowDialog()

                If x = Windows.Forms.DialogResult.OK Then

                    If OtherProfile.RadioButton1.Checked = True Then
                        SteelList(Combo3)
                        optWith_LTB.Enabled = True
                        Label40.Enabled = True
                        optMajorAxis.Enabled = True
                        optMinorAxis.Enabled = True
                    Else
                        If OtherProfile.RadioButton6.Checked = True Then
                            SteelList(Combo3)
                            optWith_LTB.Enabled = True
                        Else
                            If OtherProfile.RadioButton2.Checked = True Then
                                If OtherProfile.RadioButton8.Checked = True Then
                                    SteelList_Hollow_Cold(Combo3)
                                ElseIf OtherProfile.RadioButton7.Checked = True Then
                                    SteelList_Hollow_Hot(Combo3)
                                ElseIf OtherProfile.RadioButton9.Checked = True Then
                                    SteelList(Combo3)
                                End If
                                optWith_LTB.Enabled = False
                                optNO_LTB.Checked = True
                            Else
                                SteelList_Hollow(Combo3)
                                optWith_LTB.Enabled = False
                                optNO_LTB.Checked = True
                            End If
                        End If

                        If OtherProfile.RadioButton3.Checked = True Then
                            If lblK1.Text <> "1.0" Then
                                lblK1.Text = "?"
                                lblK2.Text = "?"
                            End If
                        End If
                        ' Same precedence as the check on saved profiles: hollow with equal
                        ' TextBox1 and TextBox2 values, or RadioButton3, or RadioButton6, locks
                        ' the major axis.
                        If OtherProfile.RadioButton2.Checked = True And OtherProfile.TextBox1.Text = OtherProfile.TextBox2.Text Or OtherProfile.RadioButton3.Checked = True Or OtherProfile.RadioButton6.Checked = True Then
                            Label40.Enabled = True
                            optMajorAxis.Checked = True
                            optMajorAxis.Enabled = True
                            optMinorAxis.Enabled = False
                        End If
                    End If

                    AddSSGrades()
                    SelectProfileSerie(Combo3, selected_steel_name)
                    ' Refills Combo2 so a profile created in the dialog appears, then restores the
                    ' previous selection.
                    Combo2.Items.Clear()
                    Combo2.Items.Add(T.T("Create new..."))
                    Combo2.Items.Add("=============================")
                    UserProfiles.PopulateComboBox(Combo2)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Label1.Text = T.T("Profile Name:")

                Else
                    ' When the dialog is cancelled, the series goes back to "HD" and the earlier
                    ' series and section selections are restored.
                    other_profile = 0
                    Combo1.Text = "HD"
                    SelectProfileSerie(Combo1, selected_profile_serie)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Combo2.Visible = True
                    Label1.Visible = True
                End If

            End If

        End If
        ' Records whatever Combo2 now shows, including selections changed by the steps above.
        selected_section_name = Combo2.Text
        SelectProfileSerie(Combo2, selected_section_name)
        AddSSGrades()
        AddMenus()
        If EncLat = True Then
            With Me
                .Frame1.Visible = False
                .GroupBox1.Visible = True
                ' These show C1 and C2 from the previous refresh; refreshC1C2Mcr below overwrites
                ' the boxes.
                .TextBox1.Text = FormatarNum(C1, 3)
                .TextBox2.Text = FormatarNum(C2, 3)
                .Show()
                .BringToFront()
            End With
        End If
        ' Recomputes C1, C2 and Mcr for the newly loaded profile, replacing the values just
        ' written to the text boxes.
        If EncLat = True Then
            refreshC1C2Mcr()
        End If
    End Sub
    ''' <summary>
    ''' Closes the application through ExitAll.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ExitAll()

    End Sub

End Class
