Imports System.IO

''' <summary>
''' Fire load of the compartment route: t_lim and the design fire load density q_f,d, typed
''' (RadioButton3, TextBox13) or calculated to EN 1991-1-2, Annex E (RadioButton4):
''' q_f,d = q_f,k m δq1 δq2 Π δni, with the δni of the fire-fighting measures in TextBox1 to
''' TextBox10. Calculate heats the steel and shows resParametrica.
''' </summary>
Public Class pIncêndio

    ''' <summary>
    ''' Table E.4 (80 % fractile, MJ/m²) and Table E.5 with the t_lim of Annex A (min), in the order
    ''' of ComboBox1.
    ''' </summary>
    Private ReadOnly qfk_Ocupacao() As Double = {948, 280, 377, 1824, 511, 347, 730, 365, 122}
    Private ReadOnly tlim_Ocupacao() As Integer = {20, 20, 20, 15, 20, 20, 15, 15, 25}

    ''' <summary>
    ''' δq2 of Table E.1, in the order of ComboBox3.
    ''' </summary>
    Private ReadOnly dq2_Valores() As Double = {0.78, 1.0, 1.22, 1.44, 1.66}

    ''' <summary>
    ''' δni of Table E.2 when the measure is present (checked) and when it is not.
    ''' </summary>
    Private ReadOnly dn_Com() As Double = {0, 0.61, 0.87, 0.87, 0.73, 0.87, 0.61, 0.78, 1.0, 1.0, 1.0}
    Private ReadOnly dn_Sem() As Double = {0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.0, 1.5, 1.5, 1.5}

    Private m_Caixas(10) As CheckBox
    Private m_Textos(10) As TextBox

    Public Sub New()
        InitializeComponent()
        ' Slot 0 is left empty so that index n lines up with CheckBoxn, TextBoxn and the entries
        ' of dn_Com and dn_Sem. The handler finds its measure from this same array.
        m_Caixas = New CheckBox() {Nothing, CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10}
        m_Textos = New TextBox() {Nothing, TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10}
        ' The ten boxes share one handler, which finds the measure number from the sender rather
        ' than needing one handler per box.
        For n As Integer = 1 To 10
            AddHandler m_Caixas(n).CheckedChanged, AddressOf CheckBox_CheckedChanged
        Next
        ' Index 1 selects the δq2 of 1.0. Calcular_qfd also falls back to 1.0 while nothing is
        ' selected.
        ComboBox3.SelectedIndex = 1
        ' This runs after both arrays are filled, so the per-measure text boxes and the two radio
        ' buttons start enabled or disabled to match their check boxes.
        ActualizarModo()
    End Sub

    ''' <summary>
    ''' δq1 of Table E.1, interpolated in the floor area A_f (m²).
    ''' </summary>
    Public Shared Function DeltaQ1(ByVal Af As Double) As Double
        ' The breakpoints are in ascending order, and each dq1(i) pairs with area(i). The loop
        ' below depends on both.
        Dim area() As Double = {25, 250, 2500, 5000, 10000}
        Dim dq1() As Double = {1.1, 1.5, 1.9, 2.0, 2.13}
        ' Areas at or below the first breakpoint are not interpolated. For example, A_f = 20 gives
        ' 1.1.
        If Af <= area(0) Then Return dq1(0)
        For i As Integer = 1 To area.Length - 1
            ' The first breakpoint that is not below Af closes the bracket. For A_f = 1000, i = 2,
            ' so interpol gets the 250 to 2500 bracket with 1.5 and 1.9. Af = 250 stops at i = 1,
            ' on the bracket's upper end.
            If Af <= area(i) Then Return interpol(area(i - 1), Af, area(i), dq1(i - 1), dq1(i))
        Next
        ' Areas above the last breakpoint are held at its value. For example, A_f = 12000 gives
        ' 2.13.
        Return dq1(area.Length - 1)
    End Function

    ''' <summary>
    ''' q_f,d of Annex E from the form's values and the floor area p_largura × p_comprimento. The
    ''' result, with its unit, also goes to Label77.
    ''' </summary>
    Public Function Calcular_qfd() As Double
        ' The floor area comes from the shared width and length, not from a field on this form.
        Dim dq1 As Double = DeltaQ1(p_largura * p_comprimento)
        Label83.Text = FormatarNum(dq1, 3)
        Dim dq2 As Double = 1.0
        ' A negative index means no selection. The neutral 1.0 is kept instead of indexing the
        ' array with -1.
        If ComboBox3.SelectedIndex >= 0 Then dq2 = dq2_Valores(ComboBox3.SelectedIndex)
        Dim dn As Double = 1.0
        For n As Integer = 1 To 10
            ' All ten factors are multiplied in, checked or not. The unchecked ones hold 1 or 1.5,
            ' so with nothing checked the product is 1^7 × 1.5^3 = 3.375. Val reads only a leading
            ' number with a period, so an empty box makes the whole product 0.
            dn = dn * Val(m_Textos(n).Text)
        Next
        ' For example, q_f,k 511, m 0.8, δq1 1.5, δq2 1.0 and a product of 1 give 511 × 0.8 × 1.5
        ' = 613.2 MJ/m².
        Dim qfd As Double = Val(TextBox11.Text) * Val(TextBox12.Text) * dq1 * dq2 * dn
        Label77.Text = FormatarNum(qfd, 1) & " MJ/m²"
        Return qfd
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' A negative index means the selection was cleared. That case is ignored so the arrays are
        ' never indexed with -1.
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        ' Str always writes a period, and it puts a leading space before positive numbers, which
        ' Trim removes. Val can then read the text back.
        TextBox11.Text = Str(qfk_Ocupacao(ComboBox1.SelectedIndex)).Trim
        ' Setting the text also raises ComboBox_TextChanged. The t_lim typed by the user is
        ' replaced by the occupancy's value.
        ComboBox2.Text = Str(tlim_Ocupacao(ComboBox1.SelectedIndex)).Trim
        p_SaveAsCurva_Changes = True
    End Sub

    Private Sub ComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged, ComboBox3.SelectedIndexChanged
        p_SaveAsCurva_Changes = True
    End Sub

    ''' <summary>
    ''' A checked measure takes its δ of Table E.2, which can then be edited; an unchecked one takes
    ''' 1, or 1.5 for the normal measures of CheckBox8 to CheckBox10.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The position of the sender in m_Caixas is the measure number n, from 1 to 10.
        Dim n As Integer = Array.IndexOf(m_Caixas, sender)
        If m_Caixas(n).Checked Then
            ' The invariant culture gives a period as the decimal separator, which Val in
            ' Calcular_qfd reads correctly.
            m_Textos(n).Text = dn_Com(n).ToString(Globalization.CultureInfo.InvariantCulture)
            ' For measure 2 the table value is replaced when the second radio button is already
            ' on, so checking the box agrees with RadioButton1_CheckedChanged.
            If n = 2 And RadioButton2.Checked Then m_Textos(n).Text = "0.7"
        Else
            m_Textos(n).Text = Str(dn_Sem(n)).Trim
        End If
        ' This makes the measure's text box editable only while it is checked, and enables the
        ' radio buttons for measure 2.
        ActualizarModo()
        p_SaveAsCurva_Changes = True
    End Sub

    ''' <summary>
    ''' One independent water supply gives δn2 = 0.87, two give 0.7.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ' With CheckBox2 unchecked, TextBox2 keeps the 1 that dn_Sem gave it. The radio choice
        ' only matters once the box is checked.
        If CheckBox2.Checked Then
            If RadioButton2.Checked Then TextBox2.Text = "0.7" Else TextBox2.Text = "0.87"
        End If
        p_SaveAsCurva_Changes = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        ActualizarModo()
        p_SaveAsCurva_Changes = True
    End Sub

    ''' <summary>
    ''' Enables the typed q_f,d or the Annex E fields, whichever radio button is checked.
    ''' </summary>
    Private Sub ActualizarModo()
        ' RadioButton4 is Annex E mode. Otherwise the typed TextBox13 value is used, so exactly
        ' one of the two input sets is editable.
        Dim anexoE As Boolean = RadioButton4.Checked
        TextBox13.Enabled = Not anexoE
        TextBox11.Enabled = anexoE
        TextBox12.Enabled = anexoE
        ComboBox3.Enabled = anexoE
        GroupBox1.Enabled = anexoE
        GroupBox2.Enabled = anexoE
        GroupBox3.Enabled = anexoE
        Label77.Enabled = anexoE
        ' If this runs before the constructor has filled m_Textos, for instance from a radio event
        ' raised during InitializeComponent, only the group-level enabling is done.
        If m_Textos(1) Is Nothing Then Exit Sub
        For n As Integer = 1 To 10
            m_Textos(n).Enabled = m_Caixas(n).Checked
        Next
        RadioButton1.Enabled = CheckBox2.Checked
        RadioButton2.Enabled = CheckBox2.Checked
    End Sub

#Region "Validação TextBoxes"
    Private Function CheckValues() As Boolean
        message = ""
        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The search recurses only into GroupBox and Panel containers. It does not stop at the first
    ''' bad box, so every invalid box is selected in turn and focus ends on the last one found.
    ''' </summary>
    Private Function HasInvalidValue(ByVal All As Object) As Boolean
        Dim invalid As Boolean = False
        For Each c As Control In All.controls
            If TypeOf c Is TextBox Then
                If TextValueValid(c) = False Then
                    invalid = True
                    c.Select()
                    c.Focus()
                End If
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                If HasInvalidValue(c) Then invalid = True
            End If
        Next
        Return invalid
    End Function

    ''' <summary>
    ''' This is called once from Load, so each TextBox, including disabled ones, gets the handler a
    ''' single time.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All As Object)
        For Each c As Control In All.Controls
            If TypeOf c Is TextBox Then
                AddHandler c.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                ValidateTextBoxs(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any edit marks the thermal data as unsaved. A comma becomes a period because Val stops at a
    ''' comma, so "0,87" would read as 0.
    ''' </summary>
    Private Sub TextChangedEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        message = ""
        p_SaveAsCurva_Changes = True
        If sender.text.contains(",") Then
            ' Writing Text raises this handler again. The second pass finds no comma, and the
            ' caret is put back at the end because replacing the text moves it.
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub
#End Region

    Private Sub pIncêndio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateTextBoxs(Me)
    End Sub

    Private Sub pIncêndio_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The δq1 label is refreshed on showing because the width and length it is computed from
        ' are set elsewhere. This is skipped while vaiSair is set.
        If Me.Visible And vaiSair = False Then
            Label83.Text = FormatarNum(DeltaQ1(p_largura * p_comprimento), 3)
        End If
    End Sub

    ''' <summary>
    ''' Returns the message for the first empty field, or "".
    ''' </summary>
    Private Function CampoVazio() As String
        ' Val gives 0 for empty or non-numeric text, so this catches a blank, zero or negative
        ' t_lim as well as one that is not a number.
        If Val(ComboBox2.Text) <= 0 Then
            ComboBox2.Focus()
            Return T.T("Please enter the time of the fire growth rate (tlim)!")
        End If
        ' Only the fields of the active mode are required. In typed mode any non-empty TextBox13
        ' passes here, since its numeric validity was checked by CheckValues.
        If RadioButton3.Checked Then
            If TextBox13.Text = "" Then
                TextBox13.Focus()
                Return T.T("Please enter the design fire load density!")
            End If
        Else
            If TextBox11.Text = "" Then
                TextBox11.Focus()
                Return T.T("Please enter the characteristic fire load density!")
            End If
            If TextBox12.Text = "" Then
                TextBox12.Focus()
                Return T.T("Please enter the combustion factor!")
            End If
            ' All ten factor boxes are required, including those of unchecked measures. Those
            ' normally hold 1 or 1.5, so only a box the user has cleared stops the calculation.
            For n As Integer = 1 To 10
                If m_Textos(n).Text = "" Then
                    m_Textos(n).Focus()
                    Return T.T("Please enter the factor of: ") & m_Caixas(n).Text
                End If
            Next
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The result stays False unless the dialog is confirmed and the save call succeeds.
    ''' </summary>
    Public Function SaveAs() As Boolean
        With SaveFileDialog1
            .Filter = T.T("FIDESC4 thermal files (*.thermal)|*.thermal|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Save as")
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' Assigning to the function name sets the value returned, which is p_SaveAsCurva's
                ' result.
                SaveAs = p_SaveAsCurva(.FileName)
            End If
        End With
    End Function

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' The order is: numeric validity, then required fields, then q_f,d and t_lim, then the
        ' limit check, then the optional save, then the calculation. Each step can stop the rest.
        If Not CheckValues() Then Exit Sub
        message = CampoVazio()
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        If RadioButton3.Checked Then
            p_qfd = Val(TextBox13.Text)
        Else
            p_qfd = Calcular_qfd()
        End If
        ' The t_lim is typed in minutes and stored in hours. For example, 20 min gives 0.333 h.
        p_tlim = Val(ComboBox2.Text) / 60
        ' Both p_qfd and p_tlim are set just before this runs. A non-empty message from
        ' p_VerificarLimites stops the run before any save prompt.
        p_CalcCompartimento()
        message = p_VerificarLimites()
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        If p_SaveAsCurva_Changes Then
            message = T.T("Do you wish to save thermal data?")
            Dialog4.Label1.Text = message
            Dialog4.Text = title
            If Dialog4.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                ' If the dialog is cancelled or the save fails, the calculation does not start and
                ' the changes flag stays set.
                If Not SaveAs() Then Exit Sub
            Else
                ' Declining the save clears the flag, so the question is not asked again until the
                ' next edit.
                p_SaveAsCurva_Changes = False
            End If
            message = ""
        End If

        p_Calcular(Me)
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Hide()
        pCamadas.Show()
        pCamadas.BringToFront()
    End Sub

#Region "Menu"
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveAs()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The form is hidden while the modal About dialog is open and restored afterwards.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        relatorio2()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim result As DialogResult = Dialog4.ShowDialog
        If result <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ' This runs only after a Yes. The shared state is reset before the start menu is shown.
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Shutdown, Task Manager, or an exit already under way (GoingExit) lets the form close.
        ' Every other close is cancelled, so the form instance is kept.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        ' A user close is routed through ExitAll instead of closing only this form. Other reasons
        ' just bring the form back.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub
#End Region

End Class
