''' <summary>
''' Dialog where the user either enters a fire-protection material thickness or a maximum fire
''' resistance time, then hands that choice to the Curvas form. Command3 validates the visible
''' field, writes the shared values espCalcular, esp_prot or espTempoResist and teorHumidade, sets
''' Curvas' label and button, shows Curvas and hides itself. Command2 goes back to revTemperatura
''' instead. Showing the dialog re-checks calctemp, which can lock it to thickness mode, and a
''' shared text handler keeps both fields numeric.
''' </summary>
Public Class dlgEspessura

    ''' <summary>
    ''' Shared by both radio buttons: the checked option is made bold, and only its label and field
    ''' trio stays visible (Label2, Text1 and Label3 for thickness; Label16, TextBox1 and Label17
    ''' for time).
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged


        ' Alternar entre opções databox e radiobutton
        If RadioButton1.Checked = True Then
            RadioButton1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RadioButton2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Label2.Visible = True
            Text1.Visible = True
            Label3.Visible = True
            Label16.Visible = False
            TextBox1.Visible = False
            Label17.Visible = False

        Else

            RadioButton2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RadioButton1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Label2.Visible = False
            Text1.Visible = False
            Label3.Visible = False
            Label16.Visible = True
            TextBox1.Visible = True
            Label17.Visible = True

        End If

    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' message is shared, so it is cleared first, or an old error would still block this click.
        message = ""

        Dim wCurva As Curvas

        If RadioButton1.Checked Then
            ' Val gives 0 for "0" and for non-numeric text, so such input is cleared and then
            ' reported as missing.
            If Val(Text1.Text) = 0 Then Text1.Text = ""
            If Text1.Text = "" Then message = T.T("Please enter a protection material thickness!")

            ' This runs after the empty check, and Val("") is 0, so for an empty field this
            ' message is the one shown; "0.005" is also rejected and cleared.
            If Val(Text1.Text) < 0.01 Then
                message = T.T("Fire protection material thickness must be at least 0,01 mm!")
                Text1.Text = ""
            End If
        Else
            If Val(TextBox1.Text) = 0 Then TextBox1.Text = ""
            If TextBox1.Text = "" Then message = T.T("Please enter the maximum fire resistance time!")

            ' Only the upper limit is checked here: "300" is rejected and cleared, while "90"
            ' passes.
            If Val(TextBox1.Text) > 240 Then
                message = T.T("Maximum fire resistance time = 240 minutes")
                TextBox1.Text = ""
            End If
        End If

        If message <> "" Then
            MsgBox(message, vbExclamation, title)
        Else

            wCurva = Curvas
            ' Curvas offers the moisture delay only for a moisture content other than 0.
            teorHumidade = revTemp(4, 0)

            If RadioButton1.Checked Then
                ' espCalcular False tells the next steps that the thickness is given.
                espCalcular = False
                ' Millimetres to metres: "25" becomes 0.025.
                esp_prot = Val(Text1.Text) / 1000
                wCurva.Label4.Text = revTemperatura.TextBox1.Text & T.T(" with a thickness of ") & Text1.Text & " mm"
            Else
                espCalcular = True
                ' Minutes to seconds: "90" becomes 5400, and the label below divides by 60 again
                ' to show "90 min".
                espTempoResist = Val(TextBox1.Text) * 60
                wCurva.Label4.Text = T.T("   Fire resistance time:   ")
                wCurva.Label4.Text += espTempoResist / 60 & " min"

            End If

            wCurva.Command4.Text = T.T("Calculate")

            wCurva.Show()
            wCurva = Nothing

            ' The dialog is hidden, not closed, so it can be shown again and VisibleChanged runs
            ' again.
            Me.Hide()
        End If

    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click

        revTemperatura.Show()

        Me.Hide()
    End Sub

    'mostra a fechar o programa
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Closing is cancelled except on shutdown, a task-manager close or application exit, and the
        ' dialog stays open. Only a user close goes on to ExitAll.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        ' Every other close is cancelled, so the form is never disposed by a close here.
        e.Cancel = True

        ' Only a close by the user goes on to ExitAll; other cancelled closes just bring the
        ' dialog back.
        If e.CloseReason = CloseReason.UserClosing Then

            Me.Show()
            Me.Focus() ' focus the *UI*
            ExitAll()

        Else
            Me.Show()
            Me.Focus() ' focus the *UI*
        End If
    End Sub

    ''' <summary>
    ''' Runs on every Show and Hide. When calctemp is set, thickness mode is forced and the time
    ''' option is disabled; otherwise the time option is enabled again but the current choice is
    ''' kept.
    ''' </summary>
    Private Sub dlgEspessura_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged


        ' Enable/disable radiobuttons 'Calculate temp or thickness'

        If calctemp Then
            RadioButton1.Checked = True
            RadioButton2.Enabled = False
        Else
            RadioButton2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Handles both fields through the late-bound sender. A comma becomes a dot, so "12,5" turns
    ''' into "12.5", which Val reads. The caret then moves to the end. Setting Text raises this
    ''' event again for the new text.
    ''' </summary>
    Private Sub Text1_TextChanged(sender As Object, e As EventArgs) Handles Text1.TextChanged, TextBox1.TextChanged

        message = ""

        If sender.text.contains(",") Then

            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)

        End If

        If Not IsNumeric(sender.Text) And sender.Text <> "" And sender.text <> "." Then
            message = T.T("Please enter a number!")
            MsgBox(message, vbExclamation, title)
            sender.Text = ""
        End If

        ' A lone "." becomes "0." so the user can go on typing a decimal.
        If sender.text = "." Then
            sender.text = "0."
            sender.SelectionStart = Len(sender.text)

        End If


    End Sub

    Private Sub dlgEspessura_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
