' Holds the input form for a bending check: it fills the profile and steel lists, checks that
' every text box holds a valid number, and keeps the chosen steel and steel type in step with the
' rest of the program. A steel can be chosen directly in Combo3 or, when SSActive is set, from the
' mnuSteel menu whose items are built from Combo3's own entries. Each steel handler sets Combo3's
' text and profile.ActualTipoAco, then calls refreshC1C2Mcr when EncLat is set. The SilentComboBox
' flag is shared by these handlers so that setting an index from code does not run the selection
' logic. LoadForm must run first, because it builds the lists, menus and text-box handlers.
Partial Public Class RM_Bending
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblK1 As System.Windows.Forms.Label
    Friend WithEvents lblK2 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents SafetyFactorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnl_factorf As System.Windows.Forms.Panel
    Friend WithEvents rbtn_factorfYes As System.Windows.Forms.RadioButton
    Public WithEvents lb_factorf As System.Windows.Forms.Label
    Public WithEvents rbtn_factorfNo As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Returns False when any text box anywhere in the form fails validation; Silent skips the
    ''' message box, and the shared message is cleared again either way.
    ''' </summary>
    Private Function CheckValues(Optional ByVal Silent As Boolean = False) As Boolean
        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Walks the container tree recursively, going into GroupBox and Panel children only. It does
    ''' not stop at the first bad box, so every invalid box is selected in turn and focus ends on
    ''' the last one visited.
    ''' </summary>
    Private Function HasInvalidValue(ByVal All) As Boolean
        Dim Control As Control
        Dim InvalidFound As Boolean = False
        For Each Control In All.controls
            If TypeOf Control Is TextBox Then
                If Not TextValueValid(Control) Then
                    InvalidFound = True
                    Control.Select()
                    Control.Focus()
                End If
            End If

            If TypeOf Control Is GroupBox Or TypeOf Control Is Panel Then
                If HasInvalidValue(Control) Then InvalidFound = True
            End If
        Next

        Return InvalidFound
    End Function

    ''' <summary>
    ''' Attaches TextChangedEvent to every TextBox in the same GroupBox/Panel tree that
    ''' HasInvalidValue scans. Each call adds the handler again, so it should run once per form
    ''' load.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All)
        Dim Control As Control

        For Each Control In All.Controls
            If TypeOf Control Is TextBox Then AddHandler Control.TextChanged, AddressOf TextChangedEvent
            If TypeOf Control Is GroupBox Or TypeOf Control Is Panel Then
                ValidateTextBoxs(Control)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replacing the text raises TextChanged again; that second pass finds no comma and only
    ''' validates. For example, typing "3,5" turns into "3.5" with the caret moved to position 3,
    ''' the end of the text.
    ''' </summary>
    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim message As String = ""
        ' Números decimais com vírgula ficam com ponto
        If sender.text.contains(",") Then
            ' Este texto ira causar um evento de change que é necessário para se
            ' poder manter o cursor no sítio enquanto se escreve os números
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub


    ''' <summary>
    ''' Called from the carbon steel menu. If the clicked text already matches Combo3, selecting it
    ''' again would not raise SelectedIndexChanged, so the "Other..." dialog is opened here instead.
    ''' Otherwise, setting Combo3.Text selects the matching item and leaves the work to
    ''' Combo3_SelectedIndexChanged.
    ''' </summary>
    Private Sub CarbonSteel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SilentComboBox = False

        If (Combo3.Text = sender.text) Then
            If (sender.Text = T.T("Other...")) Then
                If OtherSteel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
                Else
                    Try
                        ' Não pressionou Cancel
                    Catch ex As Exception
                        Combo3.SelectedIndex = 0
                    End Try
                End If
            Else
                ' Keeps the index of the confirmed carbon steel in ComboBox3SelectedIndex.
                ComboBox3SelectedIndex = Combo3.SelectedIndex
                profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
            End If
        Else
            Combo3.Text = sender.text
        End If
        ' The carbon type is set on every path, whatever the dialog returned.
        profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
        If EncLat Then refreshC1C2Mcr()
    End Sub


    ''' <summary>
    ''' This handler and the three after it differ only in the steel type they store. The grade text
    ''' exists as a Combo3 item only when AddSSGrades has added it.
    ''' </summary>
    Private Sub ColdSteel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelCold
        If EncLat Then refreshC1C2Mcr()
    End Sub


    Private Sub Hot1Steel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot1
        If EncLat Then refreshC1C2Mcr()
    End Sub

    Private Sub Hot2Steel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot2
        If EncLat Then refreshC1C2Mcr()
    End Sub

    Private Sub BarsRodsSectionsSteel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Combo3.Text = sender.text
        profile.ActualTipoAco = clsSection.enumTiposAco.BarsRodsSections
        If EncLat Then refreshC1C2Mcr()
    End Sub

    Private Sub Combo3_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.DropDown
        ' Shrinks the native list to one pixel so that, in stainless mode, the mnuSteel menu shown
        ' on MouseDown takes its place.
        If SSActive Then Combo3.DropDownHeight = 1
    End Sub

    ''' <summary>
    ''' Closes the native list and writes back the same index while SilentComboBox is set, so
    ''' Combo3_SelectedIndexChanged exits early. It then opens mnuSteel just below the combo box.
    ''' Any exception is swallowed, and the refresh still runs.
    ''' </summary>
    Private Sub Combo3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Combo3.MouseDown
        Dim lngIndex As Integer
        If SSActive = False Then Exit Sub
        Try
            lngIndex = Combo3.SelectedIndex
            Combo3.DroppedDown = 0
            SilentComboBox = True
            Combo3.SelectedIndex = lngIndex
            SilentComboBox = False
            mnuSteel.Show(Combo3, New Point(0, Combo3.Height))
        Catch ex As Exception

        End Try
        If EncLat Then refreshC1C2Mcr()
    End Sub


    ''' <summary>
    ''' Adds to whatever Combo3 already holds, so the grades come after the carbon steels. AddMenus
    ''' depends on that order.
    ''' </summary>
    Private Sub AddSSGrades()
        If SSActive = False Then Exit Sub
        Combo3.Items.Add("Grade 1.4301")
        Combo3.Items.Add("Grade 1.4401 / 1.4404")
        Combo3.Items.Add("Grade 1.4571")
        Combo3.Items.Add("Grade 1.4003")
        Combo3.Items.Add("Grade 1.4462")
    End Sub

    Private Sub AddMenus()
        REM Usado pelo Menu de Aços
        mnuCarbonSteel.DropDownItems.Clear()
        mnuCold.DropDownItems.Clear()
        mnuHot1.DropDownItems.Clear()
        mnuHot2.DropDownItems.Clear()
        mnuBarsRodsSections.DropDownItems.Clear()
        Dim ToolStripItem As ToolStripItem = Nothing

        Dim Element As String

        ' Lista de todos os aços disponíveis
        For Each Element In Combo3.Items
            ' Carbon entries end at the first item that contains "Grade", so any carbon steel
            ' listed after a grade would be left out of the menu.
            If Element.Contains("Grade") Then Exit For

            ToolStripItem = mnuCarbonSteel.DropDownItems.Add(Element)
            AddHandler ToolStripItem.Click, AddressOf CarbonSteel
        Next

        Dim StainlessSteel As New Collection
        StainlessSteel.Add("Grade 1.4301")
        StainlessSteel.Add("Grade 1.4401 / 1.4404")
        StainlessSteel.Add("Grade 1.4571")
        StainlessSteel.Add("Grade 1.4003")
        StainlessSteel.Add("Grade 1.4462")

        ' Each grade appears under all four stainless submenus. Only the attached handler tells
        ' the steel type apart, because the item text is the same in each.
        For Each Element In StainlessSteel
            ToolStripItem = mnuCold.DropDownItems.Add(Element)
            AddHandler ToolStripItem.Click, AddressOf ColdSteel
            ToolStripItem = mnuHot1.DropDownItems.Add(Element)
            AddHandler ToolStripItem.Click, AddressOf Hot1Steel
            ToolStripItem = mnuHot2.DropDownItems.Add(Element)
            AddHandler ToolStripItem.Click, AddressOf Hot2Steel
            ToolStripItem = mnuBarsRodsSections.DropDownItems.Add(Element)
            AddHandler ToolStripItem.Click, AddressOf BarsRodsSectionsSteel
        Next
    End Sub


    ''' <summary>
    ''' When "Other..." is cancelled, the last confirmed steel name is selected again. If that
    ''' fails, the first item is selected instead.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        If SilentComboBox = True Then Exit Sub

        If sender.Text = T.T("Other...") Then
            If OtherSteel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                selected_steel_name = Combo3.Text
            Else
                Try
                    SelectProfileSerie(Combo3, selected_steel_name)
                    ' Não pressionou Cancel
                Catch ex As Exception
                    Combo3.SelectedIndex = 0
                End Try
            End If
        Else
            selected_steel_name = Combo3.Text
        End If
        If EncLat Then refreshC1C2Mcr()
    End Sub

    ''' <summary>
    ''' The form is shown before its lists are filled. AddSSGrades must come before AddMenus, and
    ''' ValidateTextBoxs should be called only once per load.
    ''' </summary>
    Public Sub LoadForm()
        Me.Height = 461
        CenterToScreen()
        Me.Show()
        AddSSGrades()
        AddMenus()
        ValidateTextBoxs(Me)
        ProfileList(Combo1)

        REM Corrigir situações em que os items seleccionados anteriormente
        REM Não possuem itens, por mudanças de versão da lista de perfis
        REM Ou tipos de aço
        SelectProfileSerie(Combo1, selected_profile_serie)
        SelectProfileSerie(Combo2, selected_section_name)
        SelectProfileSerie(Combo3, selected_steel_name)
    End Sub


    ''' <summary>
    ''' Clears the list first, so calling it again does not duplicate entries.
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
    ''' The last entry is built with the same T.T call that Combo3_SelectedIndexChanged and
    ''' CarbonSteel compare against, so choosing it opens the OtherSteel dialog.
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

End Class
