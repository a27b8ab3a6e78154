''' <summary>
''' Single localised fire whose flame does not reach the ceiling (EN 1991-1-2, Annex C, C.2): the
''' member is on the flame axis at height z, heated by the plume temperature of Heskestad
''' (tetafogolocal through tetagaz, Curvas.Option6).
''' </summary>
Public Class fl_nAtingeTecto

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
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub
#End Region

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the caption and the button text are
    ''' translated again every time it comes to the front.
    ''' </summary>
    Private Sub fl_nAtingeTecto_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Only a single fire comes here: with several fires a flame below the ceiling is left out
        ' of the calculation (fl_Utilizador2).
        Me.Text = T.T("Flame doesn't impact the ceiling of compartment")
        butNext.Text = T.T("Calculate")
        message = ""
    End Sub

    ''' <summary>
    ''' The result stays False unless the dialog is confirmed and the save call succeeds.
    ''' </summary>
    Public Function SaveAs() As Boolean

        ' The dialog starts in My Documents with the .thermal filter selected. QfuncT picks which
        ' writer gets the path and the z text. A cancelled dialog leaves the function's implicit
        ' result, False.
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
                    SaveAs = fl_SaveAsQfunct(.FileName, False, TextBox1.Text)
                Else
                    SaveAs = fl_SaveAsUser(.FileName, False, TextBox1.Text)
                End If
            End If
        End With

    End Function

    ''' <summary>
    ''' The steps run in a fixed order: number check, z check, store fl_z, offer to save changed
    ''' thermal data, reset the run state, work out the critical value, then hide the form and start
    ''' the localised mechanical calculation. Any refusal exits before Curvas is called.
    ''' </summary>
    Private Sub Command4_Click(sender As System.Object, e As EventArgs) Handles butNext.Click
        Dim mudou As Boolean
        Dim resposta As DialogResult

        If Not CheckValues() Then Exit Sub

        message = ""

        ' Val("") is 0, so an empty box is refused along with zero and negative heights.
        If Val(TextBox1.Text) <= 0 Then
            message = T.T("Enter z!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If
        ' TextChangedEvent turns commas into dots, so Val reads the decimal part in any culture.
        fl_z = Val(TextBox1.Text)

        If QfuncT Then
            mudou = fl_SaveAsQfunct_Changes
        Else
            mudou = fl_SaveAsUser_Changes
        End If
        ' If the user answers Yes but cancels the file dialog, the run stops. No clears the
        ' matching change flag, so the question comes back only after TextBox1 is edited again.
        If mudou Then
            message = T.T("Do you wish to save thermal data?")
            Dialog4.Label1.Text = message
            Dialog4.Text = title

            resposta = Dialog4.ShowDialog()

            If resposta = Global.System.Windows.Forms.DialogResult.Yes Then
                If Not SaveAs() Then Exit Sub
            Else
                If QfuncT Then
                    fl_SaveAsQfunct_Changes = False
                Else
                    fl_SaveAsUser_Changes = False
                End If
            End If
        End If

        fl_HFlag = False
        fl_HFlagContinue = False
        message = ""
        ' The fire area grows again from zero in every run.
        fl_MaxAreaFlag(1) = False
        fl_Area(1) = 0

        ' The gas temperature at height z is the plume temperature (C.2), read through tetagaz.
        If Not protecção And (opção7 Or calctemp) Then CTemperature = temperaturasprot(tempo_critico)
        If Not protecção And (opção8 Or calctempo) Then tempo_critico = temposprot(CTemperature)
        If protecção And (opção7 Or calctemp) Then CTemperature = temperaturaprot(tempo_critico)
        If protecção And (opção8 Or calctempo) Then tempo_critico = tempoprot(CTemperature)

        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        ' The form is hidden before Curvas runs the localised response, so only Curvas stays on
        ' screen.
        Me.Hide()

        Curvas.CalcMechanicResponse(clsTeste.enumMechanicResponseType.Localized)

    End Sub

    ''' <summary>
    ''' Goes back to the form that led here: fl_Utilizador2 when QfuncT, fl_Incêndio otherwise.
    ''' Nothing typed here is stored.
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
        ' form is otherwise never destroyed; a user close goes through ExitAll.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        Me.Show()
        Me.Focus()
        ' Any other reason, such as the owner closing, only brings the form back.
        If e.CloseReason = CloseReason.UserClosing Then ExitAll()
    End Sub

    Private Sub fl_nAtingeTecto_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load runs once per instance, so each TextBox gets one TextChangedEvent handler.
        ValidateTextBoxs(Me)
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title

        ' Any answer but Yes keeps all data as it is.
        If Dialog4.ShowDialog() <> Global.System.Windows.Forms.DialogResult.Yes Then Exit Sub

        reiniciarTUDO()
        Curvas.Hide()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' vaiSair stays True while About is modal and until this form is shown again. pCamadas,
        ' for one, skips its VisibleChanged refresh while it is True.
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
    ''' Every edit of z marks the thermal data of the current route as changed. Command4_Click reads
    ''' that flag to offer a save.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If QfuncT Then
            fl_SaveAsQfunct_Changes = True
        Else
            fl_SaveAsUser_Changes = True
        End If
    End Sub

End Class
