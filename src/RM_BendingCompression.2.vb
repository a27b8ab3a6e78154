' Runs the steel-grade selector of a Windows form and, after each steel change, decides whether
' Mcr is recomputed or must be typed by hand. Combo3 holds the grades. When SSActive is set, the
' combo's own list is shrunk and mnuSteel is shown instead; AddMenus fills its mnuCarbonSteel
' submenu and four grade submenus, and each item's handler writes the clicked text into Combo3 and
' sets profile.ActualTipoAco. Every steel handler then runs the same check on txtBuckZ,
' RadioButton1, TextBox4/TextBox5 and BendingDiagrams_y, which either calls refreshC1C2Mcr or
' locks the Mcr panel into manual entry. LoadForm must call AddSSGrades before AddMenus, and
' SilentComboBox lets code reset Combo3 without running its change handler.
Partial Public Class RM_BendingCompression
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True whenever the txtBuckZ check forces Mcr to be typed by hand; none of the handlers
    ''' here sets it back to False.
    ''' </summary>
    Dim UserMustDefineMcr As Boolean

    ''' <summary>
    ''' While True, Combo3_SelectedIndexChanged returns at once; Combo3_MouseDown raises it only
    ''' around its own reset of SelectedIndex.
    ''' </summary>
    Dim SilentComboBox As Boolean

    ''' <summary>
    ''' TextBox4 and TextBox5 are compared as raw text in the Mcr check, so "2" and "2.0" count as
    ''' different even though they hold the same number.
    ''' </summary>
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtMcr As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblChange As System.Windows.Forms.Label
    Friend WithEvents radioChangeNo As System.Windows.Forms.RadioButton
    Friend WithEvents butDefine As System.Windows.Forms.Button
    Friend WithEvents radioChangeYes As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Read with Val, which takes the leading number of the text and gives 0 for empty or
    ''' non-numeric text, so a blank box always falls to the refreshC1C2Mcr branch.
    ''' </summary>
    Friend WithEvents txtBuckZ As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Click handler for every item in mnuCarbonSteel. If Combo3 already shows the clicked text,
    ''' setting it again would not change the selection, so the work happens here: "Other..." opens
    ''' OtherSteel, and any other grade records the current index in ComboBox3SelectedIndex.
    ''' Otherwise the text is written into Combo3 and its change handler takes over. In both cases
    ''' the steel type becomes Carbono before the Mcr check.
    ''' </summary>
    Private Sub CarbonSteel(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Cleared first so that the Combo3.Text assignment below is not swallowed by
        ' Combo3_SelectedIndexChanged's early exit.
        SilentComboBox = False
        If Combo3.Text = sender.text Then
            If sender.Text = T.T("Other...") Then

                If OtherSteel.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Try
                    Catch ex As Exception
                        Combo3.SelectedIndex = 0
                    End Try
                Else    'OK
                    profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
                End If
            Else
                ComboBox3SelectedIndex = Combo3.SelectedIndex
                profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
            End If
        Else

            ' Selecting a different item through its text changes Combo3's selection, which can
            ' run Combo3_SelectedIndexChanged and its own Mcr check before the one at the end of
            ' this method.
            Combo3.Text = sender.text
        End If
        profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
        ' Mcr check, repeated in each steel handler. With RadioButton1 checked, a txtBuckZ value
        ' above 1 forces manual Mcr only when TextBox4 and TextBox5 hold the same text. A value
        ' from 0.5 up to but not including 1 forces it unless BendingDiagrams_y lies in
        ' Lin1..Lin3. Every other case recomputes through refreshC1C2Mcr. Example: 1.5 with equal
        ' texts forces manual entry, 0.7 with a diagram outside Lin1..Lin3 forces it, and exactly
        ' 1 or 0.3 recomputes. With EncLat False nothing happens.
        If EncLat Then
            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then
                If TextBox4.Text = TextBox5.Text Then

                    EncLat = True

                    ' Manual-entry path: the flag is raised before ShowLTB runs, so ShowLTB
                    ' already sees it set.
                    Me.UserMustDefineMcr = True

                    ShowLTB()

                    ' Checks Yes and disables the radio buttons, their label and butDefine, so the
                    ' choice cannot be altered while Mcr must be typed.
                    lblChange.Enabled = False
                    radioChangeYes.Checked = True
                    radioChangeNo.Enabled = False
                    radioChangeYes.Enabled = False
                    butDefine.Enabled = False

                    ' Cleared so that a value entered for the previous steel is not kept.
                    txtMcr.Text = ""

                    ' Panel2 replaces Panel1 and is pinned 15 pixels from the top of its
                    ' container, whatever its designed position.
                    Panel1.Visible = False
                    Panel2.Visible = True

                    Panel2.Top = 15
                    txtMcr.Enabled = True
                    txtMcr.Focus()

                    ' Runs after every visibility and position change, so the size is worked out
                    ' from the final layout.
                    RefreshSize()


                Else
                    ' txtBuckZ is above 1 but the two texts differ, so the values are recomputed
                    ' instead of being typed.
                    refreshC1C2Mcr()
                End If

            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then

                ' BendingDiagrams_y is cast to the enum so the Lin1 To Lin3 range is matched by
                ' value; any value outside that range, including one with no enum name, takes Case
                ' Else.
                Select Case CType(BendingDiagrams_y, mdlGlobal.BendingDiagramsEnum)

                    Case mdlGlobal.BendingDiagramsEnum.Lin1 To mdlGlobal.BendingDiagramsEnum.Lin3

                        refreshC1C2Mcr()

                    Case Else

                        ' Same manual-entry sequence as for values above 1.
                        EncLat = True

                        Me.UserMustDefineMcr = True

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
                ' Reached when RadioButton1 is unchecked, when txtBuckZ is exactly 1, or when it
                ' is below 0.5, blank text included.
                refreshC1C2Mcr()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Click handler shared by every item in mnuCold. It writes the grade text into Combo3, where
    ''' AddSSGrades has put the same five texts, then sets InoxidavelCold and runs the same Mcr
    ''' check as CarbonSteel.
    ''' </summary>
    Private Sub ColdSteel(ByVal sender As Object, ByVal e As System.EventArgs)
        Combo3.Text = sender.text
        ' The steel type comes from which submenu was clicked, not from the text, because all four
        ' grade submenus carry identical names.
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelCold
        If EncLat Then
            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then
                If TextBox4.Text = TextBox5.Text Then

                    EncLat = True

                    Me.UserMustDefineMcr = True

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


                Else
                    refreshC1C2Mcr()
                End If

            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then

                Select Case CType(BendingDiagrams_y, mdlGlobal.BendingDiagramsEnum)

                    Case mdlGlobal.BendingDiagramsEnum.Lin1 To mdlGlobal.BendingDiagramsEnum.Lin3

                        refreshC1C2Mcr()

                    Case Else

                        EncLat = True

                        Me.UserMustDefineMcr = True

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
    ''' Handler for mnuHot1 items; it differs from ColdSteel only in setting InoxidavelHot1.
    ''' </summary>
    Private Sub Hot1Steel(ByVal sender As Object, ByVal e As System.EventArgs)

        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot1
        ' This check is copied verbatim in every steel handler, in Combo3_MouseDown and in
        ' Combo3_SelectedIndexChanged, so a change to it must be made in all of them.
        If EncLat Then
            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then
                If TextBox4.Text = TextBox5.Text Then

                    EncLat = True

                    Me.UserMustDefineMcr = True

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


                Else
                    refreshC1C2Mcr()
                End If

            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then
                Select Case CType(BendingDiagrams_y, mdlGlobal.BendingDiagramsEnum)

                    Case mdlGlobal.BendingDiagramsEnum.Lin1 To mdlGlobal.BendingDiagramsEnum.Lin3

                        refreshC1C2Mcr()

                    Case Else

                        EncLat = True

                        Me.UserMustDefineMcr = True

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
    ''' Handler for mnuHot2 items; it differs from Hot1Steel only in setting InoxidavelHot2.
    ''' </summary>
    Private Sub Hot2Steel(ByVal sender As Object, ByVal e As System.EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot2
        If EncLat Then
            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then
                If TextBox4.Text = TextBox5.Text Then

                    EncLat = True

                    Me.UserMustDefineMcr = True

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


                Else
                    refreshC1C2Mcr()
                End If

            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then

                Select Case CType(BendingDiagrams_y, mdlGlobal.BendingDiagramsEnum)

                    Case mdlGlobal.BendingDiagramsEnum.Lin1 To mdlGlobal.BendingDiagramsEnum.Lin3

                        refreshC1C2Mcr()

                    Case Else

                        EncLat = True

                        Me.UserMustDefineMcr = True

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
    ''' Handler for mnuBarsRodsSections items: sets BarsRodsSections as the steel type, then applies
    ''' the shared Mcr check.
    ''' </summary>
    Private Sub BarsRodsSectionsSteel(ByVal sender As Object, ByVal e As System.EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.BarsRodsSections
        If EncLat Then
            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then

                If TextBox4.Text = TextBox5.Text Then

                    EncLat = True

                    Me.UserMustDefineMcr = True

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


                Else
                    refreshC1C2Mcr()
                End If

            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then

                Select Case CType(BendingDiagrams_y, mdlGlobal.BendingDiagramsEnum)

                    Case mdlGlobal.BendingDiagramsEnum.Lin1 To mdlGlobal.BendingDiagramsEnum.Lin3

                        refreshC1C2Mcr()

                    Case Else

                        EncLat = True

                        Me.UserMustDefineMcr = True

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
    ''' When SSActive is set, the native list is only 1 pixel high, so the mnuSteel menu opened in
    ''' Combo3_MouseDown takes its place.
    ''' </summary>
    Private Sub Combo3_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.DropDown
        If SSActive Then Combo3.DropDownHeight = 1
    End Sub


    ''' <summary>
    ''' Swaps the combo's list for mnuSteel when SSActive is set: it closes the list, reapplies the
    ''' current index under SilentComboBox and opens the menu. The Mcr check then runs on the
    ''' mouse-down itself, before any menu item is picked.
    ''' </summary>
    Private Sub Combo3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Combo3.MouseDown
        Dim OldIndex As Integer
        ' Without SSActive the combo behaves normally and the Mcr check below is skipped too.
        If Not SSActive Then Exit Sub
        ' Any exception while swapping the list for the menu is ignored, and the Mcr check still
        ' runs.
        Try
            OldIndex = Combo3.SelectedIndex
            Combo3.DroppedDown = False
            SilentComboBox = True
            ' Reapplying OldIndex under SilentComboBox keeps the current grade without
            ' Combo3_SelectedIndexChanged storing it again or rerunning the check.
            Combo3.SelectedIndex = OldIndex
            SilentComboBox = False

            ' The point is relative to Combo3, so the menu opens flush under its bottom-left
            ' corner.
            mnuSteel.Show(Combo3, New Point(0, Combo3.Height))
        Catch ex As Exception

        End Try
        If EncLat Then

            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then

                If TextBox4.Text = TextBox5.Text Then

                    EncLat = True

                    Me.UserMustDefineMcr = True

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


                Else
                    refreshC1C2Mcr()
                End If

            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then

                Select Case CType(BendingDiagrams_y, mdlGlobal.BendingDiagramsEnum)

                    Case mdlGlobal.BendingDiagramsEnum.Lin1 To mdlGlobal.BendingDiagramsEnum.Lin3

                        refreshC1C2Mcr()

                    Case Else

                        EncLat = True

                        Me.UserMustDefineMcr = True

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
    ''' Does nothing unless SSActive is set; in that case Combo3 has no "Grade" entries and AddMenus
    ''' puts every Combo3 item into mnuCarbonSteel.
    ''' </summary>
    Private Sub AddSSGrades()
        If Not SSActive Then Exit Sub

        ' AddMenus stops filling the carbon menu at the first item containing "Grade". These
        ' entries must contain that text and come after every carbon entry, or they end up in the
        ' carbon menu.
        Me.Combo3.Items.Add("Grade 1.4301")
        Me.Combo3.Items.Add("Grade 1.4401 / 1.4404")
        Me.Combo3.Items.Add("Grade 1.4571")
        Me.Combo3.Items.Add("Grade 1.4003")
        Me.Combo3.Items.Add("Grade 1.4462")
    End Sub

    ''' <summary>
    ''' Builds the five steel submenus from scratch. Carbon entries are copied from Combo3 in order.
    ''' The grade names come from a fixed list that is added to each of the other four submenus, and
    ''' each copy is wired to the handler that sets its steel type.
    ''' </summary>
    Private Sub AddMenus()

        ' Clearing first lets the method run again without duplicating entries or leaving extra
        ' Click handlers on live items.
        Me.mnuCarbonSteel.DropDownItems.Clear()
        Me.mnuCold.DropDownItems.Clear()
        Me.mnuHot1.DropDownItems.Clear()
        Me.mnuHot2.DropDownItems.Clear()
        Me.mnuBarsRodsSections.DropDownItems.Clear()

        Dim Item0 As ToolStripItem = Nothing

        ' Each Combo3 item is cast to String, and the loop stops at the first one containing
        ' "Grade". Example: for items S235, S275, Grade 1.4301 and Grade 1.4462, mnuCarbonSteel
        ' gets only S235 and S275.
        For Each str As String In Me.Combo3.Items
            If str.Contains("Grade") Then
                Exit For
            End If
            Item0 = Me.mnuCarbonSteel.DropDownItems.Add(str)
            AddHandler Item0.Click, AddressOf CarbonSteel
        Next
        ' These five names must stay identical to the ones AddSSGrades puts in Combo3, because the
        ' grade handlers write the clicked text back into Combo3.
        Dim SteelColl As New Collection
        SteelColl.Add("Grade 1.4301")
        SteelColl.Add("Grade 1.4401 / 1.4404")
        SteelColl.Add("Grade 1.4571")
        SteelColl.Add("Grade 1.4003")
        SteelColl.Add("Grade 1.4462")

        ' Add(str) creates a new item on each call, so every submenu gets its own entry and its
        ' own Click handler for the same name.
        For Each str As String In SteelColl
            Item0 = Me.mnuCold.DropDownItems.Add(str)
            AddHandler Item0.Click, AddressOf ColdSteel
            Item0 = Me.mnuHot1.DropDownItems.Add(str)
            AddHandler Item0.Click, AddressOf Hot1Steel
            Item0 = Me.mnuHot2.DropDownItems.Add(str)
            AddHandler Item0.Click, AddressOf Hot2Steel
            Item0 = Me.mnuBarsRodsSections.DropDownItems.Add(str)
            AddHandler Item0.Click, AddressOf BarsRodsSectionsSteel
        Next
    End Sub


    ''' <summary>
    ''' Stores the chosen grade in mdlGlobal.selected_steel_name and reruns the Mcr check. Choosing
    ''' "Other..." opens OtherSteel. On OK the "Other..." text itself is stored; on any other result
    ''' the previously stored name is selected again, with a fallback to the first item if that
    ''' selection throws.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged

        ' Among these methods, only Combo3_MouseDown sets this flag, while it restores the current
        ' index.
        If SilentComboBox Then Exit Sub

        ' sender is Combo3 here; the comparison uses the same T.T("Other...") text that the steel
        ' lists append as their last item.
        If sender.Text = T.T("Other...") Then
            ' Read custom steel
            If OtherSteel.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Try
                    mdlGlobal.SelectProfileSerie(Combo3, mdlGlobal.selected_steel_name)
                Catch ex As Exception
                    Combo3.SelectedIndex = 0
                End Try
            Else    'OK
                mdlGlobal.selected_steel_name = Combo3.Text
            End If
        Else
            mdlGlobal.selected_steel_name = Combo3.Text
        End If
        ' The check runs whatever the dialog result, so cancelling "Other..." still refreshes or
        ' locks Mcr for the restored grade.
        If EncLat Then
            If Val(txtBuckZ.Text) > 1 And RadioButton1.Checked Then

                If TextBox4.Text = TextBox5.Text Then

                    EncLat = True

                    Me.UserMustDefineMcr = True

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


                Else
                    refreshC1C2Mcr()
                End If

            ElseIf Val(txtBuckZ.Text) >= 0.5 And Val(txtBuckZ.Text) < 1 And RadioButton1.Checked Then

                Select Case CType(BendingDiagrams_y, mdlGlobal.BendingDiagramsEnum)

                    Case mdlGlobal.BendingDiagramsEnum.Lin1 To mdlGlobal.BendingDiagramsEnum.Lin3

                        refreshC1C2Mcr()

                    Case Else

                        EncLat = True

                        Me.UserMustDefineMcr = True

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
    ''' Shows the form, then builds the grade list and menus and restores the saved profile series,
    ''' section and steel from mdlGlobal.
    ''' </summary>
    Public Sub LoadForm()
        Me.Show()
        ' AddSSGrades must come before AddMenus, because AddMenus reads Combo3 and relies on the
        ' "Grade" entries to know where the carbon items end.
        AddSSGrades()
        AddMenus()

        ValidateTextBoxs(Me)

        ' Combo1 is refilled before SelectProfileSerie, so the saved series can be matched against
        ' its items.
        ProfileList(Combo1)
        mdlGlobal.SelectProfileSerie(Combo1, mdlGlobal.selected_profile_serie)
        mdlGlobal.SelectProfileSerie(Combo2, mdlGlobal.selected_section_name)
        ' Combo3 is restored last, once its grade items and the menus exist; if this changes the
        ' selection, Combo3_SelectedIndexChanged runs with SilentComboBox False.
        mdlGlobal.SelectProfileSerie(Combo3, mdlGlobal.selected_steel_name)
    End Sub
    ''' <summary>
    ''' Replaces the items with twelve fixed section series followed by the T.T text for "Other", so
    ''' that entry is always last.
    ''' </summary>
    Private Sub ProfileList(ByVal ComboBox As System.Windows.Forms.ComboBox)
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
    ''' Fills a combo with fifteen grade names and the T.T text for "Other...", the text that
    ''' CarbonSteel and Combo3_SelectedIndexChanged test for. None of the fifteen names contains
    ''' "Grade", so AddMenus treats them all as carbon items.
    ''' </summary>
    Private Sub SteelList(ByVal ComboBox As System.Windows.Forms.ComboBox)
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
    ''' Union of the two lists below: seven EN 10210-1 names, then ten EN 10219-1 names, then
    ''' "Other..." through T.T, eighteen items in all.
    ''' </summary>
    Private Sub SteelList_Hollow(ByVal ComboBox As System.Windows.Forms.ComboBox)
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
    ''' Only the ten EN 10219-1 names plus "Other...", in the same order as the second block of
    ''' SteelList_Hollow.
    ''' </summary>
    Private Sub SteelList_Hollow_Cold(ByVal ComboBox As System.Windows.Forms.ComboBox)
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
    ''' Only the seven EN 10210-1 names plus "Other...", in the same order as the first block of
    ''' SteelList_Hollow.
    ''' </summary>
    Private Sub SteelList_Hollow_Hot(ByVal ComboBox As System.Windows.Forms.ComboBox)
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

End Class
