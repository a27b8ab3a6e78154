Imports System.IO
Imports System.Globalization

''' <summary>
''' Several separate localised fires (2 to fl_MaxNumFL). Each fire is given by its RHR table
''' (fl_xlQ), its area or diameter (fl_Utilizador2) and, when its flame reaches the ceiling, the
''' distance r (fl_AtingeTecto); those screens come back here through UpdateInfo. Calculate heats
''' the member with the fluxes of all the fires that reach the ceiling (C.3, fl_densfluxo).
''' </summary>
Public Class fl_Multiplos

#Region "Validação TextBoxes"
    ''' <summary>
    ''' Only the ceiling height in TextBox1 is checked here, because the data of each fire come from
    ''' the screens that Define opens. On a bad number it shows the message, clears the shared
    ''' message variable again and puts the focus back on the box.
    ''' </summary>
    Private Function CheckValues() As Boolean
        message = ""
        If Not TextValueValid(TextBox1) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            TextBox1.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Commas become dots because Val stops reading at a comma; setting Text moves the caret, so it
    ''' is put back at the end. Any edit also sets fl_SaveAsMultiple, so Calculate will ask to save.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles TextBox1.TextChanged
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        TextValueOk(sender, T.T("Please enter a valid number!"))
        fl_SaveAsMultiple = True
    End Sub
#End Region

    ''' <summary>
    ''' Refills the list of the fires from the fl_ arrays and enables Calculate once every fire is
    ''' defined.
    ''' </summary>
    Public Sub UpdateInfo()
        ' The loop below changes fl_CurSeparated, since calc_maxQ works on the current fire. It is
        ' kept here and restored after the loop. The selected row is also kept, because Clear
        ' drops it.
        Dim cur As Integer = fl_CurSeparated
        Dim todos As Boolean = True
        Dim sel As Integer = 0
        If ListView1.SelectedIndices.Count > 0 Then sel = ListView1.SelectedIndices(0)

        ' H is copied from fl_H only into an empty box, so a height the user has typed is not
        ' overwritten. The invariant culture writes it with a dot, which Val reads back.
        If TextBox1.Text = "" And fl_H > 0 Then TextBox1.Text = fl_H.ToString(CultureInfo.InvariantCulture)

        ListView1.Items.Clear()
        For n As Integer = 1 To fl_NumSeparated
            Dim item As New ListViewItem(CStr(n))
            ' A fire counts as defined only when its flag is set and it has a table. For each such
            ' fire, calc_maxQ refreshes fl_Qmax from the table (QfuncT = True), and the value is
            ' shown divided by 1,000,000.
            If fl_Definido(n) And TabelasQ(n) IsNot Nothing Then
                fl_CurSeparated = n
                QfuncT = True
                calc_maxQ()
                item.SubItems.Add(T.T("Yes"))
                item.SubItems.Add(FormatarNum(fl_Afi(n), 2))
                item.SubItems.Add(FormatarNum(fl_D(n), 2))
                item.SubItems.Add(FormatarNum(fl_Qmax(n) / 1000000, 2))
                If fl_ChamaAtingeTecto(n) Then
                    item.SubItems.Add(T.T("Yes"))
                    item.SubItems.Add(FormatarNum(fl_r(n), 2))
                Else
                    item.SubItems.Add(T.T("No"))
                    item.SubItems.Add("-")
                End If
            Else
                ' An undefined fire gets "No" and five blanks. Its row then has seven cells, the
                ' same as a defined one: number, Yes, Afi, D, Qmax, reach and r.
                todos = False
                item.SubItems.Add(T.T("No"))
                For k As Integer = 1 To 5
                    item.SubItems.Add("")
                Next
            End If
            ListView1.Items.Add(item)
        Next
        fl_CurSeparated = cur
        ' After the list shrinks, for example when a file with fewer fires is opened, an old
        ' selection past the end falls back to the first row.
        If sel > ListView1.Items.Count - 1 Then sel = 0
        If ListView1.Items.Count > 0 Then ListView1.Items(sel).Selected = True

        butNext.Enabled = todos
    End Sub

    Private Sub fl_Multiplos_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.VisibleChanged
        ' Mono without a window manager may raise no Activated when the window is shown.
        If Not Visible Then Exit Sub
        ' The title and the list are refreshed each time the form is activated or made visible, so
        ' changes made on the fire screens show up on return.
        Me.Text = T.T("Localised Fire - Separated fires")
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' Opens the screens of the selected fire. H is read first, since fl_Utilizador2 compares the
    ''' flame length with it.
    ''' </summary>
    Private Sub butDefine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDefine.Click, ListView1.DoubleClick
        ' Checks run in order: a valid number, H > 0, a selected row, then write permission. Only
        ' after they all pass does fl_H take the typed height.
        If Not CheckValues() Then Exit Sub
        If Val(TextBox1.Text) <= 0 Then
            message = T.T("Please enter the distance from fire source to ceiling!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If
        If ListView1.SelectedIndices.Count = 0 Then Exit Sub
        If Not HasWritePermissions() Then Exit Sub

        fl_H = Val(TextBox1.Text)
        ' ListView indices start at 0 while the fl_ arrays start at 1, so row 0 is fire 1.
        fl_CurSeparated = ListView1.SelectedIndices(0) + 1
        ' fl_xlQ is refreshed for the selected fire before it opens. Any result but OK leaves this
        ' screen in place and opens nothing further.
        fl_xlQ.UpdateList()
        Dim dgx As DialogResult = fl_xlQ.ShowDialog()
        If dgx <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' From here control moves to fl_Utilizador2 and, when the flame reaches the ceiling, to
        ' fl_AtingeTecto. The form comes back through Activated/VisibleChanged and UpdateInfo.
        Me.Hide()
        fl_Utilizador2.Show()
        fl_Utilizador2.BringToFront()
    End Sub

    ''' <summary>
    ''' Checks the fires, then runs the heating as fl_AtingeTecto does for one fire and opens the
    ''' results. A fire whose flame stays below the ceiling is left out (fl_densfluxo).
    ''' </summary>
    Public Sub Calculate()
        ' Only the first problem found is reported; the loop stops at the first fire that is not
        ' defined or has no table.
        If Not CheckValues() Then Exit Sub
        message = ""
        If Val(TextBox1.Text) <= 0 Then
            message = T.T("Please enter the distance from fire source to ceiling!")
        Else
            For n As Integer = 1 To fl_NumSeparated
                If Not fl_Definido(n) Or TabelasQ(n) Is Nothing Then
                    message = T.T("Please define all the separated fires!")
                    Exit For
                End If
            Next
        End If
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        ' H is read again because it may have been edited after the fires were defined. QfuncT =
        ' True makes calc_maxQ take the RHR from each fire's table.
        fl_H = Val(TextBox1.Text)
        QfuncT = True
        Dim algum As Boolean = False
        For n As Integer = 1 To fl_NumSeparated
            fl_CurSeparated = n
            calc_maxQ()
            ' Flame length at the peak RHR (C.1), as fl_Utilizador2 gives it.
            fl_Lf(n) = -1.02 * fl_D(n) + 0.0148 * fl_Qmax(n) ^ (2.0 / 5.0)
            ' fl_LfPeek keeps the unclamped value, which can be negative, and only fl_Lf is
            ' clamped at 0. Example: D = 2 m and Qmax = 5,000,000 give 0.0148 · 478.1 − 2.04 ≈
            ' 5.04 m, so the flame reaches a ceiling at H = 4 m.
            fl_LfPeek(n) = fl_Lf(n)
            If fl_Lf(n) < 0 Then fl_Lf(n) = 0
            fl_ChamaAtingeTecto(n) = fl_Lf(n) >= fl_H
            If fl_ChamaAtingeTecto(n) Then algum = True
            ' These per-fire area values are cleared for every fire before the heating starts.
            fl_MaxAreaFlag(n) = False
            fl_Area(n) = 0
        Next
        ' The loop leaves fl_CurSeparated at the last fire, so it is set back to fire 1.
        fl_CurSeparated = 1
        ' Only fires whose flame reaches the ceiling add flux. If none does, there is nothing to
        ' heat the member with.
        If Not algum Then
            message = T.T("None of the localised fires impacts the ceiling. Cannot continue.")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        ' The save prompt appears only when there are unsaved edits. If SaveAs is cancelled or
        ' fails, the run stops; answering No clears the flag so the prompt is not repeated.
        If fl_SaveAsMultiple Then
            message = T.T("Do you wish to save thermal data?")
            Dialog4.Label1.Text = message
            Dialog4.Text = title
            If Dialog4.ShowDialog() = Global.System.Windows.Forms.DialogResult.Yes Then
                If Not SaveAs() Then Exit Sub
            Else
                fl_SaveAsMultiple = False
            End If
        End If

        ' message, fl_HFlag and fl_HFlagContinue are cleared before the heating routines run.
        ' After them, a message left in message, or fl_HFlag set without fl_HFlagContinue, stops
        ' the run before the results.
        Navigation.HasLocalizedFire = True
        fl_HFlag = False
        fl_HFlagContinue = False
        message = ""

        ' Protected and unprotected members use different routines. opção7/calctemp asks for the
        ' temperature at tempo_critico, and opção8/calctempo asks for the time to reach
        ' CTemperature. When both are set, the time is computed from the temperature just found.
        If Not protecção And (opção7 Or calctemp) Then CTemperature = fl_temperaturasprot(tempo_critico)
        If Not protecção And (opção8 Or calctempo) Then tempo_critico = fl_temposprot(CTemperature)
        If protecção And (opção7 Or calctemp) Then CTemperature = fl_temperaturaprot(tempo_critico)
        If protecção And (opção8 Or calctempo) Then tempo_critico = fl_tempoprot(CTemperature)

        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If
        If fl_HFlag And Not fl_HFlagContinue Then Exit Sub

        Me.Hide()
        ' Results go through Curvas with the localised response type, after this form is hidden.
        Curvas.CalcMechanicResponse(clsTeste.enumMechanicResponseType.Localized)
    End Sub

    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click
        Calculate()
    End Sub

#Region "File"
    ''' <summary>
    ''' Writes "#multiple localised fire 1.0", then "n=…&lt;tab&gt;H=…" and, for every fire, a line
    ''' "fire=n, defined, area given, Afi, D, r" followed by its RHR table (minutes;MW;) closed by
    ''' end_table. Numbers use the dot, as Val reads them back.
    ''' </summary>
    Public Function Save(ByVal Filename As String) As Boolean
        ' The invariant culture writes dots whatever the regional settings. An existing file is
        ' overwritten. Example header: "n=2<tab>H=3.5". A fire with no table gets only its
        ' "end_table" line. fl_SaveAsMultiple is cleared only when the whole write succeeds.
        Dim ci As CultureInfo = CultureInfo.InvariantCulture
        Try
            Using sw As New StreamWriter(Filename, False, System.Text.Encoding.Default)
                sw.WriteLine("#multiple localised fire 1.0")
                sw.WriteLine("n=" & fl_NumSeparated & vbTab & "H=" & Val(TextBox1.Text).ToString(ci))
                For n As Integer = 1 To fl_NumSeparated
                    sw.WriteLine("fire=" & n & vbTab & mdlGlobal.Bool2Num(fl_Definido(n)) & vbTab & mdlGlobal.Bool2Num(fl_Definido_Afi(n)) & vbTab &
                                 fl_Afi(n).ToString(ci) & vbTab & fl_D(n).ToString(ci) & vbTab & fl_r(n).ToString(ci))
                    Dim q(,) As Double = TryCast(TabelasQ(n), Double(,))
                    If q IsNot Nothing Then
                        For i As Integer = 0 To q.GetLength(1) - 1
                            sw.WriteLine(q(0, i).ToString(ci) & ";" & q(1, i).ToString(ci) & ";")
                        Next
                    End If
                    sw.WriteLine("end_table")
                Next
            End Using
            fl_SaveAsMultiple = False
            Return True
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns False when the dialog is cancelled, which is how Calculate knows to stop.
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
                Return Save(.FileName)
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' Reads a file written by Save into the fl_ arrays and TabelasQ. Returns False, with a
    ''' message, on a wrong header or a damaged file.
    ''' </summary>
    Public Function Open(ByVal Filename As String) As Boolean
        ' The whole file is read into local arrays first, and the fl_ globals are replaced only
        ' after parsing ends. A damaged file therefore leaves the current fires untouched. A
        ' missing line makes ReadLine return Nothing and the following Split throw, which lands in
        ' the Catch.
        Try
            Using sr As New StreamReader(Filename, System.Text.Encoding.Default)
                Dim Line As String = sr.ReadLine
                ' ToLower makes the header comparison case-insensitive.
                If Line Is Nothing OrElse Line.ToLower <> "#multiple localised fire 1.0" Then
                    message = T.T("This file is not a valid localised fire!")
                    MsgBox(message, MsgBoxStyle.Exclamation)
                    message = ""
                    Return False
                End If
                Dim p() As String = sr.ReadLine.Split(vbTab)
                Dim num As Integer = CInt(Val(p(0).Split("=")(1)))
                Dim H As Double = Val(p(1).Split("=")(1))
                ' A count outside 1..fl_MaxNumFL would index past the fixed-size arrays, so it is
                ' treated as a damaged file.
                If num < 1 Or num > fl_MaxNumFL Then Throw New InvalidDataException()

                Dim Afi(fl_MaxNumFL), D(fl_MaxNumFL), r(fl_MaxNumFL) As Double
                Dim Def(fl_MaxNumFL), DefAfi(fl_MaxNumFL) As Boolean
                Dim Tabs(fl_MaxNumFL) As Object
                For n As Integer = 1 To num
                    p = sr.ReadLine.Split(vbTab)
                    ' Fire lines must appear numbered 1, 2, 3… in order.
                    If CInt(Val(p(0).Split("=")(1))) <> n Then Throw New InvalidDataException()
                    Def(n) = mdlGlobal.Num2Bool(p(1))
                    DefAfi(n) = mdlGlobal.Num2Bool(p(2))
                    Afi(n) = Val(p(3))
                    D(n) = Val(p(4))
                    r(n) = Val(p(5))
                    Dim pontos As New List(Of Double())
                    Do
                        Line = sr.ReadLine
                        If Line Is Nothing Then Throw New InvalidDataException()
                        If Line.Contains("end_table") Then Exit Do
                        ' Tabs are turned into ';', so a table row may use either separator.
                        Dim v() As String = Line.Replace(vbTab, ";").Split(";")
                        pontos.Add(New Double() {Val(v(0)), Val(v(1))})
                    Loop
                    If pontos.Count > 0 Then
                        ' Row 0 holds the time and row 1 the RHR, the same layout that Save writes
                        ' out.
                        Dim q(1, pontos.Count - 1) As Double
                        For i As Integer = 0 To pontos.Count - 1
                            q(0, i) = pontos(i)(0)
                            q(1, i) = pontos(i)(1)
                        Next
                        Tabs(n) = q
                    End If
                Next

                ' Everything was read: the fires are put in place.
                fl_NumSeparated = num
                fl_H = H
                ' The loop runs to fl_MaxNumFL, not num, so slots left from an earlier, larger set
                ' of fires are cleared.
                For n As Integer = 1 To fl_MaxNumFL
                    fl_Definido(n) = Def(n) And Tabs(n) IsNot Nothing
                    fl_Definido_Afi(n) = DefAfi(n)
                    fl_Afi(n) = Afi(n)
                    fl_D(n) = D(n)
                    fl_r(n) = r(n)
                    TabelasQ(n) = Tabs(n)
                    fl_ChamaAtingeTecto(n) = False
                Next
                QfuncT = True
                For n As Integer = 1 To num
                    If fl_Definido(n) Then
                        fl_CurSeparated = n
                        calc_maxQ()
                        ' The flame length is computed exactly as Calculate does it, so the reach
                        ' shown in the list matches the file's data.
                        fl_Lf(n) = -1.02 * fl_D(n) + 0.0148 * fl_Qmax(n) ^ (2.0 / 5.0)
                        fl_LfPeek(n) = fl_Lf(n)
                        If fl_Lf(n) < 0 Then fl_Lf(n) = 0
                        fl_ChamaAtingeTecto(n) = fl_Lf(n) >= fl_H
                    End If
                Next
                fl_CurSeparated = 1
                ' Setting TextBox1 raises TextChanged, which sets fl_SaveAsMultiple. The flag is
                ' therefore cleared after this line, not before.
                TextBox1.Text = H.ToString(CultureInfo.InvariantCulture)
                UpdateInfo()
                fl_SaveAsMultiple = False
                Return True
            End Using
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to open the file.") & vbCrLf & vbCrLf & T.T("The file is corrupted or it is not a valid data file!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Return False
    End Function

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click
        With OpenFileDialog1
            .Filter = T.T("FIDESC4 thermal files (*.thermal)|*.thermal|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Open")
            .CheckFileExists = True
            .CheckPathExists = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            ' The result of Open is not needed here, because Open shows its own messages.
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Open(.FileName)
        End With
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem1.Click
        SaveAs()
    End Sub
#End Region

    ''' <summary>
    ''' Goes back to Curvas and hides this form.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()
    End Sub

    ''' <summary>
    ''' The form is never closed on its own. Except on shutdown, Task Manager or GoingExit, closing
    ''' is cancelled, and a close by the user goes through ExitAll.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        Me.Show()
        Me.Focus()
        If e.CloseReason = CloseReason.UserClosing Then ExitAll()
    End Sub

    ''' <summary>
    ''' After confirmation in Dialog4, reiniciarTUDO runs and the program returns to the initial
    ''' menu with Curvas and this form hidden.
    ''' </summary>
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
        ' vaiSair stays True while About is shown and this form is hidden, and it is cleared once
        ' the form is back.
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
