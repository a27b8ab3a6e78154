' Runs the compression check. The user picks a profile series in Combo1, a section in Combo2 and a
' steel grade in Combo3, then chooses between a given axial load and a given temperature, and
' Command3_Click calculates and fills the Results form. Choosing a series loads section names from
' a data file and refills Combo3 to suit the profile family. Choosing a section loads its
' properties into the shared profile object, either from a data file or from UserProfiles. When
' SSActive is set, stainless grades are appended to Combo3 and mnuSteel replaces the native
' dropdown; its item handlers set both Combo3.Text and profile.ActualTipoAco. The handlers share
' module-level state such as profile, message and the selected_* names, and LoadForm performs the
' setup in the order they rely on.
Option Explicit On

Public Class CS_Compression
    ''' <summary>
    ''' Supplies the user-defined profiles listed under the "Other" series and their properties to
    ''' the Combo1, Combo2 and Command3 handlers.
    ''' </summary>
    Dim UserProfiles As New clsUserProfiles()
    ''' <summary>
    ''' While True, Combo3_SelectedIndexChanged returns at once, so Combo3's selection can be set
    ''' from code without opening OtherSteel or changing selected_steel_name.
    ''' </summary>
    Private SilentComboBox As Boolean

    ''' <summary>
    ''' Shows one warning and returns False when any TextBox fails HasInvalidValue. message is
    ''' emptied afterwards because Command3_Click treats a non-empty message as a pending error.
    ''' </summary>
    Private Function CheckValues() As Boolean
        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Walks the control tree depth-first and descends only into GroupBox and Panel, so TextBoxes
    ''' inside other container types are not checked. It does not stop at the first bad box: every
    ''' TextBox is tested, and focus ends on the last invalid one visited.
    ''' </summary>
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

    ''' <summary>
    ''' Uses the same GroupBox/Panel traversal as HasInvalidValue, so both see the same TextBoxes.
    ''' Every call adds another TextChanged subscription per box, so each extra call makes every
    ''' edit handled once more.
    ''' </summary>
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
        Dim text As String = ""

        ' Assigning Text raises TextChanged again. The nested call finds no comma and only runs
        ' the check, so the replacement does not loop. For example, typing "12,5" becomes "12.5".
        If sender.text.contains(",") Then 'replace "," to "."
            sender.text = sender.text.replace(",", ".")
            ' Replacing Text resets the caret, so it is moved back to the end (position 4 for
            ' "12.5") and typing can continue.
            sender.selectionstart = Len(sender.text)
        End If

        text = T.T("Please enter a valid number!")

        TextValueOk(sender, text)
    End Sub

    ''' <summary>
    ''' Click handler for each item in mnuCarbonSteel. A new Combo3.Text lets
    ''' Combo3_SelectedIndexChanged handle the choice. When Combo3 already shows the clicked text,
    ''' no index change occurs, so this method repeats that handler's "Other..." dialog logic
    ''' itself.
    ''' </summary>
    Private Sub CarbonSteel(ByVal sender As Object, ByVal e As EventArgs)
        Dim ex As Exception

        ' Clears the flag Combo3_MouseDown may have set, so the following Combo3 assignment is
        ' handled normally.
        SilentComboBox = False

        If Combo3.Text = sender.text Then
            If sender.Text = T.T("Other...") Then
                If OtherSteel.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Try

                    Catch ex
                        Combo3.SelectedIndex = 0
                    End Try
                Else
                    profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
                End If
            Else
                ' Re-clicking a regular grade stores its position in the shared
                ' ComboBox3SelectedIndex.
                ComboBox3SelectedIndex = Combo3.SelectedIndex
                profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
            End If
        Else
            Combo3.Text = sender.text
        End If


        ' Whichever branch ran, the steel type ends as carbon steel.
        profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
    End Sub

    ''' <summary>
    ''' The same grade names appear under four submenus. The submenu that was clicked, not the text,
    ''' decides which stainless type is stored in profile.ActualTipoAco.
    ''' </summary>
    Private Sub ColdSteel(ByVal sender As Object, ByVal e As EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelCold
    End Sub

    ''' <summary>
    ''' Hot1Steel, Hot2Steel and BarsRodsSectionsSteel follow ColdSteel exactly and differ only in
    ''' the enum value stored.
    ''' </summary>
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

    ''' <summary>
    ''' With stainless grades active, the native list is shrunk to one pixel high. mnuSteel, opened
    ''' from Combo3_MouseDown, is then used for choosing instead.
    ''' </summary>
    Private Sub Combo3_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Combo3.DropDown
        If SSActive = True Then Combo3.DropDownHeight = 1
    End Sub

    Private Sub Combo3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Combo3.MouseDown
        Dim index As Integer
        Dim ex As Exception

        ' Without stainless grades, the ordinary dropdown list is used.
        If SSActive = False Then
            Exit Sub
        End If

        Try
            ' The current index is reassigned with SilentComboBox set, so any SelectedIndexChanged
            ' raised here is ignored before the menu opens.
            index = Combo3.SelectedIndex
            Combo3.DroppedDown = False
            SilentComboBox = True
            Combo3.SelectedIndex = index
            SilentComboBox = False
            ' Opens the steel menu directly under the combo box, at x = 0 and y = Combo3.Height in
            ' Combo3's coordinates.
            mnuSteel.Show(Combo3, New Point(0, Combo3.Height))
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' Appends the five stainless grades after whatever list Combo3 holds and does not check for
    ''' existing entries. Combo2_SelectedIndexChanged guards it with a Contains test, and
    ''' Combo1_SelectedIndexChanged calls it right after a steel-list method has cleared Combo3.
    ''' </summary>
    Private Sub AddSSGrades()
        If SSActive = False Then Exit Sub
        Combo3.Items.Add("Grade 1.4301")
        Combo3.Items.Add("Grade 1.4401 / 1.4404")
        Combo3.Items.Add("Grade 1.4571")
        Combo3.Items.Add("Grade 1.4003")
        Combo3.Items.Add("Grade 1.4462")
    End Sub
    ''' <summary>
    ''' Rebuilds the five steel submenus from scratch; clearing first stops repeated calls from
    ''' duplicating items. It must run after Combo3 holds its final list, because the carbon submenu
    ''' is copied from it.
    ''' </summary>
    Private Sub AddMenus()
        Dim item As ToolStripItem = Nothing
        Dim grade As String
        Dim items As Microsoft.VisualBasic.Collection
        Dim itemName As String

        mnuCarbonSteel.DropDownItems.Clear()
        mnuCold.DropDownItems.Clear()
        mnuHot1.DropDownItems.Clear()
        mnuHot2.DropDownItems.Clear()
        mnuBarsRodsSections.DropDownItems.Clear()

        'Add carbon steel menu items
        For Each grade In Combo3.Items
            ' Combo3 holds the carbon list first and the stainless grades after it, so copying
            ' stops at the first entry containing the T.T("Grade") text. The carbon list's closing
            ' "Other..." entry is copied too, and CarbonSteel handles it.
            If grade.Contains(T.T("Grade")) Then Exit For
            item = mnuCarbonSteel.DropDownItems.Add(grade)
            AddHandler item.Click, AddressOf CarbonSteel
        Next

        'Add stainless steel sub-menu items
        items = New Collection()
        items.Add(T.T("Grade 1.4301"))
        items.Add(T.T("Grade 1.4401 / 1.4404"))
        items.Add(T.T("Grade 1.4571"))
        items.Add(T.T("Grade 1.4003"))
        items.Add(T.T("Grade 1.4462"))

        ' Each stainless name goes into all four submenus, each with its own handler.
        For Each itemName In items
            'Cold
            item = mnuCold.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf ColdSteel
            'Hot 1
            item = mnuHot1.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf Hot1Steel
            'Hot 2
            item = mnuHot2.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf Hot2Steel
            'Bars, Rods, Sections
            item = mnuBarsRodsSections.DropDownItems.Add(itemName)
            AddHandler item.Click, AddressOf BarsRodsSectionsSteel

        Next
    End Sub

    ''' <summary>
    ''' Records the chosen steel in selected_steel_name. On OK, "Other..." opens OtherSteel and its
    ''' own text is stored. On any other result, the previous steel is reselected, falling back to
    ''' the first item if that throws.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Dim ex As Exception

        If SilentComboBox = True Then
            Exit Sub
        End If

        If sender.Text = T.T("Other...") Then
            If OtherSteel.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Try
                    SelectProfileSerie(Combo3, selected_steel_name)
                Catch ex
                    Combo3.SelectedIndex = 0
                End Try
            Else
                selected_steel_name = Combo3.Text
            End If
        Else
            selected_steel_name = Combo3.Text
        End If
    End Sub

    ''' <summary>
    ''' Stainless grades are added before AddMenus copies Combo3, and TextBoxes are hooked here.
    ''' Combo1 is filled and selected before Combo2 and Combo3 because Combo1_SelectedIndexChanged
    ''' is what loads the section and steel lists used by the later selections.
    ''' </summary>
    Public Sub LoadForm()
        Me.Show()
        AddSSGrades()
        AddMenus()
        ValidateTextBoxs(Me)
        ProfileList(Combo1)
        SelectProfileSerie(Combo1, selected_profile_serie)
        SelectProfileSerie(Combo2, selected_section_name)
        SelectProfileSerie(Combo3, selected_steel_name)
    End Sub

    ''' <summary>
    ''' Positions are relied on elsewhere: 0 to 8 are I-type series, 9 is CHS, 10 and 11 are SHS and
    ''' RHS, and 12 is "Other". Combo1_SelectedIndexChanged and Command3_Click map these indexes to
    ''' steel lists and profile types, so inserting or reordering entries shifts those mappings.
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
    ''' Grades for I-type series and for I, Iass or welded user profiles. The final "Other..." entry
    ''' is what the Combo3 and CarbonSteel handlers treat as a request for the OtherSteel dialog.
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
    ''' Grades from both hollow-section standards, used for the CHS, SHS and RHS series and for user
    ''' profiles whose type is not I, Iass or RHS_or_SHS.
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
    ''' Only the EN 10219-1 grades, used for cold-formed hollow profiles.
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
    ''' Only the EN 10210-1 grades, used for hot-finished hollow profiles.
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
    ''' Standard series load their section names from a data file, refill Combo3 for the profile
    ''' family and rebuild the steel menus. "Other" instead lists the user profiles in Combo2.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        'add here the IS for other profile dimension
        Dim Letter As String
        Dim i As Integer

        selected_profile_serie = Combo1.Text

        ' Combo2 is cleared before either branch refills it, so no section from the previous
        ' series stays listed.
        Combo2.Items.Clear()
        Label2.Visible = True
        Combo2.Visible = True

        If Combo1.Text <> T.T("Other") Then

            Letter = Combo1.Text

            Select Case Letter
                Case "HD"
                    ' Every series file uses file number 1, so only one is open at a time, and it
                    ' is closed after reading.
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

            ' The first three records of each data file are skipped; section names start at the
            ' fourth.
            For i = 1 To 3 Step 1
                Input(1, section)
            Next i
            Combo2.Visible = True
            Label2.Visible = True
            Label1.Text = T.T("Cross-section:")
            While Not EOF(1)
                Input(1, section)
                ' A record's name is its text up to the first double space; for example, "IPE 200
                ' ..." gives "IPE 200". A record without two adjacent spaces makes IndexOf return
                ' -1, and Substring then throws.
                section = section.Substring(0, section.IndexOf("  "))
                Combo2.Items.Add(section)
            End While
            FileClose(1)

            SelectProfileSerie(Combo2, selected_section_name)

            ' Indexes 0 to 8 (HD to W) take the general steel list and 9 to 11 (CHS, SHS, RHS) the
            ' hollow list. Index 12, "Other", never reaches here.
            Select Case Combo1.SelectedIndex
                Case 0 To 8
                    SteelList(Combo3)
                Case Else
                    SteelList_Hollow(Combo3)
            End Select

            ' The steel-list methods clear Combo3, so the stainless grades are appended again
            ' before the saved steel is restored.
            AddSSGrades()
            SelectProfileSerie(Combo3, selected_steel_name)
        Else
            ' other_profile is set to 14 here and back to 0 when creating a profile is cancelled
            ' in Combo2_SelectedIndexChanged.
            other_profile = 14
            Combo2.Visible = True
            Label1.Visible = True
            Label1.Text = T.T("Profile Name:")
            Combo2.Items.Clear()
            ' Index 0 is the create action and index 1 a separator, so user profiles start at
            ' index 2. Combo2_SelectedIndexChanged relies on this layout.
            Combo2.Items.Add(T.T("Create new..."))
            Combo2.Items.Add("=============================")
            UserProfiles.PopulateComboBox(Combo2)
            SelectProfileSerie(Combo2, selected_section_name)
            ' Leaves before the menu rebuild at the end, which only standard series need.
            Exit Sub
        End If

        ' Rebuilt last so the carbon submenu matches the new Combo3 list.
        AddMenus()
    End Sub

    ''' <summary>
    ''' Loads the chosen section into profile, picks the steel list that suits it, records the
    ''' section and rebuilds the menus. For a standard series, profile.Open reads the section by
    ''' name. For "Other", the entry is a user profile, the separator or the create action.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        Dim result As DialogResult

        clsSection.perfil_invertido = False

        'dimension menu
        'add here the IS for other profile dimension
        If Combo1.Text <> T.T("Other") Then
            profile.Open(Combo2.Text, dataFolder)
        Else
            If Combo2.Text <> T.T("Create new...") Then
                ' The separator row cannot stay selected. Selection moves to "Create new..." when
                ' no user profiles exist (2 items) and to the first user profile (index 2)
                ' otherwise. Setting SelectedIndex raises this handler again for the new row,
                ' which does the real work, so this call stops.
                If Combo2.SelectedIndex = 1 Then
                    If Combo2.Items.Count = 2 Then
                        Combo2.SelectedIndex = 0
                    Else
                        Combo2.SelectedIndex = 2
                    End If
                    Exit Sub
                End If

                ' profile is replaced by the object from UserProfiles rather than reopened from a
                ' data file.
                profile = UserProfiles.GetProfileProps(Combo2.Text)

                If profile.Type = clsSection.ProfileType.I Then
                    SteelList(Combo3)
                ElseIf profile.Type = clsSection.ProfileType.Iass Then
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
            Else 'Create new...

                result = OtherProfile.ShowDialog()

                If result = Windows.Forms.DialogResult.OK Then
                    ' With choice fixed at True, the first Case whose radio button is checked
                    ' runs, in the order written. If none of RadioButton1, RadioButton6 or
                    ' RadioButton2 is checked, the full hollow list is used.
                    Dim choice As Boolean = True
                    Select Case choice
                        Case OtherProfile.RadioButton1.Checked
                            SteelList(Combo3)
                        Case OtherProfile.RadioButton6.Checked
                            SteelList(Combo3)
                        Case OtherProfile.RadioButton2.Checked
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

                    ' The list is rebuilt so the newly created profile appears. The create and
                    ' separator rows go back first so user profiles still start at index 2.
                    Combo2.Items.Clear()
                    Combo2.Items.Add(T.T("Create new..."))
                    Combo2.Items.Add("=============================")
                    UserProfiles.PopulateComboBox(Combo2)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Label1.Text = T.T("Profile Name:")
                Else
                    ' On cancel the form returns to the HD series. Setting Combo1.Text raises
                    ' Combo1_SelectedIndexChanged, which reloads the standard lists.
                    other_profile = 0
                    Combo1.Text = "HD"

                    SelectProfileSerie(Combo1, selected_profile_serie)
                    SelectProfileSerie(Combo2, selected_section_name)
                    Combo2.Visible = True
                    Label1.Visible = True
                End If
            End If
        End If

        ' Reached on every path that did not exit early, so the section shown after any list
        ' rebuild is the one stored.
        selected_section_name = Combo2.Text

        SelectProfileSerie(Combo2, selected_section_name)
        ' The steel-list methods above clear Combo3, so stainless grades are re-added only when
        ' missing, and the menus are rebuilt from the result.
        If Not Combo3.Items.Contains("Grade 1.4301") Then AddSSGrades()
        AddMenus()
    End Sub

    Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub

    ''' <summary>
    ''' Shared by both option buttons. The checked one turns bold and shows its input row. The
    ''' unchecked one returns to regular weight, hides its row and empties its box so Command3_Click
    ''' cannot use an old value.
    ''' </summary>
    Private Sub Option123_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        If sender.Checked Then


            sender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            Select Case True
                Case sender.Equals(Option1)  'axial load
                    CcLabel4.Visible = True
                    Text1.Visible = True
                    Label15.Visible = True

                Case sender.Equals(Option2) 'temp.
                    CcLabel2.Visible = True
                    Text2.Visible = True
                    Label16.Visible = True
            End Select
        Else
            sender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            Select Case True
                Case sender.Equals(Option1)
                    CcLabel4.Visible = False
                    Text1.Visible = False
                    Label15.Visible = False
                    Text1.Text = ""

                Case sender.Equals(Option2)
                    CcLabel2.Visible = False
                    Text2.Visible = False
                    Label16.Visible = False
                    Text2.Text = ""

            End Select

        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutElefirENToolStripMenuItem.Click
        ' The form stays hidden while the modal About dialog is open and is shown again
        ' afterwards.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ExitAll()
    End Sub

    ''' <summary>
    ''' Closing is cancelled except on shutdown, a task-manager close or application exit; a user
    ''' close goes through ExitAll and, if control returns, the form stays shown.
    ''' </summary>
    Private Sub Compression_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        ' Cancelling keeps this form instance alive, so Show can still be called on it afterwards.
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            ExitAll()
            Me.Show()
            Me.Focus()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub

    Private Sub ComoCalcularATemperaturaCríticaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowToEvaluateTheCriticalTemperatureToolStripMenuItem.Click
        Dim f As optTemperature1
        ' A new dialog instance is created and shown modally on each click.
        f = New optTemperature1
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Wired to both the main-menu item and Command2, and perfil_invertido is reset even if the
    ''' user answers No. After Yes, reiniciarTUDO runs before InitialMenu is shown and this form
    ''' hidden.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenuToolStripMenuItem.Click, Command2.Click
        clsSection.perfil_invertido = False
        message = ""

        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")

        Dim result As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        If result = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            reiniciarTUDO()

            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub

    Private Sub ReductionFactorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReductionFactoresToolStripMenuItem.Click
        Dim f As ReductionFactors
        f = New ReductionFactors
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Validates input, calls calcfy with the governing thickness, sets profile.Type and classifies
    ''' the section. It then finds either the critical temperature for a given load (Option1) or the
    ''' compression resistance at a given temperature (Option2) and fills Results.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click 'calculate button
        Dim isome As Boolean
        Dim result As DialogResult
        Dim abc() As String

        If Not CheckValues() Then
            Exit Sub
        End If

        ' message holds a single input error, and later checks overwrite earlier ones.
        message = "" 'message to user of errors in temperature or loading

        ' Val gives 0 for empty, non-numeric or zero text, so each is blanked here and then
        ' reported as missing below.
        If Val(Text1.Text) = 0 Then Text1.Text = ""  'loading
        If Val(Text2.Text) = 0 Then Text2.Text = ""   'temperature

        If Option1.Checked Then
            If Text1.Text = "" Then message = T.T("Please enter an axial load!")
        ElseIf Option2.Checked Then
            ' The last failing check wins. An empty box first fails the 20 ºC test (Val("") = 0)
            ' and is then reported as missing; 1200 gives the upper-limit message; 20 to just
            ' under 1200 passes.
            If Val(Text2.Text) < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If Val(Text2.Text) >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Text2.Text = "" Then message = T.T("Please enter a temperature!")
        End If

        If message <> "" Then

            MsgBox(message, MsgBoxStyle.Exclamation, title)

        Else
            opção12 = True
            profile.selected_steel = Combo3.Text
            perfil = Combo1.Text
            Dim calculated = True

            ' tf is used when it exceeds tw, and t1 and t2 are then not compared. Otherwise t1 or
            ' t2 is used if it exceeds tw, else tw. For example, tf = 12 and tw = 7 give
            ' calcfy(12); tf = 0, t1 = 8 and tw = 5 give calcfy(8).
            If profile.tf > profile.tw Then
                calculated = profile.calcfy(profile.tf)
            Else
                If profile.t1 > profile.tw Then
                    calculated = profile.calcfy(profile.t1)
                ElseIf profile.t2 > profile.tw Then
                    calculated = profile.calcfy(profile.t2)
                Else
                    calculated = profile.calcfy(profile.tw)
                End If
            End If
            ' A False result ends the calculation without any further message from this method.
            If calculated = False Then Exit Sub

            ' A non-empty message after the thickness step opens SteelThickness. OK clears the
            ' message and continues; any other result aborts.
            If message <> "" Then
                result = SteelThickness.ShowDialog()

                If result = Windows.Forms.DialogResult.OK Then
                    message = ""
                Else
                    Exit Sub
                End If
            End If

            ' Index 12 is "Other", so the type comes from field 1 of the stored user profile,
            ' coded 0 to 5. Any other code leaves profile.Type unchanged.
            If Combo1.SelectedIndex = 12 Then 'Perfil Outro
                abc = UserProfiles.GetProfile(Combo2.SelectedItem)
                Select Case abc(1) 'ProfileDataType.Type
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
                Select Case Combo1.SelectedIndex
                    Case Is <= 8
                        profile.Type = clsSection.ProfileType.I
                    Case 9
                        profile.Type = clsSection.ProfileType.CHS
                    Case Else
                        profile.Type = clsSection.ProfileType.RHS_or_SHS
                End Select
            End If

            ' Set on every run, so Navigation.isProfileI never keeps the value from an earlier
            ' calculation.
            If profile.Type = clsSection.ProfileType.I Then
                Navigation.isProfileI = True
            Else
                Navigation.isProfileI = False
            End If

            ' Properties are calculated before classification. For class 4, Class4_Properties
            ' receives profile.SectionClass, and isClass4 feeds the kfy calls below.
            profile.Calculate()
            profile.ClasseCompr()
            If profile.ClasseCompr() = 4 Then
                isClass4 = True
                profile.Class4_Properties(profile.SectionClass)
            Else
                isClass4 = False
            End If

            calctempo = True
            calctemp = False
            opção2_1 = False

            res_label9 = True
            res_label5 = False
            Results.lb_kyApoioEsqValidateMsg.Visible = True
            Results.Label5.Visible = False
            Results.Label10.Visible = False
            Results.Label11.Text = ""

            classe = profile.ClasseCompr()
            Results.Label14.Visible = False
            Results.Label1.Visible = False
            Results.Label14.Text = "y,θ"

            Select Case True
                Case Option1.Checked
                    NEd = Val(Text1.Text)
                    opção12 = True
                    opção12_1 = True

                    Dim cs = New clsCrossSection(profile)
                    Dim results2 As clsGeneric.DevolverResultadosCS

                    Try
                        ' The load is entered in kN and passed multiplied by 1000, so 250 kN
                        ' becomes 250000. Any exception aborts with its message shown.
                        results2 = cs.CriticalTemperature(clsCrossSection.AxialForceEnum.Compression, NEd * 1000, 0, 0, 0, 0, True)
                        CTemperature = results2.tc
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                        Exit Sub
                    End Try

                    If message <> "" Then Exit Sub

                    ' For a class 4 CHS, the computed temperature is replaced by 350 if the
                    ' Classe4_CHS dialog is accepted; otherwise nothing is shown.
                    If isClass4 = True And profile.Type = clsSection.ProfileType.CHS Then
                        result = Classe4_CHS.ShowDialog
                        If result = Windows.Forms.DialogResult.OK Then
                            CTemperature = 350
                        Else
                            Exit Sub
                        End If
                    End If

                    With Results
                        Results.lb_GeralCriticalTemperature.Visible = True
                        .lb_GeralCriticalTemperature.Text = "Critical temperature: " & FormatarNum(CTemperature, 1) & " ºC"
                        Results.lb_kyApoioEsqValidateMsg.Visible = False
                        Results.txtkfy.Visible = True
                        ' The k0.2p label is used only when the class is 4 and HowToCalculateCS is
                        ' 0; otherwise the ky label is used. For a class 4 CHS, the factor line is
                        ' then blanked.
                        If classe = 4 And My.Settings.HowToCalculateCS = 0 Then
                            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4), 3) & " )"
                        Else
                            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4), 3) & " )"
                        End If
                        If isClass4 = True And profile.Type = clsSection.ProfileType.CHS Then
                            Results.txtkfy.Text = ""
                        End If
                        Results.lb_kyApoioEsqValor.Visible = False
                        .lb_kyElementoValidateMsg.Visible = False

                        isome = True
                        ResistenciasIsoladas(isome, False, False, False, False)

                    End With

                    res_label5 = True

                    If Option1.Checked = True Then
                        Results.Show()
                        Results.BringToFront()
                    Else

                        Dim BeamAnalysisTypeString As String = T.T("Other")

                        If profile.Type = clsSection.ProfileType.CHS Then
                            cExposiçãoC.Show()
                            cExposiçãoC.BringToFront()
                        ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            cExposiçãoSR.Picture1.Image = My.Resources._4s_SR
                            cExposiçãoSR.Show()
                            cExposiçãoSR.BringToFront()
                        Else
                            cExposiçãoIH.Picture1.Image = My.Resources._4s
                            cExposiçãoIH.Show()
                            cExposiçãoIH.BringToFront()
                        End If
                    End If
                Case Option2.Checked
                    ' A class 4 CHS is stopped with a warning before any temperature calculation.
                    If isClass4 = True And profile.Type = clsSection.ProfileType.CHS Then
                        message = "This is a class 4 profile type CHS! FIDESC4 only calculates the axial load for class 1, 2 or 3 sections for profile type CHS"
                        MsgBox(message, MsgBoxStyle.Exclamation, title)
                        Exit Sub
                    End If

                    'calculates the residual resistance for a axial force N,  depending of temperature
                    Dim nrd As Double
                    ' The temperature was already checked to lie from 20 up to, but not including,
                    ' 1200.
                    CTemperature = Val(Text2.Text)

                    Dim cs = New clsCrossSection(profile)

                    Try
                        nrd = cs.Nrd(CTemperature)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                        Exit Sub
                    End Try

                    Results.lb_GeralCriticalTemperature.Visible = True
                    Results.lb_GeralCriticalTemperature.Text = T.T("Temperature: ") & FormatarNum(CTemperature, 1) & " ºC"
                    Results.txtkfy.Visible = True

                    If classe = 4 And My.Settings.HowToCalculateCS = 0 Then
                        Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4), 3) & " )"
                    Else
                        Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4), 3) & " )"
                    End If

                    ' Nrd is shown multiplied by 0.001, so a result of 1250000 is displayed as
                    ' 1250.0 kN.
                    Results.lb_kyApoioEsqValidateMsg.Text = T.T("Design compression force resistance: ") & FormatarNum(nrd * 0.001, 1) & " kN"

                    isome = True

                    ResistenciasIsoladas(isome, False, False, False, False)

                    Results.Show()
                    Results.BringToFront()

            End Select

            ' Both routes finish by labelling Results with the designation and compression class
            ' and hiding this form. Routes that exit early leave this form shown.
            Results.lblProfileName.Text = profile.Designation & T.T(" (Class ")
            Results.lblProfileName.Text &= profile.ClasseCompr() & ")"
            Me.Hide()
        End If

    End Sub

    Private Sub SafetyFactorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SafetyFactorsToolStripMenuItem.Click
        ' On OK, gamaM0 and gamaMfi are copied from the dialog's carbon-steel boxes; Val turns
        ' non-numeric text into 0.
        If SafetyFactors.ShowDialog = Windows.Forms.DialogResult.OK Then
            gamaM0 = Val(SafetyFactors.txtGamaM0CarbonSteel.Text)
            gamaMfi = Val(SafetyFactors.txtGamaMfiCarbonSteel.Text)
        End If
    End Sub

    Private Sub CS_Compression_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The critical-temperature help item and its separator are shown or hidden together by
        ' OptionsMenuVisible on each load.
        Me.HowToEvaluateTheCriticalTemperatureToolStripMenuItem.Visible = OptionsMenuVisible
        Me.ToolStripSeparator3.Visible = OptionsMenuVisible
    End Sub


End Class
