''' <summary>
''' Protection material with constant thermal properties (EN 1993-1-2, 4.2.5.2). Combo1 lists the
''' materials shipped in Materiais; the last entry lets the user type the properties. Next sets
''' densprot, condtprot, caloreprot, teorHumidade and either esp_prot or the required time for the
''' thickness search, then shows Curvas.
''' </summary>
Public Class Revestimento

    ''' <summary>
    ''' Typical properties of common fire protection materials: name, unit mass [kg/m³], moisture
    ''' content [%], thermal conductivity [W/mK] and specific heat [J/kgK].
    ''' </summary>
    Public Shared ReadOnly Materiais As Object(,) = {
        {"Sprayed mineral fibre", 300.0, 1.0, 0.12, 1200.0},
        {"Sprayed vermiculite cement", 350.0, 15.0, 0.12, 1200.0},
        {"Sprayed perlite", 350.0, 15.0, 0.12, 1200.0},
        {"High density spray, vermiculite (perlite) and cement", 550.0, 15.0, 0.12, 1100.0},
        {"High density spray, vermiculite (perlite) and gypsum", 650.0, 15.0, 0.12, 1100.0},
        {"Boards, vermiculite (perlite) and cement", 800.0, 15.0, 0.2, 1200.0},
        {"Boards, fibre-silicate or fibre-calcium-silicate", 600.0, 3.0, 0.15, 1200.0},
        {"Boards, fibre-cement", 800.0, 5.0, 0.15, 1200.0},
        {"Boards, gypsum", 800.0, 20.0, 0.2, 1700.0},
        {"Compressed fibre boards (mineral wool, rock wool)", 150.0, 2.0, 0.2, 1200.0},
        {"Concrete", 2300.0, 4.0, 1.6, 1000.0},
        {"Lightweight concrete", 1600.0, 5.0, 0.8, 840.0},
        {"Concrete bricks", 2200.0, 8.0, 1.0, 1200.0},
        {"Bricks with holes", 1000.0, 0.0, 0.4, 1200.0},
        {"Solid bricks", 2000.0, 0.0, 1.2, 1200.0}}

    ''' <summary>
    ''' The combo lists the rows of Materiais in table order, then one extra entry, so indexes up to
    ''' Materiais.GetUpperBound(0) are catalogue rows and the next index is the user-defined entry.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        For i As Integer = 0 To Materiais.GetUpperBound(0)
            Combo1.Items.Add(T.T(CStr(Materiais(i, 0))))
        Next
        Combo1.Items.Add(T.T("User-defined properties"))
    End Sub

    ''' <summary>
    ''' A catalogue material fills the property boxes; the last entry empties and shows them for
    ''' typing.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is chosen; then neither branch runs, and the boxes keep
        ' their text and are shown.
        Dim i As Integer = Combo1.SelectedIndex
        Dim catalogo As Boolean = (i >= 0 And i <= Materiais.GetUpperBound(0))
        If catalogo Then
            ' CStr formats with the current culture, which may give a comma; the replace yields
            ' the point form Val reads, e.g. 0,12 becomes 0.12. Each assignment raises
            ' TextChanged, so the value labels follow.
            TextBox1.Text = CStr(Materiais(i, 3)).Replace(",", ".")
            TextBox2.Text = CStr(Materiais(i, 1)).Replace(",", ".")
            TextBox3.Text = CStr(Materiais(i, 4)).Replace(",", ".")
            TextBox4.Text = CStr(Materiais(i, 2)).Replace(",", ".")
        ElseIf i > Materiais.GetUpperBound(0) Then
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
        End If
        ' The boxes stay editable only for the user-defined entry or no selection; a catalogue
        ' choice hides them, while their text still feeds the labels and Next.
        Label10.Visible = Not catalogo
        TextBox1.Visible = Not catalogo
        TextBox2.Visible = Not catalogo
        TextBox3.Visible = Not catalogo
        TextBox4.Visible = Not catalogo
    End Sub

    ''' <summary>
    ''' The value labels read by the report follow the boxes: value and unit.
    ''' </summary>
    Private Sub Propriedades_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, TextBox3.TextChanged, TextBox4.TextChanged
        ' Runs on a change of any of the four boxes and rewrites all four labels, including when
        ' the catalogue fills the boxes.
        Label11.Text = TextBox1.Text & " W/mK"
        Label12.Text = TextBox2.Text & " kg/m³"
        Label13.Text = TextBox3.Text & " J/kgK"
        Label21.Text = TextBox4.Text & " %"
    End Sub

    ''' <summary>
    ''' Both buttons share this handler: a given thickness enables Text1, and a required time
    ''' enables TextBox5.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        Text1.Enabled = RadioButton1.Checked
        TextBox5.Enabled = RadioButton2.Checked
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' message is shared, so it is cleared first to keep leftover text from stopping this
        ' check.
        message = ""

        If Combo1.SelectedIndex < 0 Then
            message = T.T("Please choose a protection material!")
        ElseIf Val(TextBox1.Text) <= 0 Or Val(TextBox2.Text) <= 0 Or Val(TextBox3.Text) <= 0 Or TextBox4.Text = "" Then
            message = T.T("Please enter the thermal properties of the protection material!")
        ElseIf RadioButton1.Checked Then
            If Val(Text1.Text) = 0 Then Text1.Text = ""
            If Text1.Text = "" Then message = T.T("Please enter a protection material thickness!")
            ' The <> "" test keeps an empty box, whose Val is 0, from replacing the
            ' missing-thickness message; 0.005 mm, say, is refused and cleared.
            If Val(Text1.Text) < 0.01 And Text1.Text <> "" Then
                message = T.T("Fire protection material thickness must be at least 0,01 mm!")
                Text1.Text = ""
            End If
        Else
            ' A zero time is blanked and reported as missing; above 240 min, e.g. 300, the box is
            ' cleared.
            If Val(TextBox5.Text) = 0 Then TextBox5.Text = ""
            If TextBox5.Text = "" Then message = T.T("Please enter the maximum fire resistance time!")
            If Val(TextBox5.Text) > 240 Then
                message = T.T("Maximum fire resistance time = 240 minutes")
                TextBox5.Text = ""
            End If
        End If

        ' A failed check leaves before any shared value is written, so earlier values stay.
        If message <> "" Then
            MsgBox(message, vbExclamation, title)
            Exit Sub
        End If

        condtprot = Val(TextBox1.Text)
        densprot = Val(TextBox2.Text)
        caloreprot = Val(TextBox3.Text)
        teorHumidade = Val(TextBox4.Text)
        revInterpol = False

        If RadioButton1.Checked Then
            espCalcular = False
            ' Millimetres to metres, e.g. 20 mm gives 0.02.
            esp_prot = Val(Text1.Text) / 1000
            Curvas.Label4.Text = Combo1.Text & T.T(" with a thickness of ") & Text1.Text & " mm"
        Else
            espCalcular = True
            ' Minutes to seconds, e.g. 90 min gives 5400.
            espTempoResist = Val(TextBox5.Text) * 60
            ' Dividing back shows the typed minutes, e.g. 5400 s gives 90 min.
            Curvas.Label4.Text = Combo1.Text & T.T(",   Fire resistance time:   ") & espTempoResist / 60 & " min"
        End If

        Curvas.Command4.Text = T.T("Calculate")
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()
    End Sub

    ''' <summary>
    ''' Back returns to the exposure screen that opened this one (cExposição: 1 CHS, 2 I/H, 3 L,
    ''' 4 SHS/RHS).
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Hide()
        ' Case Else also catches 2 and any unexpected value, so the I/H screen is the fallback.
        Select Case cExposição
            Case 1
                cExposiçãoC.Show()
                cExposiçãoC.BringToFront()
            Case 3
                cExposiçãoL.Show()
                cExposiçãoL.BringToFront()
            Case 4
                cExposiçãoSR.Show()
                cExposiçãoSR.BringToFront()
            Case Else
                cExposiçãoIH.Show()
                cExposiçãoIH.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Commas become points (Val reads only points) and text that is not a number is refused.
    ''' </summary>
    Private Sub Numeros_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Text1.TextChanged, TextBox1.TextChanged, TextBox2.TextChanged, TextBox3.TextChanged, TextBox4.TextChanged, TextBox5.TextChanged
        ' sender is Object, so these members bind at run time. Assigning Text re-enters this
        ' handler with the corrected text, and the caret is put back at the end so typing
        ' continues.
        If sender.Text.Contains(",") Then
            sender.Text = sender.Text.Replace(",", ".")
            sender.SelectionStart = Len(sender.Text)
        End If
        ' A lone point is let through so a decimal can be started; clearing refused text re-enters
        ' the handler, which accepts "".
        If Not IsNumeric(sender.Text) And sender.Text <> "" And sender.Text <> "." Then
            message = T.T("Please enter a number!")
            MsgBox(message, vbExclamation, title)
            sender.Text = ""
        End If
        ' E.g. typing "," gives "." and then "0.", which IsNumeric accepts.
        If sender.Text = "." Then
            sender.Text = "0."
            sender.SelectionStart = Len(sender.Text)
        End If
    End Sub

    Private Sub Revestimento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Shutdown, Task Manager or an exit under way (GoingExit) let the form close; every other
        ' close is cancelled, so the form instance lives on.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            ' On a user close the form is redisplayed and focused before ExitAll runs; other
            ' reasons only redisplay it.
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub
End Class
