''' <summary>
''' Collects a profile series, a cross-section, a steel grade and the fire-situation bending moments
''' My and Mz. It then either finds a critical temperature or checks the reduction factor at a given
''' temperature, and shows the outcome on the Results form. LoadForm builds the steel menus,
''' attaches text-box validation and restores earlier choices. A Combo1 change fills Combo2 with
''' section names from a .dat file and refills the Combo3 steel list. A Combo2 change opens the
''' section, or loads a user-created profile, and picks the matching steel list. Stainless grades
''' are appended to Combo3. While SSActive is set, the Combo3 list is suppressed and mnuSteel is
''' shown instead; its items set Combo3.Text and profile.ActualTipoAco, and Command3 runs the
''' calculation from that shared state.
''' </summary>
Public Class CS_BiAxialBending
    ''' <summary>
    ''' Source of the user-created profiles listed in Combo2 under the Other series, and of their
    ''' stored properties and type codes.
    ''' </summary>
    Dim UserProfiles As New clsUserProfiles
    ''' <summary>
    ''' While True, Combo3_SelectedIndexChanged returns at once. A programmatic reset of Combo3
    ''' therefore neither opens the OtherSteel dialog nor overwrites selected_steel_name.
    ''' </summary>
    Dim SilentComboBox As Boolean                                                              'Control the silent change of the profile combo box


#Region "Validations"
    ''' <summary>
    ''' Gate for Command3: any invalid text box aborts the calculation before any profile or result
    ''' state is changed.
    ''' </summary>
    Private Function CheckValues() As Boolean
        'Verify First if has an invalid number
        If (HasInvalidValue(Me)) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            ' Cleared after display because later code treats any non-empty message as a pending
            ' error.
            message = ""
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Recurses into GroupBox and Panel children only, so text boxes inside other container types
    ''' are not checked. It does not stop at the first error: every invalid box is visited, and
    ''' focus ends on the last invalid one found. The parameter is late-bound, so any object with a
    ''' Controls collection works.
    ''' </summary>
    Private Function HasInvalidValue(ByVal All As Object) As Boolean
        Dim existsError = False
        For Each ctrl As Control In All.controls
            If (TypeOf (ctrl) Is TextBox) Then
                If (Not (TextValueValid(ctrl))) Then
                    existsError = True
                    ctrl.Select()
                    ctrl.Focus()
                End If
            End If
            If ((TypeOf (ctrl) Is GroupBox) Or (TypeOf (ctrl) Is Panel)) Then
                If (HasInvalidValue(ctrl)) Then
                    existsError = True
                End If
            End If
        Next

        Return (existsError)
    End Function
    ''' <summary>
    ''' Uses the same GroupBox/Panel recursion as HasInvalidValue. AddHandler does not look for an
    ''' existing subscription, so each call adds one more TextChanged handler per text box; LoadForm
    ''' is the only caller shown.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All As Object)
        For Each ctrl As Control In All.Controls
            If (TypeOf (ctrl) Is TextBox) Then AddHandler ctrl.TextChanged, AddressOf TextChangedEvent
            If ((TypeOf (ctrl) Is GroupBox) Or (TypeOf (ctrl) Is Panel)) Then ValidateTextBoxs(ctrl)
        Next
    End Sub
    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim errMSG As String = ""
        'Replace commas with dots
        If (sender.text.contains(",")) Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        errMSG = T.T("Please enter a valid number!")
        TextValueOk(sender, errMSG)
    End Sub
#End Region


    ''' <summary>
    ''' Handles the click event of the Carbon steel Items
    ''' </summary>
    Private Sub CarbonSteel(sender As Object, e As EventArgs)
        ' Setting Combo3.Text to a different item raises SelectedIndexChanged, which does the
        ' work. Clicking the entry already shown changes no index, so that case is handled here
        ' directly.
        SilentComboBox = False
        If (Combo3.Text = sender.text) Then
            ' Re-choosing "Other..." reopens the OtherSteel dialog here, because no
            ' SelectedIndexChanged will fire for an unchanged selection.
            If (sender.Text = T.T("Other...")) Then
                If (OtherSteel.ShowDialog <> System.Windows.Forms.DialogResult.OK) Then
                    Try                                                   'Set the original profile if canceled
                        Exit Try
                    Catch ex As Exception
                        Combo3.SelectedIndex = 0
                    End Try
                Else
                    profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
                End If
            Else
                ' Remembers the index of a carbon grade that was re-chosen without any index
                ' change.
                ComboBox3SelectedIndex = Combo3.SelectedIndex
                profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
            End If
        Else
            'This is to allow the mouse to select one combobox item IF, and only if, 
            '   the number of options is bigger than 6
            Combo3.Text = sender.text                                         'If the previous entry is not equal to the selected one
        End If
        ' Runs on every path, including a cancelled OtherSteel dialog, so a click on any carbon
        ' entry always switches the steel family to carbon.
        profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
    End Sub

    ''' <summary>
    ''' Handles the click event of the Stainless steel (cold/index 12) Items
    ''' </summary>
    Private Sub ColdSteel(sender As Object, e As EventArgs)
        ' Selecting the grade text raises the non-silent Combo3 handler, which stores
        ' selected_steel_name. The family is set afterwards, because the same grade labels exist
        ' in all four stainless submenus.
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelCold
    End Sub

    ''' <summary>
    ''' Handles the click event of the Stainless steel (hot1/index13) Items
    ''' </summary>
    Private Sub Hot1Steel(sender As Object, e As EventArgs)
        ' Same as ColdSteel, but the click marks the hot-finished (first) stainless family.
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot1
    End Sub

    ''' <summary>
    ''' Handles the click event of the Stainless steel (hot2/index14) Items
    ''' </summary>
    Private Sub Hot2Steel(sender As Object, e As EventArgs)
        ' Same as ColdSteel, but the click marks the hot-finished (second) stainless family.
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot2
    End Sub

    ''' <summary>
    ''' Handles the click event of the Stainless steel (bars, rods and sections/index13) Items
    ''' </summary>
    Private Sub BarsRodsSectionsSteel(sender As Object, e As EventArgs)
        ' Same as ColdSteel, but the click marks the bars, rods and sections stainless family.
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.BarsRodsSections
    End Sub


#Region "Stainless Steel Problem With Combo Box"
    ''' <summary>
    ''' Changes the height of the combobox to hide the list. THIS WAS CREATED TO DISABLE THE KEYBOARD
    ''' </summary>
    Private Sub Combo3_DropDown(sender As Object, e As EventArgs) Handles Combo3.DropDown
        ' A drop-down height of 1 leaves the list practically invisible when it is opened from the
        ' keyboard. Choices then go through mnuSteel instead.
        If (SSActive) Then
            Combo3.DropDownHeight = 1
        End If
    End Sub

    ''' <summary>
    ''' Changes the height of the combobox to hide the list. 
    ''' THIS WAS CREATED TO DISABLE THE MOUSE DROPDOWN. For Stainless Steel Grades
    ''' </summary>
    Private Sub Combo3_MouseDown(sender As Object, e As MouseEventArgs) Handles Combo3.MouseDown
        ' Runs only while SSActive is set. A mouse press opens mnuSteel instead of the list, and
        ' the selection is put back as it was.
        If (SSActive = False) Then Return
        Dim previous As Integer                                                                                 'To store the previous selected index
        Try
            previous = Combo3.SelectedIndex                                                                     'Store the previous selection
            Combo3.DroppedDown = False                                                                          'Hide the dropdown aka the combobox pressed
            ' Silent while the old index is reassigned, so closing the list does not trigger the
            ' Other... dialog or rewrite selected_steel_name.
            SilentComboBox = True
            Combo3.SelectedIndex = previous                                                                     'Reset the original content , will change the properties there
            SilentComboBox = False                                                                          'Show the menu
            ' The point is in Combo3's client coordinates, so the menu opens directly under the
            ' combo box.
            mnuSteel.Show(Combo3, New Point(0, Combo3.Height))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Since the SS Grades do not follow the same structure in every country
    ''' they will be added always keeping the user selection. WAS CREATED BECAUSE OF THE UNREAL and WITHOUT SENCE
    ''' ADVANCED and COMPLICATED CARBON STEEL OPTIONS.
    ''' </summary>
    Private Sub AddSSGrades()
        ' Items are appended, never replaced. A call adds the five grades only when Combo3 does
        ' not already hold them.
        If (SSActive = False) Then Return
        ' Only the first grade is checked. Every SteelList routine clears Combo3, which removes
        ' the grades, so callers run this again after each refill.
        If (Combo3.Items.Contains("Grade 1.4301")) Then Return

        Combo3.Items.Add("Grade 1.4301")
        Combo3.Items.Add("Grade 1.4401 / 1.4404")
        Combo3.Items.Add("Grade 1.4571")
        Combo3.Items.Add("Grade 1.4003")
        Combo3.Items.Add("Grade 1.4462")


    End Sub

    ''' <summary>
    ''' Rebuilds all five submenus from scratch. Clearing first keeps repeated calls, from LoadForm
    ''' and from each Combo1/Combo2 change, from duplicating entries or handlers.
    ''' </summary>
    Private Sub AddMenus()
        mnuCarbonSteel.DropDownItems.Clear()
        mnuCold.DropDownItems.Clear()
        mnuHot1.DropDownItems.Clear()
        mnuHot2.DropDownItems.Clear()
        mnuBarsRodsSections.DropDownItems.Clear()
        Dim Item As System.Windows.Forms.ToolStripItem = Nothing                                                                                'Item

        'Add the items on the carbon steel
        For Each ComboItem As String In Combo3.Items
            ' Copies Combo3 entries up to the first grade entry, which relies on AddSSGrades
            ' appending the grades after the carbon list. With the standard SteelList, that is 15
            ' grades plus "Other...": 16 menu items, and the loop stops at "Grade 1.4301". Without
            ' SSActive, the whole list is copied.
            If ComboItem.Contains(T.T("Grade")) Then Exit For
            Item = mnuCarbonSteel.DropDownItems.Add(ComboItem)
            AddHandler Item.Click, AddressOf CarbonSteel
        Next

        'Add the items on the SS steel
        Dim ItemsSS As New Collection
        ItemsSS.Add(T.T("Grade 1.4301"))
        ItemsSS.Add(T.T("Grade 1.4401 / 1.4404"))
        ItemsSS.Add(T.T("Grade 1.4571"))
        ItemsSS.Add(T.T("Grade 1.4003"))
        ItemsSS.Add(T.T("Grade 1.4462"))

        For Each ComboItem As String In ItemsSS
            Item = mnuCold.DropDownItems.Add(ComboItem)
            AddHandler Item.Click, AddressOf ColdSteel

            Item = mnuHot1.DropDownItems.Add(ComboItem)
            AddHandler Item.Click, AddressOf Hot1Steel

            Item = mnuHot2.DropDownItems.Add(ComboItem)
            AddHandler Item.Click, AddressOf Hot2Steel

            Item = mnuBarsRodsSections.DropDownItems.Add(ComboItem)
            AddHandler Item.Click, AddressOf BarsRodsSectionsSteel
        Next
    End Sub
    ''' <summary>
    ''' Deals with the change of the selected item from combobox that belongs to the stainless steel
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        ' Skips the selection logic during programmatic resets made under SilentComboBox.
        If (SilentComboBox) Then Exit Sub
        ' OK on the OtherSteel dialog keeps "Other..." as the chosen steel name. Cancel tries to
        ' reselect the previous selected_steel_name, and if that throws it falls back to the first
        ' grade.
        If (sender.Text = T.T("Other...")) Then                                    'If the user has selected the other option
            If (OtherSteel.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                selected_steel_name = Combo3.Text
            Else                                                        'On cancel, select the first index
                Try                                                   'Set the original profile if canceled
                    SelectProfileSerie(Combo3, selected_steel_name)
                Catch ex As Exception
                    Combo3.SelectedIndex = 0
                End Try
            End If
        Else
            selected_steel_name = Combo3.Text
        End If
    End Sub
#End Region



#Region "Window Load"
    ''' <summary>
    ''' Order matters. Grades are added before AddMenus because the carbon menu copies Combo3's
    ''' entries up to the first grade. Combo1 is restored before Combo2 and Combo3 because its
    ''' selection handler clears and refills both.
    ''' </summary>
    Public Sub LoadForm()
        Me.Show()
        AddSSGrades()                                               'We must add the ss grades
        AddMenus()
        'Validate the textboxes
        ValidateTextBoxs(Me)
        'Populate lists
        ProfileList(Combo1)
        'Select the previous selected profile serie and steel
        SelectProfileSerie(Combo1, selected_profile_serie)
        SelectProfileSerie(Combo2, selected_section_name)
        SelectProfileSerie(Combo3, selected_steel_name)

    End Sub

#End Region

    ''' <summary>
    ''' Item positions carry meaning elsewhere. Indices 0–8 are open I-type series, 9 is CHS, 10–11
    ''' are SHS/RHS and 12 is the Other entry. Command3 and the Combo1 handler test these indices.
    ''' </summary>
    Private Sub ProfileList(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()

        ComboBox.Items.Add("HD")
        ComboBox.Items.Add("HE")
        ComboBox.Items.Add("HL")
        ComboBox.Items.Add("HP")
        ComboBox.Items.Add("IPN")
        ComboBox.Items.Add("IPE")
        ComboBox.Items.Add("UB")
        ComboBox.Items.Add("UC")
        ComboBox.Items.Add("W")
        ComboBox.Items.Add("CHS")
        ComboBox.Items.Add("SHS")
        ComboBox.Items.Add("RHS")
        ComboBox.Items.Add(T.T("Other"))
    End Sub

    ''' <summary>
    ''' Carbon steel list for open sections and welded hollow sections. The trailing "Other..."
    ''' entry opens the OtherSteel dialog through the Combo3 handler.
    ''' </summary>
    Private Sub SteelList(ByVal ComboBox As ComboBox)
        ComboBox.Items.Clear()

        ComboBox.Items.Add("S235")
        ComboBox.Items.Add("S275")
        ComboBox.Items.Add("S355")
        ComboBox.Items.Add("S450")
        ComboBox.Items.Add("S275 N/NL")
        ComboBox.Items.Add("S355 N/NL")
        ComboBox.Items.Add("S420 N/NL")
        ComboBox.Items.Add("S460 N/NL")
        ComboBox.Items.Add("S275 M/ML")
        ComboBox.Items.Add("S355 M/ML")
        ComboBox.Items.Add("S420 M/ML")
        ComboBox.Items.Add("S460 M/ML")
        ComboBox.Items.Add("S235 W")
        ComboBox.Items.Add("S355 W")
        ComboBox.Items.Add("S460 Q/QL/QL1")
        ComboBox.Items.Add(T.T("Other..."))
    End Sub

    ''' <summary>
    ''' Combined hollow-section list covering both EN 10210-1 and EN 10219-1 grades, used for the
    ''' CHS, SHS and RHS series and for solid user profiles.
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
    ''' EN 10219-1 grades only, chosen for cold-formed RHS/SHS user profiles.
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
    ''' EN 10210-1 grades only, chosen for hot-finished RHS/SHS user profiles.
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

    ''' <summary>
    ''' For a standard series, reads section names from that series' .dat file into Combo2 and
    ''' refills Combo3 with the matching steel list. For Other, fills Combo2 with user profiles and
    ''' leaves Combo3 to the Combo2 handler.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        selected_profile_serie = Combo1.Text
        Combo2.Items.Clear()
        If (Combo1.Text <> T.T("Other")) Then
            Select Case Combo1.Text
                Case "HD"
                    ' Every one of the twelve standard series has a case, so file number 1 is
                    ' always open before the reads below.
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
            ' Input reads one delimited field per call, so the first three fields of the file are
            ' skipped before section entries start.
            For i = 1 To 3
                Input(1, section)
            Next
            Combo2.Visible = True
            Label1.Visible = True
            Label1.Text = T.T("Cross-section:")
            While Not EOF(1)
                Input(1, section)
                ' The name is the text before the first double space; for example "IPE 200  ..."
                ' gives "IPE 200". A record without two consecutive spaces makes IndexOf return
                ' -1, and Substring then throws ArgumentOutOfRangeException.
                section = section.Substring(0, section.IndexOf("  "))
                Combo2.Items.Add(section)
            End While
            FileClose(1)
            SelectProfileSerie(Combo2, selected_section_name)               'I LOST ~ > 2hours on this one. Because of the change from Combo2.Items.Add(section) on GUIControlability
            ' Indices 0–8 are open sections and get the carbon list. Indices 9–11 (CHS, SHS, RHS)
            ' get the hollow list; index 12 never reaches this branch.
            If (Combo1.SelectedIndex >= 0 And Combo1.SelectedIndex <= 8) Then
                SteelList(Combo3)
            Else
                SteelList_Hollow(Combo3)
            End If
            ' Combo3 was just cleared, so the stainless grades must be appended again before the
            ' previous steel can be reselected.
            AddSSGrades()                                               'We must add the ss grades
            SelectProfileSerie(Combo3, selected_steel_name)
            txtMzFiEd.Enabled = True
            GroupBox2.Visible = True
        Else
            ' Matches the index of the Other entry in Combo1.
            other_profile = 12
            Combo2.Visible = True
            Label1.Visible = True
            Label1.Text = T.T("Profile Name:")
            Combo2.Items.Clear()
            Combo2.Items.Add(T.T("Create new..."))
            ' Fixed layout: index 0 is "Create new...", index 1 is the separator and user profiles
            ' start at index 2. The Combo2 handler depends on these positions.
            Combo2.Items.Add("=============================")

            UserProfiles.PopulateComboBox(Combo2)
            SelectProfileSerie(Combo2, selected_section_name)

            ' Returns before the menu rebuild; the Combo2 handler refills Combo3 and rebuilds the
            ' menus once a user profile is chosen.
            Return
        End If

        ' Reached only for standard series. The carbon menu is rebuilt from the refilled Combo3.
        AddSSGrades()                                               'We must add the ss grades
        AddMenus()
    End Sub


    ''' <summary>
    ''' For a standard series, opens the named section into the shared profile. For the Other
    ''' series, either loads a stored user profile or runs the create dialog, then picks the steel
    ''' list and which moment inputs stay enabled.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        If (Combo1.Text <> T.T("Other")) Then
            Dim MyProfile = profile
            ' Open receives the section name shown in Combo2 together with the data folder.
            MyProfile.Open(Combo2.Text, dataFolder)
        Else
            If (Combo2.Text <> T.T("Create new...")) Then                                       'If the selection is not the ADD, ADD

                ' The separator cannot stay selected. It moves to the first user profile, or back
                ' to "Create new..." when the list holds only the two fixed entries; with 5 items
                ' the index becomes 2. That assignment re-raises this handler, which does the real
                ' work, so this call stops here.
                If (Combo2.SelectedIndex = 1) Then
                    If (Combo2.Items.Count = 2) Then
                        Combo2.SelectedIndex = 0
                    Else
                        Combo2.SelectedIndex = 2
                    End If
                    Exit Sub
                End If

                ' Replaces the shared profile with the stored user profile. Its type, and for
                ' RHS/SHS its fabrication route, decide the steel list.
                profile = UserProfiles.GetProfileProps(Combo2.Text)                             'Load the custom created profile

                If (Profile.Type = clsSection.ProfileType.I) Then															'SO, we change the combos and textboxes
                    SteelList(Combo3)                                                                                           'Change the grade and combo list
                    txtMzFiEd.Enabled = True
                    GroupBox2.Visible = True
                ElseIf (Profile.Type = clsSection.ProfileType.RHS_or_SHS) Then
                    ' Cold-formed uses the EN 10219-1 list, hot-finished the EN 10210-1 list and
                    ' welded the carbon list. Any other fabrication value leaves Combo3 unchanged.
                    If (Profile.FabricationHollow = clsSection.ProfileFabricationHollow.ColdFormed) Then
                        SteelList_Hollow_Cold(Combo3)
                    ElseIf (Profile.FabricationHollow = clsSection.ProfileFabricationHollow.HotFinished) Then
                        SteelList_Hollow_Hot(Combo3)
                    ElseIf (Profile.FabricationHollow = clsSection.ProfileFabricationHollow.Welded) Then
                        SteelList(Combo3)
                    End If
                    txtMzFiEd.Enabled = True
                Else
                    ' For this type, the Mz input and GroupBox2 are hidden and Mz is cleared.
                    ' Command3 then turns the empty Mz into "0", so only My is used.
                    If (Profile.Type = clsSection.ProfileType.Iass) Then
                        SteelList(Combo3)
                        GroupBox2.Visible = False
                        txtMzFiEd.Enabled = False
                        txtMzFiEd.Text = ""
                    Else
                        ' Every remaining type, CHS and the solid sections, gets the combined
                        ' hollow list.
                        SteelList_Hollow(Combo3)
                        txtMzFiEd.Enabled = True
                        GroupBox2.Visible = True
                    End If
                End If
                SelectProfileSerie(Combo3, selected_steel_name)                                                                 'Select the steel preselected
            Else
                ' "Create new..." opens the OtherProfile dialog. The checked shape decides the
                ' steel list in the same way as for stored user profiles.
                Dim l_OtherProfile As DialogResult = OtherProfile.ShowDialog()
                If l_OtherProfile = System.Windows.Forms.DialogResult.OK Then
                    Select Case True
                        Case OtherProfile.RadioButton1.Checked                 'IN/IPE/HE/HL
                            SteelList(Combo3)
                            txtMzFiEd.Enabled = True
                            GroupBox2.Visible = True
                        ' Within RHS/SHS, RadioButton8 picks the cold-formed list, RadioButton7
                        ' the hot-finished list and RadioButton9 the carbon list.
                        Case OtherProfile.RadioButton2.Checked                   'RHS OR SHS
                            If (OtherProfile.RadioButton8.Checked) Then
                                SteelList_Hollow_Cold(Combo3)
                            ElseIf (OtherProfile.RadioButton7.Checked) Then
                                SteelList_Hollow_Hot(Combo3)
                            ElseIf (OtherProfile.RadioButton9.Checked) Then
                                SteelList(Combo3)
                            End If
                            txtMzFiEd.Enabled = True
                        Case OtherProfile.RadioButton6.Checked                 'Angle
                            SteelList(Combo3)
                            txtMzFiEd.Enabled = False
                            txtMzFiEd.Text = ""
                            GroupBox2.Visible = False
                        Case Else                                   'CHS
                            SteelList_Hollow(Combo3)
                            txtMzFiEd.Enabled = True
                            GroupBox2.Visible = True
                    End Select
                    SelectProfileSerie(Combo3, selected_steel_name)
                    ' Combo2 is rebuilt so that a profile just created in the dialog appears among
                    ' the user profiles.
                    Combo2.Items.Clear()
                    Combo2.Items.Add(T.T("Create new..."))
                    Combo2.Items.Add("=============================")
                    UserProfiles.PopulateComboBox(Combo2)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Label1.Text = T.T("Profile Name:")
                Else                            'If cancelled
                    ' Cancel leaves the Other series. Setting Combo1 to "HD" raises the Combo1
                    ' handler, which reloads Combo2 and Combo3 for that series before the earlier
                    ' choices are reselected.
                    other_profile = 0
                    Combo1.Text = "HD"
                    SelectProfileSerie(Combo1, selected_profile_serie)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Combo2.Visible = True
                    Label1.Visible = True
                End If
            End If
        End If
        ' Saved after every branch, so the last choice is restored on the next LoadForm. The
        ' grades and menus are rebuilt because the branches above may have cleared Combo3.
        selected_section_name = Combo2.Text
        SelectProfileSerie(Combo2, selected_section_name)
        AddSSGrades()                                               'We must add the ss grades
        AddMenus()
    End Sub

    ''' <summary>
    ''' Shows the checked option in bold. RadioButton3 also shows the temperature input, and
    ''' unchecking it clears TextBox4, so the next calculation starts with no temperature.
    ''' </summary>
    Private Sub RadioButton1234_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton3.CheckedChanged
        If sender.Checked Then
            sender.Font = New System.Drawing.Font("microsoft sans serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Select Case True
                Case CBool(sender.Equals(RadioButton3))
                    CcLabel2.Visible = True
                    Label43.Visible = True
                    TextBox4.Visible = True
            End Select
        Else
            sender.Font = New System.Drawing.Font("microsoft sans serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Select Case True
                Case CBool(sender.Equals(RadioButton3))
                    CcLabel2.Visible = False
                    Label43.Visible = False
                    TextBox4.Visible = False
                    TextBox4.Text = ""
            End Select
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The form stays hidden while the modal About dialog is open, and is then shown and
        ' focused again.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub CS_BiaxialBending_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled except on shutdown, a task-manager close or application exit. A user
        ' close goes through ExitAll, and any other reason leaves the form shown.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        ' Cancelling keeps this form instance alive, so it can be shown again later.
        e.Cancel = True                                                     'We dont want to close this window

        ' A user close is routed through ExitAll after the close itself has been cancelled.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub

    Private Sub ComoCalcularATemperaturaCríticaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ComoCalcularATemperaturaCríticaToolStripMenuItem.Click
        Dim calc As New optTemperature1
        calc.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click, ToolStripMenuItem1.Click
        message = ""
        ' The Yes button is the default. Only Yes resets all data through reiniciarTUDO and
        ' returns to InitialMenu; No leaves every input as it is.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")

        Dim proceed As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        If proceed = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub

    Private Sub ReductionFactorsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReductionFactorsToolStripMenuItem.Click
        Dim cat As New ReductionFactors
        cat.ShowDialog()
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click             'Button to compute the bending bxi resistance
        ' Validates the inputs, sets the profile type and section class, runs the chosen fire
        ' calculation and fills the Results form. Any rejected input shows a message and returns
        ' with this form still visible.
        If (CheckValues() = False) Then Exit Sub

        message = ""
        'fix to allow aaxisal loading only
        If (Val(txtMzFiEd.Text) = 0) Then txtMzFiEd.Text = "0"
        If (Val(txtMyFiEd.Text) = 0) Then txtMyFiEd.Text = "0"
        If (Val(TextBox4.Text) = 0) Then TextBox4.Text = ""

        If ((txtMyFiEd.Text = "") Or (txtMzFiEd.Text = "")) Then message = T.T("Please enter the bending moments!")
        ' Both moments zero is rejected, so at least one moment is always non-zero in the class
        ' selection below.
        If ((Val(txtMyFiEd.Text) = 0) And (Val(txtMzFiEd.Text) = 0)) Then message = T.T("Please enter the bending moments!")

        ' Later checks overwrite earlier messages. A blank temperature first sets the 20ºC message
        ' (Val gives 0), which the blank check then replaces. Accepted values satisfy 20 ≤ T <
        ' 1200.
        If (RadioButton3.Checked = True) Then
            If (Val(TextBox4.Text) < 20) Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If (Val(TextBox4.Text) >= 1200) Then message = T.T("Temperature must be lower than 1200ºC!")
            If (TextBox4.Text = "") Then message = T.T("Please enter a temperature!")
        End If
        If (message <> "") Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If


        opção10 = True                                                              'Used to represent a Compression By Bending Moment
        ' The chosen steel is copied into the profile before calcfy, which needs it for the
        ' reduction factor.
        profile.selected_steel = Combo3.Text                                             'Load the current selected steel type
        'Now we change the profile type for other profiles
        If (Combo1.SelectedIndex = 12) Then                                             'If choosed the user created profile
            'First lets get the profile properties from the database
            Dim Ary = UserProfiles.GetProfile(Combo2.SelectedItem)
            ' Stored type codes 0–5 map to the profile types; any other code leaves profile.Type
            ' unchanged.
            Select Case Ary(1)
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
        Else                                                                            'If other profile
            ' Uses the Combo1 index layout: 0–8 are I-type series, 9 is CHS and 10–11 are SHS/RHS.
            Select Case Combo1.SelectedIndex
                Case Is <= 8     'HD/HE/HL/HP/IPN/IPE/UB/UC/W
                    profile.Type = clsSection.ProfileType.I
                Case 9          'CHS
                    profile.Type = clsSection.ProfileType.CHS
                Case Else       'RHS or SHS
                    profile.Type = clsSection.ProfileType.RHS_or_SHS
            End Select
        End If
        'After selection get once again the probably needed reduction factor
        Dim l_BoolGetReductionFactor As Boolean
        ' calcfy receives the larger of flange and web thickness; for example tf = 8.5 and tw =
        ' 5.6 pass 8.5. A False result aborts the calculation.
        If profile.tf > profile.tw Then                                                         'Try to get either TF or TW for hollow, because I dont know anything about TFx
            l_BoolGetReductionFactor = profile.calcfy(profile.tf, False)
        Else
            l_BoolGetReductionFactor = profile.calcfy(profile.tw, False)
        End If

        If l_BoolGetReductionFactor = False Then
            Exit Sub
        End If

        If (message <> "") Then                                                                 'We have the case of the thickness insertion
            ' OK on the thickness dialog clears message so the calculation can go on; cancel
            ' aborts it.
            Dim l_SteelThickness = SteelThickness.ShowDialog
            If (l_SteelThickness = System.Windows.Forms.DialogResult.OK) Then
                message = ""
            Else
                Exit Sub
            End If
        End If

        calctempo = True
        calctemp = False
        If profile.Type = clsSection.ProfileType.I Then Navigation.isProfileI = True Else Navigation.isProfileI = False    'Used in profileI special cases!!!
        ' The moments stay in the text-box unit here and are scaled by 1,000,000 when passed to
        ' clsCrossSection, so 50 is passed as 50,000,000.
        MyfiEd = Val(txtMyFiEd.Text)                                                                        'Copy the values of the loadings SEPARATED
        MzfiEd = Val(txtMzFiEd.Text)
        ' With one moment, the class comes from that axis alone. With both, the higher class wins,
        ' so classeMy 2 and classeMz 3 give "3". Str puts a leading space before a positive
        ' number, hence Trim.
        If ((MyfiEd <> 0) And (MzfiEd = 0)) Then classe = Str(profile.classeMy()).Trim           'Get the class of the profile based on ONLY My value
        If ((MzfiEd <> 0) And (MyfiEd = 0)) Then classe = Str(profile.classeMz()).Trim          'Get the class of the profile BASED on ONLY Mz
        If ((MyfiEd <> 0) And (MzfiEd <> 0)) Then classe = Str(Math.Max(profile.classeMy, profile.classeMz)).Trim 'Determine the highest Class of the profile

        ' Class 4 sets isClass4, which the reduction factor lookups and the CHS checks below
        ' depend on, and computes effective properties for the section's class.
        If CDbl(classe) = 4 Then                                                        'Class 4, then begin class 4 properties like effective characteristics and all...
            isClass4 = True
            profile.Class4_Properties(profile.SectionClass)
        Else
            isClass4 = False
        End If

        'Since we have the bxi with the yTheta field for temperature analises, here we have to hide it if needed...
        res_label9 = True
        ' The Results labels are reset for this form before either branch fills them.
        res_label5 = False
        Results.lb_kyApoioEsqValidateMsg.Visible = True
        Results.Label5.Visible = False
        Results.Label10.Visible = False
        Results.Label11.Text = ""

        Results.lblProfileName.Text = profile.Designation & T.T(" (Class ")
        Results.lblProfileName.Text += classe & ")"
        Results.Label14.Text = "y,θ"
        Select Case True                                                                        'Calculos
            ' RadioButton1 computes the critical temperature; RadioButton3 computes the resistance
            ' check at the temperature entered.
            Case RadioButton1.Checked = True                                                    'Como Calcular Uma temperatura Crítica...
                Dim l_Prop As New clsCrossSection(profile)

                Dim l_Result As clsGeneric.DevolverResultadosCS
                Try
                    ' Any exception from the calculation is shown and aborts the run before
                    ' Results is touched.
                    l_Result = l_Prop.CriticalTemperature(clsCrossSection.AxialForceEnum.Compression, 0, MyfiEd * 1000000, MzfiEd * 1000000, 0, 0, True)
                    CTemperature = l_Result.tc
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                    Exit Sub
                End Try


                ' A message set during the calculation stops the run silently here.
                If (message <> "") Then Exit Sub

                'First, verify that it is not a class4, 30mm CHS, if then use the direct kite method!
                If (isClass4 = True) And (profile.Type = clsSection.ProfileType.CHS) Then
                    Dim Result As DialogResult = Classe4_CHS.ShowDialog
                    If (Result <> Windows.Forms.DialogResult.OK) Then
                        Exit Sub
                    Else
                        CTemperature = 350                                                          'To set by default the value of 350⁰C verifying if it is ok!
                    End If
                End If

                Dim rresult = Results
                Results.lb_GeralCriticalTemperature.Visible = True
                rresult.lb_GeralCriticalTemperature.Text = "Critical temperature: " & FormatarNum(CTemperature, 1) & " ºC"
                res_label9 = False
                Results.lb_kyApoioEsqValidateMsg.Visible = False
                Results.txtkfy.Visible = True
                ' The label shows k0.2p,θ when the section is class 4 and HowToCalculateCS is 0,
                ' and ky,θ otherwise. The value is kfy at the critical temperature.
                If (CDbl(classe) = 4 And My.Settings.HowToCalculateCS = 0) Then
                    Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4, False), 3) & " )"
                Else
                    Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4, False), 3) & " )"
                End If
                ' No reduction factor line is shown for a class 4 CHS, which uses the dialog's
                ' default temperature instead.
                If (isClass4 = True) And (profile.Type = clsSection.ProfileType.CHS) Then Results.txtkfy.Text = ""

                Results.lb_kyApoioEsqValor.Visible = False
                rresult.lb_kyElementoValidateMsg.Visible = False
                'Get the cross-section response, get only the buckling values NOT CS
                ResistenciasIsoladas(False, False, False, True, True)
                rresult = Nothing
                If (RadioButton1.Checked) Then                                                                          'If the temperature calculation was selected
                    Results.Show()
                    Results.BringToFront()
                Else
                    Dim nomeMetodo As String = T.T("Other")
                    If (profile.Type = clsSection.ProfileType.CHS) Then                                             'Changed 211120153
                        cExposiçãoC.Show()
                        cExposiçãoC.BringToFront()
                    ElseIf (profile.Type = clsSection.ProfileType.RHS_or_SHS) Then
                        cExposiçãoSR.Picture1.Image = My.Resources._4s_SR
                        cExposiçãoSR.Show()
                        cExposiçãoSR.BringToFront()
                    Else
                        cExposiçãoIH.Picture1.Image = My.Resources._4s
                        cExposiçãoIH.Show()
                        cExposiçãoIH.BringToFront()
                    End If
                End If

                'Como calcular um factor de redução

            Case RadioButton3.Checked
                res_label9 = False

                ' In this mode a class 4 CHS is rejected before any calculation is run.
                If (isClass4 = True) And (profile.Type = clsSection.ProfileType.CHS) Then
                    message = "This is a class 4 profile type CHS! The verification of resistance is only possible for class 1, 2 or 3 sections for profile type CHS"
                    MsgBox(message, MsgBoxStyle.Exclamation, title)
                    Exit Sub
                End If

                Dim MyProfile = profile
                CTemperature = Val(TextBox4.Text)                                                                   'Temperature of the steel
                Dim l_Prop As New clsCrossSection(MyProfile)
                Dim tempoY = ""
                Dim tempoY2 = ""
                Dim l_Result As clsGeneric.DevolverResultados
                Try
                    ' Besides any exception, the result carries two text lines for the Results
                    ' labels and a valid flag.
                    l_Result = l_Prop.ReductionFactor(clsCrossSection.AxialForceEnum.Compression, 0, MyfiEd * 1000000, MzfiEd * 1000000, 0, 0, CTemperature, True)
                    tempoY = l_Result.message
                    tempoY2 = l_Result.message2

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                    Exit Sub
                End Try

                If (message <> "") Then Exit Sub

                Dim rresult = Results
                Results.lb_GeralCriticalTemperature.Visible = True
                rresult.lb_GeralCriticalTemperature.Text = "Temperature: " & FormatarNum(CTemperature, 1) & " ºC"
                Results.lb_kyApoioEsqValidateMsg.Visible = True
                Results.lb_kyApoioEsqValor.Visible = True
                Results.txtkfy.Visible = True
                If (CDbl(classe) = 4 And My.Settings.HowToCalculateCS = 0) Then
                    Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4, False), 3) & " )"
                Else
                    Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4, False), 3) & " )"
                End If
                Results.lb_kyApoioEsqValidateMsg.Text = tempoY
                Results.lb_kyApoioEsqValor.Text = tempoY2
                ' A failed check is shown in red and a passed one in black.
                If (l_Result.valid) Then
                    Results.lb_kyApoioEsqValor.ForeColor = System.Drawing.Color.Black
                Else
                    Results.lb_kyApoioEsqValor.ForeColor = System.Drawing.Color.Red
                End If

                rresult.lb_kyElementoValidateMsg.Visible = False
                'Get the cross-section response, get only the buckling values
                ResistenciasIsoladas(False, False, False, True, True)
                rresult.Show()
                rresult.BringToFront()

                rresult = Nothing

        End Select

        ' Reached only after a successful calculation; every error path above returns with this
        ' form still visible.
        Me.Hide()
    End Sub

    Private Sub SafetyFactorsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SafetyFactorsToolStripMenuItem.Click
        ' Only OK applies the new factors. Val turns non-numeric text into 0.
        If (SafetyFactors.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            gamaM0 = Val(SafetyFactors.txtGamaM0CarbonSteel.Text)
            gamaMfi = Val(SafetyFactors.txtGamaMfiCarbonSteel.Text)
        End If
    End Sub


    Private Sub CS_BiAxialBending_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The critical-temperature help item and ToolStripMenuItem2 are shown only when
        ' OptionsMenuVisible is set.
        ComoCalcularATemperaturaCríticaToolStripMenuItem.Visible = OptionsMenuVisible
        ToolStripMenuItem2.Visible = OptionsMenuVisible
    End Sub
End Class
