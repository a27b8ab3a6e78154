Option Explicit On

''' <summary>
''' Behaviour shared by the cross-section screens CS_Tension, CS_Shear, CS_BendingAxial,
''' CS_BendingAxialTemp, CS_BendingShear and CS_BendingShearAxial, and by the compression member
''' RM_Compression: the profile series / section / steel pickers read from the data files (with
''' the "Other..." entries), the number checks of the text boxes, the menus (File, Tools, Help)
''' and the way on to Results or to the exposure screen. Every one of those screens has controls
''' with the same names (Combo1 to Combo3, Label1, Label2, mnuSteel and its items, Command2 and
''' the menu items) and makes one of these in its constructor, as CS_Compression does the same
''' work in its own code.
''' </summary>
Public Class CS_Screen
    Dim UserProfiles As New clsUserProfiles()
    ''' <summary>
    ''' Set while Combo3_MouseDown restores the selected index so Combo3_SelectedIndexChanged
    ''' ignores that change.
    ''' </summary>
    Private SilentComboBox As Boolean

    Private Frm As Form
    ''' <summary>
    ''' other_profile for a user-defined profile: 14 on the cross-section screens, 2 on the
    ''' compression member.
    ''' </summary>
    Private OtherProfileKind As Byte
    Private Combo1, Combo2, Combo3 As ComboBox
    Private Label1, Label2 As Label
    Private mnuSteel As ContextMenuStrip
    Private mnuCarbonSteel, mnuCold, mnuHot1, mnuHot2, mnuBarsRodsSections As ToolStripMenuItem
    Private mnuHowTo As ToolStripMenuItem
    Private mnuHowToSeparator As ToolStripSeparator

    ''' <summary>
    ''' TheForm is read late-bound: it must have the controls named above and the menu items
    ''' mnuBack, mnuExit, mnuHowTo, mnuHowToSeparator, mnuSafetyFactors, mnuReductionFactors and
    ''' mnuAbout.
    ''' </summary>
    Public Sub New(ByVal TheForm As Object, Optional ByVal OtherProfileKind As Byte = 14)
        Frm = TheForm
        Me.OtherProfileKind = OtherProfileKind
        Combo1 = TheForm.Combo1
        Combo2 = TheForm.Combo2
        Combo3 = TheForm.Combo3
        Label1 = TheForm.Label1
        Label2 = TheForm.Label2
        mnuSteel = TheForm.mnuSteel
        mnuCarbonSteel = TheForm.mnuCarbonSteel
        mnuCold = TheForm.mnuCold
        mnuHot1 = TheForm.mnuHot1
        mnuHot2 = TheForm.mnuHot2
        mnuBarsRodsSections = TheForm.mnuBarsRodsSections
        mnuHowTo = TheForm.mnuHowTo
        mnuHowToSeparator = TheForm.mnuHowToSeparator

        AddHandler Combo1.SelectedIndexChanged, AddressOf Combo1_SelectedIndexChanged
        AddHandler Combo2.SelectedIndexChanged, AddressOf Combo2_SelectedIndexChanged
        AddHandler Combo3.SelectedIndexChanged, AddressOf Combo3_SelectedIndexChanged
        AddHandler Combo3.DropDown, AddressOf Combo3_DropDown
        AddHandler Combo3.MouseDown, AddressOf Combo3_MouseDown

        Dim item As ToolStripMenuItem
        Dim button As Button = TheForm.Command2
        AddHandler button.Click, AddressOf Back_Click
        item = TheForm.mnuBack : AddHandler item.Click, AddressOf Back_Click
        item = TheForm.mnuExit : AddHandler item.Click, AddressOf Exit_Click
        AddHandler mnuHowTo.Click, AddressOf HowTo_Click
        item = TheForm.mnuSafetyFactors : AddHandler item.Click, AddressOf SafetyFactors_Click
        item = TheForm.mnuReductionFactors : AddHandler item.Click, AddressOf ReductionFactors_Click
        item = TheForm.mnuAbout : AddHandler item.Click, AddressOf About_Click
        AddHandler Frm.FormClosing, AddressOf Form_Closing
        AddHandler Frm.Load, AddressOf Form_Load
    End Sub

#Region "Validations"
    ''' <summary>
    ''' False, after the program's "valid number" message, when a visible box holds text that
    ''' TextValueOk coloured red.
    ''' </summary>
    Public Function CheckValues() As Boolean
        If HasInvalidValue(Frm) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If
        Return True
    End Function

    Private Function HasInvalidValue(ByVal All) As Boolean
        Dim BadBox As Boolean = False

        For Each cntr As Control In All.controls
            If TypeOf cntr Is TextBox Then
                If Not TextValueValid(cntr) Then
                    BadBox = True
                    cntr.Select()
                    cntr.Focus()
                End If
            End If
            If TypeOf cntr Is GroupBox Or TypeOf cntr Is Panel Then
                If HasInvalidValue(cntr) Then BadBox = True
            End If
        Next

        Return BadBox
    End Function

    Private Sub ValidateTextBoxs(ByVal All)
        For Each cntr As Control In All.Controls
            If TypeOf cntr Is TextBox Then
                AddHandler cntr.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf cntr Is GroupBox Or TypeOf cntr Is Panel Then
                ValidateTextBoxs(cntr)
            End If
        Next
    End Sub

    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As EventArgs)
        If sender.text.contains(",") Then 'replace "," to "."
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If

        TextValueOk(sender, T.T("Please enter a valid number!"))
    End Sub
#End Region

    Private ValidationAttached As Boolean

    ''' <summary>
    ''' The part of LoadForm after Me.Show: steel grades and menus, number checks on the text
    ''' boxes (attached once per form), and the series, section and steel chosen last.
    ''' </summary>
    Public Sub LoadPickers()
        AddSSGrades()
        AddMenus()
        If Not ValidationAttached Then
            ValidateTextBoxs(Frm)
            ValidationAttached = True
        End If
        ProfileList(Combo1)
        SelectProfileSerie(Combo1, selected_profile_serie)
        SelectProfileSerie(Combo2, selected_section_name)
        SelectProfileSerie(Combo3, selected_steel_name)
    End Sub

#Region "Steel"
    Private Sub CarbonSteel(ByVal sender As Object, ByVal e As EventArgs)
        SilentComboBox = False

        If Combo3.Text = sender.text Then
            If sender.Text = T.T("Other...") Then
                OtherSteel.ShowDialog()
            Else
                ComboBox3SelectedIndex = Combo3.SelectedIndex
            End If
        Else
            Combo3.Text = sender.text
        End If

        profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
    End Sub

    Private Sub ColdSteel(ByVal sender As Object, ByVal e As EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelCold
    End Sub

    Private Sub Hot1Steel(ByVal sender As Object, ByVal e As EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot1
    End Sub

    Private Sub Hot2Steel(ByVal sender As Object, ByVal e As EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot2
    End Sub

    Private Sub BarsRodsSectionsSteel(ByVal sender As Object, ByVal e As EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.BarsRodsSections
    End Sub

    Private Sub Combo3_DropDown(ByVal sender As Object, ByVal e As EventArgs)
        If SSActive = True Then Combo3.DropDownHeight = 1
    End Sub

    ''' <summary>
    ''' With stainless steel active the list is closed and the steel menu is shown instead.
    ''' </summary>
    Private Sub Combo3_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim index As Integer

        If SSActive = False Then Exit Sub

        Try
            index = Combo3.SelectedIndex
            Combo3.DroppedDown = False
            SilentComboBox = True
            Combo3.SelectedIndex = index
            SilentComboBox = False
            mnuSteel.Show(Combo3, New Point(0, Combo3.Height))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AddSSGrades()
        If SSActive = False Then Exit Sub
        Combo3.Items.Add("Grade 1.4301")
        Combo3.Items.Add("Grade 1.4401 / 1.4404")
        Combo3.Items.Add("Grade 1.4571")
        Combo3.Items.Add("Grade 1.4003")
        Combo3.Items.Add("Grade 1.4462")
    End Sub

    Private Sub AddMenus()
        Dim item As ToolStripItem

        mnuCarbonSteel.DropDownItems.Clear()
        mnuCold.DropDownItems.Clear()
        mnuHot1.DropDownItems.Clear()
        mnuHot2.DropDownItems.Clear()
        mnuBarsRodsSections.DropDownItems.Clear()

        For Each grade As String In Combo3.Items
            If grade.Contains(T.T("Grade")) Then Exit For
            item = mnuCarbonSteel.DropDownItems.Add(grade)
            AddHandler item.Click, AddressOf CarbonSteel
        Next

        For Each itemName As String In New String() {T.T("Grade 1.4301"), T.T("Grade 1.4401 / 1.4404"), T.T("Grade 1.4571"), T.T("Grade 1.4003"), T.T("Grade 1.4462")}
            item = mnuCold.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf ColdSteel
            item = mnuHot1.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf Hot1Steel
            item = mnuHot2.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf Hot2Steel
            item = mnuBarsRodsSections.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf BarsRodsSectionsSteel
        Next
    End Sub

    Private Sub Combo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If SilentComboBox = True Then Exit Sub

        If Combo3.Text = T.T("Other...") Then
            ' A cancelled dialog selects the previously stored steel again.
            If OtherSteel.ShowDialog() <> DialogResult.OK Then
                Try
                    SelectProfileSerie(Combo3, selected_steel_name)
                Catch ex As Exception
                    Combo3.SelectedIndex = 0
                End Try
            Else
                selected_steel_name = Combo3.Text
            End If
        Else
            selected_steel_name = Combo3.Text
        End If
    End Sub

    Private Sub SteelList(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.AddRange(New String() {"S235", "S275", "S355", "S450", "S275 N/NL", "S355 N/NL", "S420 N/NL", "S460 N/NL", _
            "S275 M/ML", "S355 M/ML", "S420 M/ML", "S460 M/ML", "S235 W", "S355 W", "S460 Q/QL/QL1"})
        ComboBox.Items.Add(T.T("Other..."))
    End Sub

    Private Sub SteelList_Hollow(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.AddRange(New String() {"S235 H (EN 10210-1)", "S275 H (EN 10210-1)", "S355 H (EN 10210-1)", _
            "S275 NH/NLH (EN 10210-1)", "S355 NH/NLH (EN 10210-1)", "S420 NH/NLH (EN 10210-1)", "S460 NH/NLH (EN 10210-1)", _
            "S235 H (EN 10219-1)", "S275 H (EN 10219-1)", "S355 H (EN 10219-1)", "S275 NH/NLH (EN 10219-1)", _
            "S355 NH/NLH (EN 10219-1)", "S460 NH/NLH (EN 10219-1)", "S275 MH/MLH (EN 10219-1)", "S355 MH/MLH (EN 10219-1)", _
            "S420 MH/MLH (EN 10219-1)", "S460 MH/MLH (EN 10219-1)"})
        ComboBox.Items.Add(T.T("Other..."))
    End Sub

    Private Sub SteelList_Hollow_Cold(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.AddRange(New String() {"S235 H (EN 10219-1)", "S275 H (EN 10219-1)", "S355 H (EN 10219-1)", _
            "S275 NH/NLH (EN 10219-1)", "S355 NH/NLH (EN 10219-1)", "S460 NH/NLH (EN 10219-1)", "S275 MH/MLH (EN 10219-1)", _
            "S355 MH/MLH (EN 10219-1)", "S420 MH/MLH (EN 10219-1)", "S460 MH/MLH (EN 10219-1)"})
        ComboBox.Items.Add(T.T("Other..."))
    End Sub

    Private Sub SteelList_Hollow_Hot(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.AddRange(New String() {"S235 H (EN 10210-1)", "S275 H (EN 10210-1)", "S355 H (EN 10210-1)", _
            "S275 NH/NLH (EN 10210-1)", "S355 NH/NLH (EN 10210-1)", "S420 NH/NLH (EN 10210-1)", "S460 NH/NLH (EN 10210-1)"})
        ComboBox.Items.Add(T.T("Other..."))
    End Sub
#End Region

#Region "Profile"
    ''' <summary>
    ''' Item order is relied on by index in PrepareProfile (0 to 8 I sections, 9 CHS, 10 to 11
    ''' SHS/RHS, 12 user profiles).
    ''' </summary>
    Private Sub ProfileList(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()
        ComboBox.Items.AddRange(New String() {"HD", "HE", "HL", "HP", "IPN", "IPE", "UB", "UC", "W", "CHS", "SHS", "RHS"})
        ComboBox.Items.Add(T.T("Other"))
    End Sub

    ''' <summary>
    ''' Fills the section list from the series data file (section name = text before the first
    ''' double space, after three header records), or from the user profiles for "Other".
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim section As String = ""

        selected_profile_serie = Combo1.Text

        Combo2.Items.Clear()
        Label1.Visible = True
        Combo2.Visible = True

        If Combo1.Text <> T.T("Other") Then
            FileOpen(1, dataFolder & "\" & LCase(Combo1.Text) & ".dat", OpenMode.Input)

            For i As Integer = 1 To 3
                Input(1, section)
            Next i
            Label1.Text = T.T("Cross-section:")
            While Not EOF(1)
                Input(1, section)
                section = section.Substring(0, section.IndexOf("  "))
                Combo2.Items.Add(section)
            End While
            FileClose(1)

            SelectProfileSerie(Combo2, selected_section_name)

            Select Case Combo1.SelectedIndex
                Case 0 To 8
                    SteelList(Combo3)
                Case Else
                    SteelList_Hollow(Combo3)
            End Select

            AddSSGrades()
            SelectProfileSerie(Combo3, selected_steel_name)
        Else
            other_profile = OtherProfileKind
            Label1.Text = T.T("Profile Name:")
            Combo2.Items.Add(T.T("Create new..."))
            Combo2.Items.Add("=============================")
            UserProfiles.PopulateComboBox(Combo2)
            SelectProfileSerie(Combo2, selected_section_name)
            Exit Sub
        End If

        AddSSGrades()
        AddMenus()
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        clsSection.perfil_invertido = False

        If Combo1.Text <> T.T("Other") Then
            profile.Open(Combo2.Text, dataFolder)
        Else
            If Combo2.Text <> T.T("Create new...") Then
                ' Index 1 is the separator line.
                If Combo2.SelectedIndex = 1 Then
                    If Combo2.Items.Count = 2 Then
                        Combo2.SelectedIndex = 0
                    Else
                        Combo2.SelectedIndex = 2
                    End If
                    Exit Sub
                End If

                profile = UserProfiles.GetProfileProps(Combo2.Text)

                If profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.Iass Then
                    SteelList(Combo3)
                ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                    If profile.FabricationHollow = clsSection.ProfileFabricationHollow.ColdFormed Then
                        SteelList_Hollow_Cold(Combo3)
                    ElseIf profile.FabricationHollow = clsSection.ProfileFabricationHollow.HotFinished Then
                        SteelList_Hollow_Hot(Combo3)
                    Else
                        SteelList(Combo3)
                    End If
                Else
                    SteelList_Hollow(Combo3)
                End If

                SelectProfileSerie(Combo3, selected_steel_name)
            Else 'Create new...
                If OtherProfile.ShowDialog() = DialogResult.OK Then
                    Select Case True
                        Case OtherProfile.RadioButton1.Checked, OtherProfile.RadioButton6.Checked
                            SteelList(Combo3)
                        Case OtherProfile.RadioButton2.Checked
                            If OtherProfile.RadioButton8.Checked Then
                                SteelList_Hollow_Cold(Combo3)
                            ElseIf OtherProfile.RadioButton7.Checked Then
                                SteelList_Hollow_Hot(Combo3)
                            Else
                                SteelList(Combo3)
                            End If
                        Case Else
                            SteelList_Hollow(Combo3)
                    End Select

                    SelectProfileSerie(Combo3, selected_steel_name)

                    Combo2.Items.Clear()
                    Combo2.Items.Add(T.T("Create new..."))
                    Combo2.Items.Add("=============================")
                    UserProfiles.PopulateComboBox(Combo2)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Label1.Text = T.T("Profile Name:")
                Else
                    ' A cancelled "Create new..." falls back to the HD series.
                    other_profile = 0
                    Combo1.Text = "HD"
                    SelectProfileSerie(Combo1, selected_profile_serie)
                    SelectProfileSerie(Combo2, selected_section_name)
                End If
            End If
        End If

        selected_section_name = Combo2.Text
        AddSSGrades()
        AddMenus()
    End Sub

    ''' <summary>
    ''' Reads the steel (yield strength for the thickness, with the SteelThickness dialog when the
    ''' thickness asks for it) and the profile type from the pickers, as CS_Compression does.
    ''' False when the calculation must stop.
    ''' </summary>
    Public Function PrepareProfile() As Boolean
        Dim calculated As Boolean
        Dim abc() As String

        message = ""
        profile.selected_steel = Combo3.Text
        perfil = Combo1.Text

        If profile.tf > profile.tw Then
            calculated = profile.calcfy(profile.tf)
        ElseIf profile.t1 > profile.tw Then
            calculated = profile.calcfy(profile.t1)
        ElseIf profile.t2 > profile.tw Then
            calculated = profile.calcfy(profile.t2)
        Else
            calculated = profile.calcfy(profile.tw)
        End If
        If calculated = False Then Return False

        If message <> "" Then
            If SteelThickness.ShowDialog() = DialogResult.OK Then
                message = ""
            Else
                Return False
            End If
        End If

        If Combo1.SelectedIndex = 12 Then 'user profile
            abc = UserProfiles.GetProfile(Combo2.SelectedItem)
            Select Case abc(1)
                Case 0 : profile.Type = clsSection.ProfileType.I
                Case 1 : profile.Type = clsSection.ProfileType.RHS_or_SHS
                Case 2 : profile.Type = clsSection.ProfileType.CHS
                Case 3 : profile.Type = clsSection.ProfileType.RHS_or_SHS_solid
                Case 4 : profile.Type = clsSection.ProfileType.CHS_solid
                Case 5 : profile.Type = clsSection.ProfileType.Iass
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

        Navigation.isProfileI = (profile.Type = clsSection.ProfileType.I)

        profile.Calculate()
        Return True
    End Function
#End Region

#Region "Results"
    ''' <summary>
    ''' The Results labels every cross-section screen sets before writing its own lines.
    ''' </summary>
    Public Sub ResultsReset()
        calctempo = True
        calctemp = False
        res_label9 = True
        res_label5 = False
        Results.lb_kyApoioEsqValidateMsg.Visible = True
        Results.lb_kyApoioEsqValor.Visible = False
        Results.lb_kyElementoValidateMsg.Visible = False
        Results.Label5.Visible = False
        Results.Label10.Visible = False
        Results.Label11.Text = ""
        Results.Label1.Visible = False
        Results.Label14.Visible = False
        Results.Label14.Text = "y,θ"
    End Sub

    ''' <summary>
    ''' Writes the temperature line and the yield strength reduction factor at it.
    ''' </summary>
    Public Sub ResultsTemperature(ByVal Caption As String, ByVal Temperature As Double)
        Results.lb_GeralCriticalTemperature.Visible = True
        Results.lb_GeralCriticalTemperature.Text = Caption & FormatarNum(Temperature, 1) & " ºC"
        Results.txtkfy.Visible = True
        If isClass4 And My.Settings.HowToCalculateCS = 0 Then
            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") & FormatarNum(kfy(Temperature, isClass4), 3) & " )"
        Else
            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(Temperature, isClass4), 3) & " )"
        End If
    End Sub

    ''' <summary>
    ''' Shows Results with the profile name and, when ClassText is not empty, its class.
    ''' </summary>
    Public Sub ShowResults(ByVal ClassText As String)
        Results.lblProfileName.Text = profile.Designation
        If ClassText <> "" Then Results.lblProfileName.Text &= T.T(" (Class ") & ClassText & ")"
        Results.Show()
        Results.BringToFront()
        Frm.Hide()
    End Sub

    ''' <summary>
    ''' For the fire resistance time: the exposure screen for the profile's shape, as RM_Bending
    ''' does; it goes on to the fire curve, which finds the time at which CTemperature is
    ''' reached. WithAdaptationFactors sets the exposure options from the k1 chosen in
    ''' AdaptationFactors (bending and shear).
    ''' </summary>
    Public Sub ShowExposure(Optional ByVal WithAdaptationFactors As Boolean = False)
        If profile.Type = clsSection.ProfileType.CHS Then
            cExposiçãoC.Show()
            cExposiçãoC.BringToFront()
        ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
            cExposiçãoSR.Picture1.Image = My.Resources._4s_SR
            If WithAdaptationFactors Then
                If AdaptationFactors.ValorK1_1.Checked = True Then
                    cExposiçãoSR.Option1.Checked = True
                    cExposiçãoSR.Option2.Enabled = False
                Else
                    cExposiçãoSR.Option1.Enabled = False
                    cExposiçãoSR.Option2.Checked = True
                    cExposiçãoSR.Option3.Enabled = True
                    cExposiçãoSR.Option4.Enabled = True
                End If
            End If
            cExposiçãoSR.Show()
            cExposiçãoSR.BringToFront()
        Else
            cExposiçãoIH.Picture1.Image = My.Resources._4s
            If WithAdaptationFactors Then
                If AdaptationFactors.ValorK1_1.Checked = True Then
                    cExposiçãoIH.Option1.Checked = True
                    cExposiçãoIH.Option2.Enabled = False
                Else
                    cExposiçãoIH.Option1.Enabled = False
                    cExposiçãoIH.Option2.Checked = True
                    cExposiçãoIH.Option3.Enabled = True
                    cExposiçãoIH.Option4.Enabled = True
                    cExposiçãoIH.Option5.Enabled = True
                End If
            End If
            cExposiçãoIH.Show()
            cExposiçãoIH.BringToFront()
        End If
        Frm.Hide()
    End Sub
    ''' <summary>
    ''' Checks the inputs of the screens with axial force and bending (and shear): an axial load
    ''' (unless AxialOptional), a bending moment, and in resistance mode a temperature from 20 to
    ''' below 1200 ºC. Empty moment and shear boxes count as zero. False, after the program's
    ''' message, when something is missing.
    ''' </summary>
    Public Function CheckEffects(ByVal N As TextBox, ByVal MyBox As TextBox, ByVal MzBox As TextBox, ByVal Temperature As TextBox, ByVal ResistanceMode As Boolean) As Boolean
        If Not CheckValues() Then Return False

        message = ""
        If Val(N.Text) = 0 Then N.Text = ""
        If Val(Temperature.Text) = 0 Then Temperature.Text = ""

        If N.Text = "" Then message = T.T("Please enter an axial load!")
        If Val(MyBox.Text) = 0 And Val(MzBox.Text) = 0 Then message = T.T("Please enter the bending moments!")
        If ResistanceMode Then
            If Val(Temperature.Text) < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If Val(Temperature.Text) >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Temperature.Text = "" Then message = T.T("Please enter a temperature!")
        End If

        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Cross-section check for axial force with bending moments and shear forces (kN, kN.m),
    ''' by clsCrossSection (N+M: NM, N+M+V: NMV; EN 1993-1-2, 4.2.3 with EN 1993-1-1, 6.2). With
    ''' ResistanceMode the section is verified at Temperature and the verdict goes to Results;
    ''' otherwise the critical temperature goes to Results, or with ToExposure on to the
    ''' exposure screen for the fire resistance time. False when the calculation stopped.
    ''' </summary>
    Public Function CrossSectionCheck(ByVal Tension As Boolean, ByVal N As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal Vy As Double, ByVal Vz As Double, _
                                      ByVal ResistanceMode As Boolean, ByVal Temperature As Double, ByVal ToExposure As Boolean) As Boolean
        Dim AxialForce As clsCrossSection.AxialForceEnum = clsCrossSection.AxialForceEnum.Compression
        If Tension Then AxialForce = clsCrossSection.AxialForceEnum.Tension

        NfiEd = N
        MyfiEd = Medy
        MzfiEd = Medz
        VyfiEd = Vy
        VzfiEd = Vz
        If Vy <> 0 Or Vz <> 0 Then SetShearSettings()

        ResultsReset()
        Dim cs As New clsCrossSection(profile)
        ' The checks with shear (NMV) leave ClasseCS unset; the class they use is the higher class
        ' of the axes that carry a moment.
        Dim ShearClass As Short = 0
        If Medy <> 0 Then ShearClass = If(Tension, profile.classeFTy(N * 1000, Medy * 1000000), profile.classeNMy(N * 1000))
        If Medz <> 0 Then ShearClass = Math.Max(ShearClass, If(Tension, profile.classeFTz(N * 1000, Medz * 1000000), profile.classeNMz(N * 1000)))

        If ResistanceMode Then
            Dim r As clsGeneric.DevolverResultados
            CTemperature = Temperature
            Try
                r = cs.ReductionFactor(AxialForce, N * 1000, Medy * 1000000, Medz * 1000000, Vy * 1000, Vz * 1000, CTemperature, True)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                Return False
            End Try

            classe = CStr(If(Vy <> 0 Or Vz <> 0, ShearClass, r.ClasseCS))
            isClass4 = (r.ClasseCS = 4)
            ResultsTemperature(T.T("Temperature: "), CTemperature)
            Results.lb_kyApoioEsqValidateMsg.Text = r.message
            Results.lb_kyApoioEsqValor.Visible = True
            Results.lb_kyApoioEsqValor.Text = r.message2
            If r.valid Then
                Results.lb_kyApoioEsqValor.ForeColor = Color.Black
            Else
                Results.lb_kyApoioEsqValor.ForeColor = Color.Red
            End If
            ShowResults(classe)
        Else
            Dim r As clsGeneric.DevolverResultadosCS
            Try
                r = cs.CriticalTemperature(AxialForce, N * 1000, Medy * 1000000, Medz * 1000000, Vy * 1000, Vz * 1000, True)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                Return False
            End Try
            If message <> "" Then Return False
            CTemperature = r.tc

            classe = CStr(If(Vy <> 0 Or Vz <> 0, ShearClass, r.ClasseCS))
            isClass4 = (r.ClasseCS = 4)
            ResultsTemperature(T.T("Critical temperature: "), CTemperature)
            Results.lb_kyApoioEsqValidateMsg.Visible = False
            If r.TextRes <> "" Then
                Results.lb_kyApoioEsqValor.Visible = True
                Results.lb_kyApoioEsqValor.ForeColor = Color.Black
                Results.lb_kyApoioEsqValor.Text = T.T("Critical temperature governed by the ") & r.TextRes
            End If
            res_label5 = True

            If ToExposure Then
                ShowExposure()
            Else
                ShowResults(classe)
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shear factor eta for the shear area and web buckling (EN 1993-1-5, 5.1: 1.2 up to S460,
    ''' 1.0 above), set as the report does, and whether the web needs the shear buckling check of
    ''' EN 1993-1-5 (hw/tw above 72 epsilon/eta), as CSResistance decides it.
    ''' </summary>
    Public Sub SetShearSettings()
        If profile.ActualTipoAco = clsSection.enumTiposAco.Carbono And profile.fy20 > 460 * MPa_units Then
            eta_shear = 1.0
        Else
            eta_shear = 1.2
        End If

        If profile.Type = clsSection.ProfileType.Iass Then
            hw = profile.h - profile.t1 - profile.t2
        Else
            hw = profile.h - 2 * profile.tf
        End If
        ShearEC3_1_5 = (profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.Iass) And hw / profile.tw > 72 / eta_shear * profile.epsilon()
    End Sub
#End Region

#Region "Menus"
    Private Sub About_Click(ByVal sender As Object, ByVal e As EventArgs)
        Frm.Hide()
        About.ShowDialog()
        Frm.Show()
        Frm.Focus()
    End Sub

    Private Sub Exit_Click(ByVal sender As Object, ByVal e As EventArgs)
        ExitAll()
    End Sub

    ''' <summary>
    ''' Closing is cancelled except on shutdown, a task-manager close or application exit; a user
    ''' close goes through ExitAll.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then ExitAll()
        Frm.Show()
        Frm.Focus()
    End Sub

    Private Sub HowTo_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As New optTemperature1
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Back (button and File menu): nothing is reset unless the user answers Yes.
    ''' </summary>
    Private Sub Back_Click(ByVal sender As Object, ByVal e As EventArgs)
        clsSection.perfil_invertido = False
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")

        Dim result As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        message = ""

        If result = DialogResult.Yes Then
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Frm.Hide()
        End If
    End Sub

    Private Sub ReductionFactors_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As New ReductionFactors
        f.ShowDialog()
    End Sub

    Private Sub SafetyFactors_Click(ByVal sender As Object, ByVal e As EventArgs)
        If SafetyFactors.ShowDialog = DialogResult.OK Then
            gamaM0 = Val(SafetyFactors.txtGamaM0CarbonSteel.Text)
            gamaMfi = Val(SafetyFactors.txtGamaMfiCarbonSteel.Text)
        End If
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs)
        mnuHowTo.Visible = OptionsMenuVisible
        mnuHowToSeparator.Visible = OptionsMenuVisible
    End Sub
#End Region
End Class
