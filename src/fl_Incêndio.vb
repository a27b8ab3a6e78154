''' <summary>
''' Single localised fire described by its parameters (EN 1991-1-2, Annex E): occupancy, fire
''' growth rate, rate of heat release density, design fire load density with the δ factors, the
''' fire area or diameter, the height of the ceiling and the openings. Continue fills the fl_
''' globals, builds the RHR curve (calc_maxQ, calc_Lf) and goes on by the flame length against H.
''' </summary>
Public Class fl_Incêndio

    ' Table E.4 (80% fractile of the fire load density, MJ/m²) and Table E.5 (fire growth rate and
    ' RHRf, kW/m²) of EN 1991-1-2, in the order of ComboBox1; the last entry is user-defined.
    Private Shared ReadOnly Ocup_qfk() As Double = {948, 280, 377, 1824, 511, 347, 730, 365, 122}
    Private Shared ReadOnly Ocup_RHRf() As Double = {250, 250, 250, 500, 250, 250, 250, 500, 250}
    ' Index in ComboBox2: 0 = slow (600 s), 1 = medium (300 s), 2 = fast (150 s), 3 = ultra-fast (75 s).
    Private Shared ReadOnly Ocup_talfa() As Integer = {1, 1, 1, 2, 1, 1, 2, 2, 0}

    Private m_Loaded As Boolean = False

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

    Private Function HasInvalidValue(ByVal All As Object) As Boolean
        Dim Invalid As Boolean = False
        For Each c As Control In All.controls
            If TypeOf c Is TextBox Then
                If Not TextValueValid(c) Then
                    Invalid = True
                    c.Select()
                    c.Focus()
                End If
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                If HasInvalidValue(c) Then Invalid = True
            End If
        Next
        Return Invalid
    End Function

    ''' <summary>
    ''' Attaches the number check to every TextBox and the change flag to every input.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All As Object)
        For Each c As Control In All.Controls
            If TypeOf c Is TextBox Then
                AddHandler c.TextChanged, AddressOf TextChangedEvent
                AddHandler c.TextChanged, AddressOf InputChanged
            ElseIf TypeOf c Is CheckBox Then
                AddHandler CType(c, CheckBox).CheckedChanged, AddressOf InputChanged
            ElseIf TypeOf c Is RadioButton Then
                AddHandler CType(c, RadioButton).CheckedChanged, AddressOf InputChanged
            ElseIf TypeOf c Is ComboBox Then
                AddHandler c.TextChanged, AddressOf InputChanged
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                ValidateTextBoxs(c)
            End If
        Next
    End Sub

    Private Sub TextChangedEvent(ByVal sender As System.Object, ByVal e As EventArgs)
        message = ""
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub

    Private Sub InputChanged(ByVal sender As System.Object, ByVal e As EventArgs)
        fl_SaveAsUser_Changes = True
    End Sub
#End Region

    ''' <summary>
    ''' Marks the form as prepared, so showing it later does not reset what was set. Defaults =
    ''' True puts the starting values (office, no fire-fighting measure, no ventilation control);
    ''' False, used before fl_OpenFile fills the controls, leaves them as they are.
    ''' </summary>
    Public Sub LoadMe(ByVal Defaults As Boolean)
        m_Loaded = True
        If Defaults Then
            ComboBox1.SelectedIndex = 4
            TextBox12.Text = "0.8"
            TextBox14.Text = "1"
            TextBox15.Text = "1"
            TextBox13.Text = ""
            RadioButton4.Checked = True
            TextBox19.Text = ""
            TextBox17.Text = ""
            TextBox21.Text = ""
            RadioButton5.Checked = True
            TextBox20.Text = ""
            TextBox18.Text = ""
            RadioButton8.Checked = True
            RadioButton1.Checked = True
            For Each c As CheckBox In New CheckBox() {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10, CheckBox11}
                c.Checked = False
            Next
            For Each t As TextBox In New TextBox() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10}
                t.Text = "1"
            Next
        End If
        EnableControls()
        UpdateQfd()
    End Sub

    Private Sub EnableControls()
        Dim calc As Boolean = RadioButton4.Checked
        TextBox11.Enabled = calc
        TextBox12.Enabled = calc
        TextBox14.Enabled = calc
        TextBox15.Enabled = calc
        GroupBox1.Enabled = calc
        GroupBox2.Enabled = calc
        GroupBox3.Enabled = calc
        TextBox13.Enabled = Not calc

        TextBox1.Enabled = CheckBox1.Checked
        TextBox2.Enabled = CheckBox2.Checked
        RadioButton1.Enabled = CheckBox2.Checked
        RadioButton2.Enabled = CheckBox2.Checked
        TextBox3.Enabled = CheckBox3.Checked
        TextBox4.Enabled = CheckBox4.Checked
        TextBox5.Enabled = CheckBox5.Checked
        TextBox6.Enabled = CheckBox6.Checked
        TextBox7.Enabled = CheckBox7.Checked
        TextBox8.Enabled = CheckBox8.Checked
        TextBox9.Enabled = CheckBox9.Checked
        TextBox10.Enabled = CheckBox10.Checked

        TextBox17.Enabled = RadioButton5.Checked
        TextBox21.Enabled = RadioButton6.Checked
        TextBox20.Enabled = RadioButton7.Checked
        TextBox18.Enabled = RadioButton7.Checked
    End Sub

    ''' <summary>
    ''' δni of Table E.2 (EN 1991-1-2) for the measures of CheckBox1 to CheckBox10 when present.
    ''' </summary>
    Private ReadOnly dn_Com() As String = {"0.61", "0.87", "0.87", "0.73", "0.87", "0.61", "0.78", "1", "1", "1"}

    ''' <summary>
    ''' δn = δn1·δn2·…·δn10 (EN 1991-1-2, E.1). Each box holds the δni applied, as the report
    ''' prints it: the value of Table E.2 for a checked measure, 1 for one that is not, or 1.5 for
    ''' the normal measures δn8 to δn10 when CheckBox11 says they were not foreseen.
    ''' </summary>
    Public Function DeltaN() As Double
        Dim d As Double = 1
        For Each t As TextBox In New TextBox() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10}
            d = d * Val(t.Text)
        Next
        Return d
    End Function

    ''' <summary>
    ''' Design fire load density in MJ/m²: typed (RadioButton3) or q_f,d = q_f,k·m·δq1·δq2·δn
    ''' (EN 1991-1-2, E.1 (E.1)).
    ''' </summary>
    Public Function CalcQfd() As Double
        If RadioButton3.Checked Then Return Val(TextBox13.Text)
        Return Val(TextBox11.Text) * Val(TextBox12.Text) * Val(TextBox14.Text) * Val(TextBox15.Text) * DeltaN()
    End Function

    Private Sub UpdateQfd()
        Label77.Text = FormatarNum(CalcQfd(), 1) & " MJ/m²"
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The last entry (user-defined) leaves the values to be typed.
        Dim i As Integer = ComboBox1.SelectedIndex
        If i < 0 Or i > Ocup_qfk.Length - 1 Then Exit Sub
        ComboBox2.SelectedIndex = Ocup_talfa(i)
        TextBox16.Text = Ocup_RHRf(i)
        TextBox11.Text = Ocup_qfk(i)
        UpdateQfd()
    End Sub

    Private Sub Options_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged,
            CheckBox5.CheckedChanged, CheckBox6.CheckedChanged, CheckBox7.CheckedChanged, CheckBox8.CheckedChanged,
            CheckBox9.CheckedChanged, CheckBox10.CheckedChanged, CheckBox11.CheckedChanged,
            RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged,
            RadioButton7.CheckedChanged, RadioButton8.CheckedChanged
        ' Detection by heat or by smoke, and a work or an off site fire brigade, are alternatives
        ' in Table E.2.
        If sender Is CheckBox3 And CheckBox3.Checked Then CheckBox4.Checked = False
        If sender Is CheckBox4 And CheckBox4.Checked Then CheckBox3.Checked = False
        If sender Is CheckBox6 And CheckBox6.Checked Then CheckBox7.Checked = False
        If sender Is CheckBox7 And CheckBox7.Checked Then CheckBox6.Checked = False
        Dim cb() As CheckBox = {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10}
        Dim tb() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10}
        For i As Integer = 0 To 9
            If sender Is cb(i) Or (sender Is CheckBox11 And i >= 7 And Not cb(i).Checked) Then
                If cb(i).Checked Then
                    tb(i).Text = If(i = 1 And RadioButton2.Checked, "0.7", dn_Com(i))
                Else
                    tb(i).Text = If(i >= 7 And CheckBox11.Checked, "1.5", "1")
                End If
            End If
        Next
        EnableControls()
        UpdateQfd()
    End Sub

    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ' δn2: one independent water supply 0.87, two 0.7 (Table E.2). Only the other standard
        ' value is replaced, so a value of the National Annex (or one read from a file) stays.
        If RadioButton1.Checked And TextBox2.Text = "0.7" Then TextBox2.Text = "0.87"
        If RadioButton2.Checked And TextBox2.Text = "0.87" Then TextBox2.Text = "0.7"
    End Sub

    Private Sub Factors_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            TextBox1.TextChanged, TextBox2.TextChanged, TextBox3.TextChanged, TextBox4.TextChanged, TextBox5.TextChanged,
            TextBox6.TextChanged, TextBox7.TextChanged, TextBox8.TextChanged, TextBox9.TextChanged, TextBox10.TextChanged,
            TextBox11.TextChanged, TextBox12.TextChanged, TextBox13.TextChanged, TextBox14.TextChanged, TextBox15.TextChanged
        UpdateQfd()
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click
        If Not CheckValues() Then Exit Sub

        Dim Afi, D As Double
        message = ""
        If Val(ComboBox2.Text) <= 0 Then
            message = T.T("Please enter the fire growth rate!")
        ElseIf Val(TextBox16.Text) <= 0 Then
            message = T.T("Please enter the rate of heat release density!")
        ElseIf CalcQfd() <= 0 Then
            message = T.T("Please enter the fire load density!")
        ElseIf Val(TextBox19.Text) <= 0 Then
            message = T.T("Please enter the distance from fire source to ceiling!")
        ElseIf RadioButton5.Checked And Val(TextBox17.Text) <= 0 Then
            message = T.T("Please enter the maximum area of the fire!")
        ElseIf RadioButton6.Checked And Val(TextBox21.Text) <= 0 Then
            message = T.T("Please enter the diameter of the fire!")
        ElseIf RadioButton7.Checked And (Val(TextBox20.Text) <= 0 Or Val(TextBox18.Text) <= 0) Then
            message = T.T("Please enter the height and the area of the openings!")
        End If
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        If RadioButton5.Checked Then
            Afi = Val(TextBox17.Text)
            D = Math.Sqrt(4 * Afi / Math.PI)
            If D > 10 Then
                If dlgArea.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If
        Else
            D = Val(TextBox21.Text)
            Afi = Math.PI * D ^ 2 / 4
            If D > 10 Then
                If dlgDiametro.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If
        End If

        ' One fire given by its parameters: calc_maxQ and calc_Q work on fire 1.
        QfuncT = False
        fl_NumSeparated = 1
        fl_CurSeparated = 1
        fl_Afi(1) = Afi
        fl_D(1) = D
        fl_Definido_Afi(1) = RadioButton5.Checked
        fl_talfa = Val(ComboBox2.Text)
        fl_RHRf = Val(TextBox16.Text)
        fl_qfd = CalcQfd()
        fl_H = Val(TextBox19.Text)
        If RadioButton7.Checked Then
            fl_heq = Val(TextBox20.Text)
            fl_Av = Val(TextBox18.Text)
        Else
            fl_heq = 0
            fl_Av = 0
        End If

        calc_maxQ()
        If fl_Qmax(1) > 50000000 Then
            dlgQ2.Text = title
            If dlgQ2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If

        ' Largest flame length over the fire (C.1), the fire area growing with the RHR.
        calc_Lf()
        fl_LfPeek(1) = -1.02 * fl_D(1) + 0.0148 * fl_Qmax(1) ^ (2.0 / 5.0)

        fl_ChamaAtingeTecto(1) = fl_Lf(1) >= fl_H
        Me.Hide()
        If fl_ChamaAtingeTecto(1) Then
            fl_AtingeTecto.Show()
            fl_AtingeTecto.BringToFront()
        Else
            fl_nAtingeTecto.Show()
            fl_nAtingeTecto.BringToFront()
        End If
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()
    End Sub

    Private Sub fl_Incêndio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not m_Loaded Then LoadMe(True)
        ValidateTextBoxs(Me)
    End Sub

    Private Sub fl_Incêndio_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Text = T.T("Localised Fire")
        butNext.Text = T.T("Continue")
        EnableControls()
        UpdateQfd()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        Me.Show()
        Me.Focus()
        If e.CloseReason = CloseReason.UserClosing Then ExitAll()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem3.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        If Dialog4.ShowDialog() <> Windows.Forms.DialogResult.Yes Then Exit Sub
        reiniciarTUDO()
        Curvas.Hide()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        vaiSair = True
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.BringToFront()
        Me.Focus()
        vaiSair = False
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

End Class
