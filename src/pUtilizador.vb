Imports System.IO

''' <summary>
''' Parametric fire from parameters typed directly: TextBox1 t_lim (min), TextBox2 A_t (m²),
''' TextBox3 A_f (m²), TextBox4 b (J/m²s^½K), TextBox5 O (m^½) and TextBox6 q_f,d (MJ/m²).
''' Calculate heats the steel and shows resParametrica.
''' </summary>
Public Class pUtilizador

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
        Dim invalid As Boolean = False
        ' Only TextBox controls are checked, and only GroupBox and Panel containers are entered.
        ' All invalid boxes are flagged, and focus ends on the last one.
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

    Private Sub ValidateTextBoxs(ByVal All As Object)
        For Each c As Control In All.Controls
            If TypeOf c Is TextBox Then
                ' Load calls this once, so each TextBox gets a single handler.
                AddHandler c.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                ValidateTextBoxs(c)
            End If
        Next
    End Sub

    Private Sub TextChangedEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        message = ""
        ' Any edit marks the user parameters as unsaved for Command3_Click and Open.
        p_SaveAsUser_Changes = True
        If sender.text.contains(",") Then
            ' Val stops at a comma, so "1,5" would read as 1. Replacing it re-raises this handler,
            ' which then finds no comma and leaves the caret at the end.
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub
#End Region

    Private Sub pUtilizador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateTextBoxs(Me)
    End Sub

    ''' <summary>
    ''' Checks the six fields and keeps them in p_tlim, p_areat, p_areaf, p_b, p_O and p_qfd, then
    ''' sets p_qtd and p_tmax. Returns "" or the message for the first field refused.
    ''' </summary>
    Public Function GuardarParametros() As String
        ' Fields are checked in this order, and the first one refused stops the loop and gets the
        ' focus.
        Dim caixas() As TextBox = {TextBox1, TextBox3, TextBox2, TextBox4, TextBox5, TextBox6}
        Dim nomes() As Label = {Label1, Label2, Label3, Label4, Label5, Label6}
        For i As Integer = 0 To 5
            ' Val returns 0 for blank or non-numeric text, so empty, zero and negative values are
            ' all refused here.
            If Val(caixas(i).Text) <= 0 Then
                caixas(i).Focus()
                Return T.T("Please enter: ") & nomes(i).Text
            End If
        Next
        ' The floor area must be strictly smaller than the total area. For example, A_f = 100 with
        ' A_t = 100 is refused.
        If Val(TextBox3.Text) >= Val(TextBox2.Text) Then
            TextBox3.Focus()
            Return T.T("The floor area must be smaller than the total area of the enclosure!")
        End If
        ' The t_lim is typed in minutes and stored in hours. For example, 30 min gives 0.5 h.
        p_tlim = Val(TextBox1.Text) / 60
        p_areat = Val(TextBox2.Text)
        p_areaf = Val(TextBox3.Text)
        p_b = Val(TextBox4.Text)
        p_O = Val(TextBox5.Text)
        p_qfd = Val(TextBox6.Text)
        ' This runs only after all six shared values are stored. The final limit check returns ""
        ' or its message to the caller.
        p_CalcUtilizador()
        Return p_VerificarLimites()
    End Function

    ''' <summary>
    ''' Reads a file written by p_SaveAsUser. Returns True only after the whole file has been
    ''' read.
    ''' </summary>
    Public Function Open(ByVal Filename As String) As Boolean
        Try
            ' An empty name returns False without any message.
            If (Filename <> "") Then
                Using sr As New StreamReader(Filename, System.Text.Encoding.Default)
                    Dim Line As String = sr.ReadLine
                    ' The header is compared in lower case. An empty file makes ReadLine return
                    ' Nothing, and the resulting exception lands in the Catch below.
                    If Line.ToLower <> "#parametric curve userdefined 1.0" Then
                        err_message = T.T("Invalid thermal file!")
                        MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
                        ' Exit Try skips the reading and leaves through Using, which closes the
                        ' reader, so the function returns False.
                        Exit Try
                    End If
                    ' The second line holds six tab-separated fields in the order t_lim, A_t, A_f,
                    ' b, O, q_f,d. Fewer fields raise an index exception that the Catch reports.
                    Dim p() As String = sr.ReadLine.Split(vbTab)
                    TextBox1.Text = p(0)
                    TextBox2.Text = p(1)
                    TextBox3.Text = p(2)
                    TextBox4.Text = p(3)
                    TextBox5.Text = p(4)
                    TextBox6.Text = p(5)
                    ' These flags are set only on a successful read.
                    utilizador = True
                    paramétricas = True
                    ' Filling the boxes can raise TextChangedEvent, which sets the flag. It is
                    ' cleared last so that a freshly opened file counts as saved.
                    p_SaveAsUser_Changes = False
                    Return True
                End Using
            End If
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to open the file.") & vbCrLf & vbCrLf & T.T("The file is corrupted or it is not a valid compartment file!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Return False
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
                ' The function returns p_SaveAsUser's result. A cancelled dialog leaves it False.
                SaveAs = p_SaveAsUser(.FileName)
            End If
        End With
    End Function

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' The order is: numeric validity, then field checks and storing, then the optional save,
        ' then the calculation. A refusal at any step stops the rest.
        If Not CheckValues() Then Exit Sub
        message = GuardarParametros()
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        If p_SaveAsUser_Changes Then
            message = T.T("Do you wish to save thermal data?")
            Dialog4.Label1.Text = message
            Dialog4.Text = title
            If Dialog4.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                ' A cancelled or failed save leaves the flag set and skips the calculation.
                If Not SaveAs() Then Exit Sub
            Else
                ' Declining the save clears the flag, so the prompt does not return until the next
                ' edit.
                p_SaveAsUser_Changes = False
            End If
            message = ""
        End If

        p_Calcular(Me)
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Hide()
        ' Going back returns to Curvas, not to a compartment screen.
        Curvas.Show()
        Curvas.BringToFront()
    End Sub

#Region "Menu"
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveAs()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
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
        ' The reset happens only after a Yes. Then the start menu replaces this form.
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only shutdown, Task Manager, or an exit under way lets the form close. The rest are
        ' cancelled so the instance survives.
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
#End Region

End Class
