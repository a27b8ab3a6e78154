' Collects the value r for a flame that reaches the compartment ceiling and stores it in fl_r for
' the current separated fire. With a single fire, confirming offers to save the thermal data,
' derives the critical temperature or time, and starts the localized mechanical response. With
' several fires, it marks that fire as defined and returns to fl_Multiplos. The state shared with
' the other forms is fl_CurSeparated, fl_NumSeparated, fl_Definido, fl_r, the save-change flags
' and the global message and title strings.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class fl_AtingeTecto
    Public Gravou_User As Boolean
    Public Gravou_RHR As Boolean
    ' Separated fire whose r is currently in TextBox1; 0 when the form was hidden.
    Private fogoMostrado As Integer = 0

#Region "Validação TextBoxes"
    ''' <summary>
    ''' Shows a single warning if any text box on the form or in its nested containers fails
    ''' TextValueValid, then clears the shared message and returns False.
    ''' </summary>
    Private Function CheckValues() As Boolean
        message = ""

        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            ''diz se ha algum erro e mostra qual esta mal.
            MsgBox(message, MsgBoxStyle.Exclamation)
            '' apos o OK o Errors é reinicializado
            message = ""

            Return False

        End If

        Return True
    End Function

    ''' <summary>
    ''' Recurses only into GroupBox and Panel containers. It keeps scanning after a failure, so
    ''' every invalid box is selected in turn and the last one found keeps the focus.
    ''' </summary>
    Private Function HasInvalidValue(All As Object) As Boolean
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
    ''' Runs once, from Load. Calling it again would attach TextChangedEvent a second time, so each
    ''' text box would then run its check twice per change.
    ''' </summary>
    Private Sub ValidateTextBoxs(All As Object)
        For Each c As Control In All.Controls
            If TypeOf c Is TextBox Then

                AddHandler c.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                ValidateTextBoxs(c)
            End If

        Next
    End Sub

    Private Sub TextChangedEvent(sender As System.Object, e As EventArgs)

        message = ""

        ' Accepts a decimal comma by turning "2,5" into "2.5". Val later reads only a period as
        ' the decimal point, so Val("2,5") would give 2. Assigning Text raises TextChanged again,
        ' but no comma is left, so it does not repeat. The caret is moved to the end because the
        ' assignment resets it.
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")

        TextValueOk(sender, message)
    End Sub




#End Region

    Private Sub fl_AtingeTecto_Activated(sender As Object, e As EventArgs) Handles Me.Activated, Me.VisibleChanged
        ' Mono without a window manager raises no Activated when the window is shown.
        If Not Visible Then Exit Sub
        ' The save menu item is offered only for a single fire. With several fires, saving is
        ' driven from fl_Multiplos.
        If fl_NumSeparated = 1 Then
            ToolStripMenuItem1.Visible = True
            ToolStripSeparator2.Visible = True
        Else
            ToolStripMenuItem1.Visible = False
            ToolStripSeparator2.Visible = False
        End If

        message = T.T("Flame impacts ceiling of compartment")
        If fl_NumSeparated = fl_CurSeparated And fl_NumSeparated = 1 Then
            Me.Text = message
        Else
            ' Moves fl_CurSeparated forward to the first fire, starting from the current one,
            ' whose flame reaches the ceiling. For example, if the current fire is 2 and only fire
            ' 3 qualifies, the form edits fire 3.
            Do Until fl_ChamaAtingeTecto(fl_CurSeparated)
                fl_CurSeparated += 1
            Loop
            message = message & T.T(" - Separated fire ") & fl_CurSeparated
            Me.Text = message
            ' Clears the box only when the fire changes, so re-activating the same fire keeps the
            ' typed text. Because fogoMostrado is reset to 0 on hide, the first show after hiding
            ' always clears the box. The stored r is then reloaded below if the fire is already
            ' defined.
            If fl_CurSeparated <> fogoMostrado Then TextBox1.Text = ""
            fogoMostrado = fl_CurSeparated
        End If

        If 1 = fl_NumSeparated Then
            message = T.T("Calculate")
            butNext.Text = message
        Else
            message = T.T("Ok")
            butNext.Text = message
            If fl_Definido(fl_CurSeparated) Then
                TextBox1.Text = fl_r(fl_CurSeparated)
            End If
        End If

        message = ""
    End Sub

    ''' <summary>
    ''' Returns False when the dialog is cancelled, because the return value is never set. Otherwise
    ''' the writer chosen by QfuncT gives the result.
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
                If QfuncT Then
                    SaveAs = fl_SaveAsQfunct(.FileName, True, TextBox1.Text)
                Else
                    SaveAs = fl_SaveAsUser(.FileName, True, TextBox1.Text)
                End If
            End If
        End With

    End Function


    ''' <summary>
    ''' Shares the VisibleChanged event with the Activated handler. Resetting fogoMostrado here
    ''' makes the next showing treat its fire as new.
    ''' </summary>
    Private Sub fl_AtingeTecto_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            PictureBox1.Image = My.Resources.fl4
        Else
            fogoMostrado = 0
        End If

    End Sub

    Private Sub Command4_Click(sender As System.Object, e As EventArgs) Handles butNext.Click
        Dim mudou As Boolean
        Dim resposta As DialogResult

        If Not CheckValues() Then Exit Sub

        message = ""

        If TextBox1.Text = "" Then
            message = T.T("Enter r!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        Else
            ' Stored before any branch, so in the multiple-fire case the value is kept even though
            ' no calculation runs here.
            fl_r(fl_CurSeparated) = Val(TextBox1.Text)
        End If

        If fl_NumSeparated = 1 Then
            If QfuncT Then
                mudou = fl_SaveAsQfunct_Changes
            Else
                mudou = fl_SaveAsUser_Changes
            End If
            If mudou = True Then
                message = T.T("Do you wish to save thermal data?")
                Dialog4.Label1.Text = message
                Dialog4.Text = title

                resposta = Dialog4.ShowDialog()

                If resposta = Global.System.Windows.Forms.DialogResult.Yes Then
                    ' A cancelled or failed save stops the calculation. The user stays on this
                    ' form with the change flag still set.
                    If Not SaveAs() Then
                        Exit Sub
                    End If
                Else

                    ' Declining clears the change flag, so the save question is not repeated on
                    ' the next Calculate.
                    If QfuncT Then
                        fl_SaveAsQfunct_Changes = False
                    Else
                        fl_SaveAsUser_Changes = False
                    End If

                End If
            End If
            message = ""
        Else
            ' With several fires, the value only marks this fire as defined and hands control back
            ' to fl_Multiplos.
            Me.Hide()

            fl_Definido(fl_CurSeparated) = True
            fl_Multiplos.UpdateInfo()
            fl_Multiplos.Show()
            fl_Multiplos.BringToFront()
            fl_Multiplos.Focus()

            Exit Sub
        End If

        ' Cleared here because the calculations below may set fl_HFlag, fl_HFlagContinue and
        ' message.
        fl_HFlag = False
        fl_HFlagContinue = False
        message = ""


        ' Chooses whether temperature is derived from time or the reverse, and uses the protected
        ' or unprotected functions. For example, unprotected with calctemp set computes
        ' CTemperature from tempo_critico.
        If Not protecção And (opção7 Or calctemp) Then CTemperature = fl_temperaturasprot(tempo_critico)
        If Not protecção And (opção8 Or calctempo) Then tempo_critico = fl_temposprot(CTemperature)
        If protecção And (opção7 Or calctemp) Then CTemperature = fl_temperaturaprot(tempo_critico)
        If protecção And (opção8 Or calctempo) Then tempo_critico = fl_tempoprot(CTemperature)

        ' A non-empty message from those calculations means they failed, so no results are drawn.
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        ' If fl_HFlag was raised and the user did not choose to continue, the form stays open for
        ' a new r.
        If fl_HFlag And Not fl_HFlagContinue Then Exit Sub
        Me.Hide()
        'draw graphic

        Curvas.CalcMechanicResponse(clsTeste.enumMechanicResponseType.Localized)

    End Sub

    ''' <summary>
    ''' Returns to whichever input form matches the thermal mode, QfuncT or user data.
    ''' </summary>
    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        If QfuncT Then
            fl_Utilizador2.Show()
            fl_Utilizador2.BringToFront()
        Else
            fl_Incêndio.Show()
            fl_Incêndio.BringToFront()
        End If
        Me.Hide()
    End Sub


    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled except on shutdown, a task-manager close or application exit, so the
        ' form is never destroyed otherwise. A user close goes through ExitAll, and any other close
        ' reason just leaves the form shown.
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

    Private Sub fl_AtingeTecto_Load(sender As Object, e As EventArgs) Handles Me.Load
        ValidateTextBoxs(Me)
    End Sub

    ''' <summary>
    ''' This also overwrites the global title with "Warning", which later message boxes reuse.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim resposta As DialogResult
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title

        resposta = Dialog4.ShowDialog()

        If resposta <> Global.System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        Else
            reiniciarTUDO()
            Curvas.Hide()
            Curvas.Hide()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub


    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' vaiSair stays True only while the About dialog is open and this form is hidden.
        vaiSair = True
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.BringToFront()
        Me.Focus()
        vaiSair = False

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        ExitAll()

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        SaveAs()
    End Sub


    ''' <summary>
    ''' Also fires when Activated assigns TextBox1.Text, so displaying a stored or cleared value
    ''' counts as a change. With several fires, only fl_SaveAsMultiple is flagged.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If fl_NumSeparated > 1 Then
            fl_SaveAsMultiple = True
            Exit Sub
        End If
        If QfuncT Then
            fl_SaveAsQfunct_Changes = True ' porque mudou algo, ja pode guardar
        Else
            fl_SaveAsUser_Changes = True ' porque mudou algo, ja pode guardar
        End If

    End Sub

End Class
