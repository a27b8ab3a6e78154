''' <summary>
''' Collects up to three height/width pairs for the openings of one wall of the compartment, where
''' the form's own Text has to match one of items 2 to 5 of pCompartimento.ComboBox1 to pick the
''' wall. On load, every text box, including those nested in group boxes and panels, gets a
''' TextChanged handler that turns commas into points. When the form becomes visible, the boxes are
''' refilled from the matching p_Aberturas slot. Command3 checks the values, moves the filled pairs
''' to the front, stores them with their count, and returns to pCompartimento. All data passes
''' through shared globals such as message, title, p_altura and p_Aberturas rather than through
''' parameters.
''' </summary>
Public Class pAberturas

    ''' <summary>
    ''' Returns False after showing a single warning when any text box fails TextValueValid, and
    ''' clears message afterwards so the next check starts from an empty string.
    ''' </summary>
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
    ''' Walks the control tree depth first and does not stop at the first bad box, so every invalid
    ''' box is selected in turn and the last one visited ends up with focus; the result is True if
    ''' any box at any depth failed.
    ''' </summary>
    Private Function HasInvalidValue(ByVal All) As Boolean
        Dim invalid As Boolean = False
        For Each ctrl As Control In All.controls
            If TypeOf ctrl Is TextBox Then
                If TextValueValid(ctrl) = False Then
                    invalid = True
                    ctrl.Select()
                    ctrl.Focus()
                End If
            End If
            ' Group boxes and panels are searched recursively, so text boxes nested inside them
            ' are checked as well.
            If TypeOf ctrl Is GroupBox Or TypeOf ctrl Is Panel Then
                If HasInvalidValue(ctrl) Then invalid = True
            End If
        Next
        Return invalid
    End Function

    ''' <summary>
    ''' Attaches TextChangedEvent to text boxes at every nesting level; it is called once from Load,
    ''' and the form is hidden instead of closed, so each box gets a single handler.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All)
        For Each ctrl As Control In All.Controls
            If TypeOf ctrl Is TextBox Then
                AddHandler ctrl.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf ctrl Is GroupBox Or TypeOf ctrl Is Panel Then
                ' A container is searched if it is either visible or enabled, so only one that is
                ' both hidden and disabled is skipped.
                If ctrl.Visible Or ctrl.Enabled Then ValidateTextBoxs(ctrl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on every edit of any attached box and marks p_SaveAsCurva_Changes so that the change is
    ''' recorded even when the value is later rejected.
    ''' </summary>
    Private Sub TextChangedEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        message = ""
        p_SaveAsCurva_Changes = True
        ' Setting Text inside its own TextChanged handler raises the event again; the second pass
        ' finds no comma, so the recursion stops after one round.
        If sender.text.contains(",") Then 'correçao
            sender.text = sender.text.replace(",", ".")
            ' Replacing the text resets the caret, so it is put back at the end to let typing
            ' continue; for example, "2,5" becomes "2.5" with the caret after the 5.
            sender.selectionstart = Len(sender.text)
        End If

        ' The message is prepared before TextValueOk is called, so that call has the warning text
        ' available for this box.
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)

    End Sub

    ''' <summary>
    ''' Goes back to pCompartimento without storing anything, so edits made here are dropped; they
    ''' are reloaded from p_Aberturas the next time the form is shown.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        'Back to Stage "Compartimento"
        pCompartimento.Show()
        pCompartimento.BringToFront()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Validates and stores the openings for the wall named by the form's Text; any failed check
    ''' leaves p_Aberturas and the pCompartimento labels unchanged.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        'delete all data already calculated an start new calculation
        Dim hh As Double
        Dim message1 As String

        If CheckValues() = False Then 'correçao
            Exit Sub
        End If

        message = ""
        ' A dimension of exactly "0" is treated as empty, so a pair set to zero counts as no
        ' opening; text such as "0.0" is kept as it is.
        If TextBox1.Text = "0" Then TextBox1.Text = ""
        If TextBox3.Text = "0" Then TextBox3.Text = ""
        If TextBox5.Text = "0" Then TextBox5.Text = ""
        If TextBox2.Text = "0" Then TextBox2.Text = ""
        If TextBox4.Text = "0" Then TextBox4.Text = ""
        If TextBox6.Text = "0" Then TextBox6.Text = ""
        message = ""
        If message = "" Then
            ' Each opening needs both values or neither, and the checks run in order 1, 2, 3, so
            ' only the first incomplete pair is reported, and a non-empty message skips everything
            ' below.
            If TextBox1.Text = "" And TextBox2.Text <> "" Then
                message = T.T("Please enter height of opening 1 (h1)")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
            ElseIf TextBox1.Text <> "" And TextBox2.Text = "" Then
                message = T.T("Please enter width of opening 1 (b1)")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
            End If
        End If
        If message = "" Then
            If TextBox3.Text = "" And TextBox4.Text <> "" Then
                message = T.T("Please enter height of opening 2 (h2)")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
            ElseIf TextBox3.Text <> "" And TextBox4.Text = "" Then
                message = T.T("Please enter width of opening 2 (b2)")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
            End If
        End If
        If message = "" Then
            If TextBox5.Text = "" And TextBox6.Text <> "" Then
                message = T.T("Please enter height of opening 3 (h3)")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
            ElseIf TextBox5.Text <> "" And TextBox6.Text = "" Then
                message = T.T("Please enter width of opening 3 (h3)")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
            End If
        End If

        'aviso !
        If message = "" Then
            ' The wall width depends on which ComboBox1 item matches the form's Text: items 2 and
            ' 4 use p_largura and items 3 and 5 use p_comprimento; with no match, hh stays 0 and
            ' any positive width fails the width check.
            hh = 0
            message1 = Text
            If message1 = pCompartimento.ComboBox1.Items.Item(2).ToString() Then
                hh = p_largura
            ElseIf message1 = pCompartimento.ComboBox1.Items.Item(3).ToString() Then
                hh = p_comprimento
            ElseIf message1 = pCompartimento.ComboBox1.Items.Item(4).ToString() Then
                hh = p_largura
            ElseIf message1 = pCompartimento.ComboBox1.Items.Item(5).ToString() Then
                hh = p_comprimento
            End If

            ' These checks overwrite message one after another, so when several fail only the last
            ' one is shown; Val of an empty box is 0, which always passes.
            If Val(TextBox1.Text) > p_altura Then message = T.T("The height of opening 1 is greater than the compartment height!")
            If Val(TextBox3.Text) > p_altura Then message = T.T("The height of opening 2 is greater than the compartment height!")
            If Val(TextBox5.Text) > p_altura Then message = T.T("The height of opening 3 is greater than the compartment height!")
            ' The sum of all three widths is compared with the wall, e.g. widths 2 + 1.5 + 2 = 5.5
            ' against p_largura = 5 fails and nothing is saved.
            If Val(TextBox2.Text) + Val(TextBox4.Text) + Val(TextBox6.Text) > hh Then message = T.T("The width of the openings is greater than the width of the wall!")
            If message <> "" Then
                MsgBox(message, MsgBoxStyle.Exclamation, title)
                Exit Sub
            End If
            '
            'altera array para o formato padrao
            '
            If TextBox1.Text = "" Then
                ' With the first pair empty, the filled pairs are shifted up so that the stored
                ' openings always sit in slots 1, then 2, then 3, with no gaps, and
                ' p_aberturas_num counts them.
                If TextBox3.Text = "" Then
                    If TextBox5.Text = "" Then
                        p_aberturas_num = 0
                    Else
                        TextBox1.Text = TextBox5.Text
                        TextBox2.Text = TextBox6.Text
                        TextBox5.Text = ""
                        TextBox6.Text = ""
                        p_aberturas_num = 1
                    End If
                Else
                    If TextBox5.Text = "" Then

                        TextBox1.Text = TextBox3.Text
                        TextBox2.Text = TextBox4.Text
                        TextBox3.Text = ""
                        TextBox4.Text = ""
                        p_aberturas_num = 1

                    Else

                        ' For example, h1/b1 empty, h2/b2 = 2/1.5 and h3/b3 = 1/0.8 become h1/b1 =
                        ' 2/1.5 and h2/b2 = 1/0.8 with p_aberturas_num = 2.
                        TextBox1.Text = TextBox3.Text
                        TextBox2.Text = TextBox4.Text
                        TextBox3.Text = TextBox5.Text
                        TextBox4.Text = TextBox6.Text
                        TextBox5.Text = ""
                        TextBox6.Text = ""
                        p_aberturas_num = 2

                    End If
                End If
            Else
                ' With the first pair filled, only a gap in the second pair needs closing; a third
                ' pair is moved into the second position.
                If TextBox3.Text = "" Then
                    If TextBox5.Text = "" Then
                        p_aberturas_num = 1
                    Else
                        TextBox3.Text = TextBox5.Text
                        TextBox4.Text = TextBox6.Text
                        TextBox5.Text = ""
                        TextBox6.Text = ""
                        p_aberturas_num = 2
                    End If
                Else
                    If TextBox5.Text = "" Then
                        p_aberturas_num = 2
                    Else
                        p_aberturas_num = 3
                    End If
                End If
            End If

            '
            'salva aberturas no array Abertura()
            '

            Dim message7 As String
            ' The compacted boxes are written to p_Aberturas(1) to (4) for ComboBox items 2 to 5;
            ' Val turns the empty boxes into 0, so unused openings are stored as zero.
            message7 = Text
            If message7 = pCompartimento.ComboBox1.Items.Item(2).ToString() Then
                With p_Aberturas(1)
                    .h1 = Val(TextBox1.Text)
                    .b1 = Val(TextBox2.Text)
                    .h2 = Val(TextBox3.Text)
                    .b2 = Val(TextBox4.Text)
                    .h3 = Val(TextBox5.Text)
                    .b3 = Val(TextBox6.Text)
                End With
                ' The label holds the opening count, or stays empty when there are none; the
                ' VisibleChanged handler reads a non-empty label as meaning that this wall has
                ' stored openings.
                If p_aberturas_num <> 0 Then pCompartimento.Label23.Text = Str(p_aberturas_num).Trim Else pCompartimento.Label23.Text = ""
            ElseIf message7 = pCompartimento.ComboBox1.Items.Item(3).ToString() Then
                With p_Aberturas(2)
                    .h1 = Val(TextBox1.Text)
                    .b1 = Val(TextBox2.Text)
                    .h2 = Val(TextBox3.Text)
                    .b2 = Val(TextBox4.Text)
                    .h3 = Val(TextBox5.Text)
                    .b3 = Val(TextBox6.Text)
                End With
                If p_aberturas_num <> 0 Then pCompartimento.Label25.Text = Str(p_aberturas_num).Trim Else pCompartimento.Label25.Text = ""
            ElseIf message7 = pCompartimento.ComboBox1.Items.Item(4).ToString() Then
                With p_Aberturas(3)
                    .h1 = Val(TextBox1.Text)
                    .b1 = Val(TextBox2.Text)
                    .h2 = Val(TextBox3.Text)
                    .b2 = Val(TextBox4.Text)
                    .h3 = Val(TextBox5.Text)
                    .b3 = Val(TextBox6.Text)
                End With
                If p_aberturas_num <> 0 Then pCompartimento.Label27.Text = Str(p_aberturas_num).Trim Else pCompartimento.Label27.Text = ""
            ElseIf message7 = pCompartimento.ComboBox1.Items.Item(5).ToString() Then
                With p_Aberturas(4)
                    .h1 = Val(TextBox1.Text)
                    .b1 = Val(TextBox2.Text)
                    .h2 = Val(TextBox3.Text)
                    .b2 = Val(TextBox4.Text)
                    .h3 = Val(TextBox5.Text)
                    .b3 = Val(TextBox6.Text)
                End With
                If p_aberturas_num <> 0 Then pCompartimento.Label29.Text = Str(p_aberturas_num).Trim Else pCompartimento.Label29.Text = ""
            End If

            Me.Hide()
            pCompartimento.Show()
            pCompartimento.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired up elsewhere; it leaves through
    ''' ExitAll like the Exit menu item.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'sair
        ExitAll()
    End Sub

    ''' <summary>
    ''' Load fires once per form instance, and together with the cancelled close this keeps the
    ''' TextChanged handlers from being attached twice.
    ''' </summary>
    Private Sub pAberturas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateTextBoxs(Me)
    End Sub


    ''' <summary>
    ''' Refills the six boxes each time the form is shown, unless vaiSair is set; the matching
    ''' Label23/25/27/29 decides between the stored values and empty boxes.
    ''' </summary>
    Private Sub Form24_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And vaiSair = False Then
            PictureBox1.Image = My.Resources.Resources.aberturas_en
            If Text = pCompartimento.ComboBox1.Items.Item(2) Then
                ' Str puts a leading space before a positive number, so Trim is needed; a stored 0
                ' becomes "0" and is cleared further below.
                If pCompartimento.Label23.Text <> "" Then '!!
                    TextBox1.Text = Str(p_Aberturas(1).h1).Trim
                    TextBox2.Text = Str(p_Aberturas(1).b1).Trim
                    TextBox3.Text = Str(p_Aberturas(1).h2).Trim
                    TextBox4.Text = Str(p_Aberturas(1).b2).Trim
                    TextBox5.Text = Str(p_Aberturas(1).h3).Trim
                    TextBox6.Text = Str(p_Aberturas(1).b3).Trim
                Else
                    TextBox1.Text = ""
                    TextBox2.Text = ""
                    TextBox3.Text = ""
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                    TextBox6.Text = ""
                End If
            End If
            If Text = pCompartimento.ComboBox1.Items.Item(3) Then
                If pCompartimento.Label25.Text <> "" Then '!!
                    TextBox1.Text = Str(p_Aberturas(2).h1).Trim
                    TextBox2.Text = Str(p_Aberturas(2).b1).Trim
                    TextBox3.Text = Str(p_Aberturas(2).h2).Trim
                    TextBox4.Text = Str(p_Aberturas(2).b2).Trim
                    TextBox5.Text = Str(p_Aberturas(2).h3).Trim
                    TextBox6.Text = Str(p_Aberturas(2).b3).Trim
                Else
                    TextBox1.Text = ""
                    TextBox2.Text = ""
                    TextBox3.Text = ""
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                    TextBox6.Text = ""
                End If
            End If
            If Text = pCompartimento.ComboBox1.Items.Item(4) Then
                If pCompartimento.Label27.Text <> "" Then '!!
                    TextBox1.Text = Str(p_Aberturas(3).h1).Trim
                    TextBox2.Text = Str(p_Aberturas(3).b1).Trim
                    TextBox3.Text = Str(p_Aberturas(3).h2).Trim
                    TextBox4.Text = Str(p_Aberturas(3).b2).Trim
                    TextBox5.Text = Str(p_Aberturas(3).h3).Trim
                    TextBox6.Text = Str(p_Aberturas(3).b3).Trim
                Else
                    TextBox1.Text = ""
                    TextBox2.Text = ""
                    TextBox3.Text = ""
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                    TextBox6.Text = ""
                End If
            End If
            If Text = pCompartimento.ComboBox1.Items.Item(5) Then
                If pCompartimento.Label29.Text <> "" Then '!!
                    TextBox1.Text = Str(p_Aberturas(4).h1).Trim
                    TextBox2.Text = Str(p_Aberturas(4).b1).Trim
                    TextBox3.Text = Str(p_Aberturas(4).h2).Trim
                    TextBox4.Text = Str(p_Aberturas(4).b2).Trim
                    TextBox5.Text = Str(p_Aberturas(4).h3).Trim
                    TextBox6.Text = Str(p_Aberturas(4).b3).Trim
                Else
                    TextBox1.Text = ""
                    TextBox2.Text = ""
                    TextBox3.Text = ""
                    TextBox4.Text = ""
                    TextBox5.Text = ""
                    TextBox6.Text = ""
                End If
            End If
            ' Unused openings were stored as 0, so they appear as empty boxes again instead of
            ' "0".
            If TextBox1.Text = "0" Then TextBox1.Text = ""
            If TextBox3.Text = "0" Then TextBox3.Text = ""
            If TextBox5.Text = "0" Then TextBox5.Text = ""
            If TextBox2.Text = "0" Then TextBox2.Text = ""
            If TextBox4.Text = "0" Then TextBox4.Text = ""
            If TextBox6.Text = "0" Then TextBox6.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The form is hidden while the modal About dialog is open and shown again with focus after the
    ''' dialog closes.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        'About
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Exit
        ExitAll()
    End Sub

    ''' <summary>
    ''' The close is cancelled except on shutdown, a task-manager close or application exit, so the
    ''' form instance is otherwise never disposed and is reused through Show and Hide. A close by
    ''' the user goes to ExitAll, and any other close reason just keeps the form visible.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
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
        'Report
        relatorio2()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        'start 
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        ' title is a shared global, so later MsgBox calls on this form also use this caption.
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim result As DialogResult = Dialog4.ShowDialog

        ' Only an explicit Yes goes on to reset all data. No or closing the dialog cancels.
        If result <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' Runs only after an explicit Yes; once reiniciarTUDO has run, control passes to
        ' InitialMenu and this form is hidden for later reuse.
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()

    End Sub
End Class
