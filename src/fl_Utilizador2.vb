''' <summary>
''' Collects the size of one localised fire, either as a maximum area or as a diameter, plus the
''' fire-to-ceiling distance when there is a single fire. It then computes the flame length and
''' sends the user to the next form depending on whether the flame reaches the ceiling. All results
''' go into shared arrays indexed by fl_CurSeparated, out of fl_NumSeparated fires. Load wires a
''' numeric check onto every text box, and Continue runs CheckValues before any other test. The form
''' reshapes and refills itself each time it becomes visible, and Blocked keeps that refresh from
''' clearing the fields while Continue is running.
''' </summary>
Public Class fl_Utilizador2
    Private Function CheckValues() As Boolean
        'Return True if there's no invalid value, otherwise return False
        message = ""
        'Searches for invalid values
        If HasInvalidValue(Me) = True Then
            message = T.T("Please enter a valid number!") 'Wrong value
            MsgBox(message, MsgBoxStyle.Exclamation)
            ' The shared message is cleared again so later checks start from an empty string.
            message = ""
            Return False
        End If
        Return True
    End Function
    Private Function HasInvalidValue(ByVal All As Object) As Boolean
        'Goes through every control (textbox) inside the object and check if it's value is valid, repeatly checks recurrent controls
        Dim Valitem As Boolean = False
        ' The loop keeps going after the first invalid box, so every bad box is selected and focus
        ' ends on the last one found.
        For Each c As Control In All.controls
            If TypeOf c Is TextBox Then
                If TextValueValid(c) = False Then
                    Valitem = True
                    c.Select()
                    c.Focus()
                End If
            End If
            'ignore and let the function deal with controls that contain their own controls
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                ' Nested GroupBox and Panel containers are searched recursively, and any invalid
                ' box inside them makes the whole result True.
                If HasInvalidValue(c) = True Then Valitem = True
            End If
        Next
        Return Valitem
    End Function
    Private Sub ValidateTextBoxs(ByVal All As Object)
        'Adds a TextChanged event to every Textbox inside the form, allowing only decimals and integers
        For Each c As Control In All.Controls
            If TypeOf c Is TextBox Then
                AddHandler c.TextChanged, AddressOf TextChangedEvent
            End If
            ' Only containers that are visible or enabled at load time are descended into, so
            ' boxes inside a container that is both hidden and disabled get no handler.
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then If c.Visible Or c.Enabled Then ValidateTextBoxs(c)
        Next
    End Sub
    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As EventArgs)
        'Checks if the value is valid
        'If it has the comma, it's replaced by a dot
        'If it's invalid, the control gets a red background
        message = String.Empty
        If sender.text.contains(",") Then 'Comma replacement
            ' Assigning Text raises TextChanged again, but that second pass finds no comma and
            ' goes straight to the check; the caret is then moved to the end of the text.
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If

        message = T.T("Please enter a valid number!") 'Wrong value
        TextValueOk(sender, message)
    End Sub
    ''' <summary>
    ''' Set True for the length of a Continue click and reset on every exit path after validation;
    ''' the Activated handler reads it before clearing inputs.
    ''' </summary>
    Public Property Blocked() As Boolean
        Get
            Return m_Blocked
        End Get
        Set(ByVal value As Boolean)
            m_Blocked = value
        End Set
    End Property
    Private m_Blocked As Boolean

    Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub
    Private Sub Command3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' A single fire returns to Curvas, and several fires return to the fl_Multiplos list; in
        ' both cases the inputs and the paramétricas and utilizador flags are cleared first.
        If fl_NumSeparated = 1 Then
            Me.Hide()
            paramétricas = False
            utilizador = False
            TextBox7.Text = ""
            TextBox8.Text = ""
            TextBox1.Text = ""
            Curvas.Show()
            Curvas.BringToFront()
        Else
            Me.Hide()
            paramétricas = False
            utilizador = False
            TextBox7.Text = ""
            TextBox8.Text = ""
            TextBox1.Text = ""
            fl_Multiplos.Show()
            fl_Multiplos.BringToFront()
        End If
    End Sub
    Private Sub Command4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butNext.Click
        Dim resp1 As DialogResult
        Dim resp2 As DialogResult

        If CheckValues() = False Then Exit Sub
        'desbloqueia em cas de erro
        Blocked = True 'Impede outro evento de click antes deste acabar

        message = ""
        ' A value of "0" counts as empty, so a zero size or distance gets the same missing-value
        ' message as a blank box.
        If TextBox1.Text = "0" Then TextBox1.Text = ""
        If TextBox7.Text = "0" Then TextBox7.Text = ""
        If TextBox8.Text = "0" Then TextBox8.Text = ""
        If RadioButton1.Checked = True And TextBox7.Text = "" Then
            message = T.T("Please enter the maximum area of the fire!")
        End If
        If RadioButton2.Checked = True And TextBox1.Text = "" Then
            message = T.T("Please enter the diameter of the fire!")
        End If
        ' Each failed check overwrites message, so when several fail only the last one is shown,
        ' with the ceiling distance taking priority.
        If TextBox8.Text = "" And fl_NumSeparated = 1 Then
            message = T.T("Please enter the distance from fire source to ceiling!")
        End If

        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Blocked = False
            Exit Sub
        End If

        ' A diameter above 10 needs confirmation in dlgDiametro; Cancel clears the diameter and
        ' leaves the form open.
        If Val(TextBox1.Text) > 10 Then
            resp1 = dlgDiametro.ShowDialog()
            If resp1 = Windows.Forms.DialogResult.Cancel Then
                TextBox1.Text = ""
                Blocked = False
                Exit Sub
            End If
        End If
        ' The area is tested through its equivalent diameter sqrt(4A/π). For example, A = 100
        ' gives about 11.28, which opens dlgArea, and an empty box gives 0, which skips the
        ' dialog.
        If Math.Sqrt(4 * Val(TextBox7.Text) / Math.PI) > 10 Then
            resp2 = dlgArea.ShowDialog()
            If resp2 = Windows.Forms.DialogResult.Cancel Then
                TextBox7.Text = ""
                Blocked = False
                Exit Sub
            End If
        End If
        If RadioButton1.Checked = True Then
            ' Area to diameter: A = 3.14159 gives D = sqrt(4·3.14159/π) = 2.
            fl_Afi(fl_CurSeparated) = Val(TextBox7.Text)
            fl_D(fl_CurSeparated) = Math.Sqrt(4 * fl_Afi(fl_CurSeparated) / Math.PI)
        End If
        If RadioButton2.Checked = True Then
            fl_D(fl_CurSeparated) = Val(TextBox1.Text)
            ' Diameter to area: D = 2 gives A = π·4/4 ≈ 3.14.
            fl_Afi(fl_CurSeparated) = Math.PI * fl_D(fl_CurSeparated) ^ 2 / 4
        End If

        ' The ceiling distance is stored only for a single fire; with several fires, fl_H keeps
        ' whatever value it already has.
        If fl_NumSeparated = 1 Then fl_H = Val(TextBox8.Text)

        ' Flame length Lf = −1.02·D + 0.0148·Q^(2/5). For example, D = 2 and fl_Qmax = 1,000,000
        ' give 0.0148·251.19 − 2.04 ≈ 1.68.
        fl_Lf(fl_CurSeparated) = -1.02 * fl_D(fl_CurSeparated) + 0.0148 * fl_Qmax(fl_CurSeparated) ^ (2.0 / 5.0)
        ' The unclamped value is kept in fl_LfPeek before a negative length is clamped to 0 below.
        fl_LfPeek(fl_CurSeparated) = fl_Lf(fl_CurSeparated)
        If fl_Lf(fl_CurSeparated) < 0 Then fl_Lf(fl_CurSeparated) = 0

        fl_Definido_Afi(fl_CurSeparated) = RadioButton1.Checked
        ' Reaching the ceiling is the default; only the several-fire branch below sets it to
        ' False.
        fl_ChamaAtingeTecto(fl_CurSeparated) = True
        ' Strictly less than fl_H means the flame misses the ceiling, so a length equal to fl_H
        ' counts as reaching it.
        If fl_Lf(fl_CurSeparated) < fl_H Then 'SE O FOGO NÃO ATINGE O TECTO
            If fl_NumSeparated > 1 Then
                message = T.T("The flame doesn't impact the ceiling of the compartment. This separated fire won't be considered in the calculations!")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
                Blocked = False
                ' The fire is still marked as defined, so the list shows it as entered even though
                ' it is excluded from the calculations.
                fl_Definido(fl_CurSeparated) = True
                fl_ChamaAtingeTecto(fl_CurSeparated) = False
                fl_Multiplos.UpdateInfo()
                fl_Multiplos.Show()
                fl_Multiplos.BringToFront()
                Me.Hide()
            Else
                'Fogo Localizado - Não Atinge o tecto
                Me.Hide()
                Blocked = False
                fl_nAtingeTecto.Show()
                fl_nAtingeTecto.BringToFront()
            End If

        Else
            ' Once a flame reaches the ceiling the distance box is locked, so fl_H can no longer
            ' be edited here.
            TextBox8.Enabled = False
            If fl_NumSeparated = fl_CurSeparated Then
                Dim r As Boolean = False
                ' Fires are indexed from 1 to fl_NumSeparated; the check runs only when the last
                ' fire is entered and stops if none of them reach the ceiling.
                For n As Integer = 1 To fl_NumSeparated
                    If fl_ChamaAtingeTecto(n) = True Then r = True
                Next
                If r = False Then
                    message = T.T("None of the localised fires impacts the ceiling. Cannot continue.")
                    MsgBox(message, MsgBoxStyle.Exclamation, title)
                    Blocked = False
                    ' The form stays visible on this exit, so the user can change the last fire's
                    ' values.
                    Exit Sub
                End If
            End If

            fl_AtingeTecto.Show()
            fl_AtingeTecto.BringToFront()

            Me.Hide()
            Blocked = False
        End If

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The form is hidden while the About dialog is open modally, then shown and focused again.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub
    Private Sub fl_Utilizador2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.VisibleChanged
        ' Mono without a window manager raises no Activated when the window is shown.
        If Not Visible Then Exit Sub
        message = T.T("Localised Fire")
        ' Only a single fire shows the ceiling-distance label and box, and the form grows from 200
        ' to 227 pixels tall to fit them.
        If fl_NumSeparated = fl_CurSeparated And fl_NumSeparated = 1 Then
            Me.Text = message
            Label34.Visible = True
            Label35.Visible = True
            Label36.Visible = True
            TextBox8.Visible = True
            Me.Height = 227
        Else
            Label34.Visible = False
            Label35.Visible = False
            Label36.Visible = False
            TextBox8.Visible = False
            Me.Height = 200
            message = T.T("Localised Fire - Separated fire ") & fl_CurSeparated
            Me.Text = message
            ' For several fires the size fields are reset each time the form appears, unless a
            ' Continue click is still in progress.
            If Blocked = False Then
                TextBox7.Text = ""
                TextBox1.Text = ""
                RadioButton1.Checked = True
            End If
        End If

        ' A fire that has already been defined gets its stored area or diameter back, with the
        ' matching radio button checked.
        If fl_Definido(fl_CurSeparated) And fl_NumSeparated > 1 Then
            If fl_Definido_Afi(fl_CurSeparated) = True Then
                RadioButton1.Checked = True
                TextBox7.Text = fl_Afi(fl_CurSeparated)
            Else
                RadioButton2.Checked = True
                TextBox1.Text = fl_D(fl_CurSeparated)
            End If
        End If

        ' The ceiling distance can be edited only while the first fire is being entered.
        If fl_CurSeparated = 1 Then TextBox8.Enabled = True Else TextBox8.Enabled = False

        message = T.T("Continue")
        butNext.Text = message
        message = ""
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled except on shutdown, a task-manager close or application exit. A close
        ' by the user goes to ExitAll, and any other close reason leaves the form open.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        ' A user close is routed to ExitAll; every other cancelled close just re-shows the form.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub
    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        relatorio2()
    End Sub
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        ' Marks unsaved changes under one of three flags, chosen by mode: several fires, the
        ' QfuncT mode, or user input.
        If fl_NumSeparated > 1 Then
            fl_SaveAsMultiple = True
        ElseIf QfuncT = True Then
            fl_SaveAsQfunct_Changes = True
        Else
            fl_SaveAsUser_Changes = True
        End If

        ' Enables the panel for the chosen input mode and clears the other mode's box, so only one
        ' size value ever reaches Continue.
        If RadioButton1.Checked = True Then
            Panel1.Enabled = True
            Panel2.Enabled = False
            TextBox1.Text = ""
        Else
            Panel1.Enabled = False
            Panel2.Enabled = True
            TextBox7.Text = ""
        End If
    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        ' The shared title stays set to the warning text afterwards, so later message boxes reuse
        ' it.
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim response As DialogResult = Dialog4.ShowDialog()
        ' Only Yes restarts the calculation.
        If response <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        Else
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub
    Private Sub fl_Utilizador2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Control for textboxes
        ValidateTextBoxs(Me)
    End Sub
    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        ' Same change flags as the radio buttons; clearing the text in code, as the Activated
        ' handler does, also sets them.
        If fl_NumSeparated > 1 Then
            fl_SaveAsMultiple = True
        ElseIf QfuncT = True Then
            fl_SaveAsQfunct_Changes = True
        Else
            fl_SaveAsUser_Changes = True
        End If
    End Sub
    Private Sub TextBox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        If fl_NumSeparated > 1 Then
            fl_SaveAsMultiple = True
        ElseIf QfuncT = True Then
            fl_SaveAsQfunct_Changes = True
        Else
            fl_SaveAsUser_Changes = True
        End If
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If fl_NumSeparated > 1 Then
            fl_SaveAsMultiple = True
        ElseIf QfuncT = True Then
            fl_SaveAsQfunct_Changes = True
        Else
            fl_SaveAsUser_Changes = True
        End If
    End Sub
End Class
