Imports System.IO

''' <summary>
''' First step of the parametric fire described by its compartment: the dimensions and the
''' openings of the four walls. Items 2 to 5 of ComboBox1 are the walls' names, which pAberturas
''' matches against its own Text, and Label23, Label25, Label27 and Label29 hold their numbers of
''' openings (blank for none).
''' </summary>
Public Class pCompartimento

#Region "Validação TextBoxes"
    ''' <summary>
    ''' Returns False after one message when any TextBox in the form or its group boxes and panels
    ''' fails TextValueValid. message is then cleared.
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
    ''' Every invalid box is selected in turn, so the last one visited keeps the focus. Only
    ''' GroupBox and Panel children are entered.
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
    ''' This runs once from Load; a second call would add a second handler to each box.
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
    ''' Every edit marks the parametric data as changed. A comma becomes a period so Val reads it,
    ''' and the caret moves to the end because setting Text resets it.
    ''' </summary>
    Private Sub TextChangedEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        message = ""
        p_SaveAsCurva_Changes = True
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub
#End Region

    Private Sub pCompartimento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateTextBoxs(Me)
        ' Setting the index raises SelectedIndexChanged, which enables Command5 for item 2, a
        ' wall. A choice made earlier is kept.
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Checks the three dimensions and keeps them in p_largura, p_comprimento and p_altura. An
    ''' empty or zero field, or a compartment outside the limits of Annex A, is refused.
    ''' </summary>
    Private Function GuardarDimensoes() As Boolean
        ' Non-numeric text is refused here, before Val could silently read it as a number.
        If Not CheckValues() Then Return False
        message = ""
        ' The checks run in order and only the first failure is reported. An empty box reads as 0
        ' and is refused.
        If Val(TextBox1.Text) = 0 Then
            message = T.T("Please enter the width of the compartment!")
            TextBox1.Focus()
        ElseIf Val(TextBox2.Text) = 0 Then
            message = T.T("Please enter the length of the compartment!")
            TextBox2.Focus()
        ElseIf Val(TextBox3.Text) = 0 Then
            message = T.T("Please enter the height of the compartment!")
            TextBox3.Focus()
        ElseIf Val(TextBox1.Text) * Val(TextBox2.Text) > 500 Then
            message = T.T("The parametric curve applies to compartments up to 500 m² of floor area (EN 1991-1-2, Annex A)!")
        ElseIf Val(TextBox3.Text) > 4 Then
            message = T.T("The parametric curve applies to compartments up to 4 m high (EN 1991-1-2, Annex A)!")
        End If
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Return False
        End If
        ' The globals are written only when every check passes, so a refused entry leaves the
        ' previous values in place.
        p_largura = Val(TextBox1.Text)
        p_comprimento = Val(TextBox2.Text)
        p_altura = Val(TextBox3.Text)
        Return True
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Only the walls (items 2 to 5) have openings.
        Command5.Enabled = (ComboBox1.SelectedIndex >= 2)
    End Sub

    ''' <summary>
    ''' Opens pAberturas for the wall chosen in ComboBox1. pAberturas checks the openings against
    ''' the dimensions, so these are kept first.
    ''' </summary>
    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        ' The same index guard as the button's Enabled state, kept in case the handler is called
        ' directly.
        If ComboBox1.SelectedIndex < 2 Then Exit Sub
        If Not GuardarDimensoes() Then Exit Sub
        ' The form caption carries the chosen wall's name into pAberturas.
        pAberturas.Text = ComboBox1.Text
        Me.Hide()
        pAberturas.Show()
        pAberturas.BringToFront()
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        If Not GuardarDimensoes() Then Exit Sub
        message = ""
        ' Openings wider than a wall, or higher than the compartment, once the dimensions changed.
        For i As Integer = 1 To 4
            ' Wall i is item i+1 of ComboBox1. Walls 1 and 3 are measured against p_largura, walls
            ' 2 and 4 against p_comprimento. With a width of 4, openings of 1.5 + 1.5 + 1.2 = 4.2
            ' are refused. A later wall's message replaces an earlier one, so the last problem
            ' found is shown.
            With p_Aberturas(i)
                If .h1 > p_altura Or .h2 > p_altura Or .h3 > p_altura Then
                    message = T.T("The height of an opening of ") & ComboBox1.Items.Item(i + 1).ToString() & T.T(" is greater than the compartment height!")
                End If
                Dim comp As Double = If(i = 1 Or i = 3, p_largura, p_comprimento)
                If .b1 + .b2 + .b3 > comp Then
                    message = T.T("The width of the openings of ") & ComboBox1.Items.Item(i + 1).ToString() & T.T(" is greater than the width of the wall!")
                End If
            End With
        Next
        ' The total area of the openings is checked only when no size problem was found; a total
        ' of zero is refused.
        If message = "" And p_AreaAberturas() = 0 Then
            message = T.T("Please enter the openings of the walls! The compartment needs at least one opening.")
        End If
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If
        Me.Hide()
        pCamadas.Show()
        pCamadas.BringToFront()
    End Sub

    ''' <summary>
    ''' Going back to Curvas stores nothing.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()
    End Sub

    ''' <summary>
    ''' Reads a file written by p_SaveAsCurva into this form, pAberturas' data, pCamadas and
    ''' pIncêndio. Returns True only after the whole file has been read.
    ''' </summary>
    Public Function Open(ByVal Filename As String) As Boolean
        Try
            If (Filename <> "") Then
                Using sr As New StreamReader(Filename, System.Text.Encoding.Default)
                    Dim Line As String = sr.ReadLine
                    ' The header must be "#parametric curve 1.0" in any case. Exit Try skips to
                    ' Return False. An empty file makes Line Nothing, and the exception from
                    ' ToLower lands in the Catch.
                    If Line.ToLower <> "#parametric curve 1.0" Then
                        err_message = T.T("Invalid thermal file!")
                        MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
                        Exit Try
                    End If
                    Dim p() As String

                    p = sr.ReadLine.Split(vbTab)
                    TextBox1.Text = p(0)
                    TextBox2.Text = p(1)
                    TextBox3.Text = p(2)
                    p_largura = Val(p(0))
                    p_comprimento = Val(p(1))
                    p_altura = Val(p(2))

                    ' The next four lines are one per wall: the count shown in the label, then
                    ' height and width of three openings. contagem(0) is unused.
                    Dim contagem(4) As String
                    For i As Integer = 1 To 4
                        p = sr.ReadLine.Split(vbTab)
                        contagem(i) = p(0)
                        With p_Aberturas(i)
                            .h1 = Val(p(1))
                            .b1 = Val(p(2))
                            .h2 = Val(p(3))
                            .b2 = Val(p(4))
                            .h3 = Val(p(5))
                            .b3 = Val(p(6))
                        End With
                    Next
                    Label23.Text = contagem(1)
                    Label25.Text = contagem(2)
                    Label27.Text = contagem(3)
                    Label29.Text = contagem(4)

                    ' Twelve lines follow, one per lining row: material, then the four properties.
                    With pCamadas
                        For fila As Integer = 1 To 12
                            p = sr.ReadLine.Split(vbTab)
                            ' The material goes first: picking a listed material fills its
                            ' properties, which the saved values then replace.
                            .Material(fila).Text = p(0)
                            For k As Integer = 1 To 4
                                .Propriedade(fila, k).Text = p(k)
                            Next
                        Next
                        ' The rows are copied into p_Camadas without VerificarCamadas, so
                        ' incomplete layers load as they were saved.
                        .GuardarCamadas()
                    End With

                    ' pIncêndio reads twelve lines: one of two radio states and TextBox13, one of
                    ' occupancy fields, then ten of options. The whole file is 1 + 1 + 4 + 12 + 12
                    ' = 30 lines, and a missing line throws into the Catch.
                    With pIncêndio
                        p = sr.ReadLine.Split(vbTab)
                        .RadioButton3.Checked = mdlGlobal.Num2Bool(p(0))
                        .RadioButton4.Checked = mdlGlobal.Num2Bool(p(1))
                        .TextBox13.Text = p(2)

                        p = sr.ReadLine.Split(vbTab)
                        ' The occupancy fills q_f,k and t_lim, which the saved values then
                        ' replace.
                        .ComboBox1.SelectedIndex = p(0)
                        .ComboBox2.Text = p(1)
                        .TextBox11.Text = p(2)
                        .TextBox12.Text = p(3)
                        .ComboBox3.SelectedIndex = p(4)

                        Dim caixas() As CheckBox = {Nothing, .CheckBox1, .CheckBox2, .CheckBox3, .CheckBox4, .CheckBox5, .CheckBox6, .CheckBox7, .CheckBox8, .CheckBox9, .CheckBox10}
                        Dim textos() As TextBox = {Nothing, .TextBox1, .TextBox2, .TextBox3, .TextBox4, .TextBox5, .TextBox6, .TextBox7, .TextBox8, .TextBox9, .TextBox10}
                        For n As Integer = 1 To 10
                            p = sr.ReadLine.Split(vbTab)
                            caixas(n).Checked = mdlGlobal.Num2Bool(p(0))
                            ' Only the second of the ten lines carries two more fields, for
                            ' RadioButton1 and RadioButton2.
                            If n = 2 Then
                                .RadioButton1.Checked = mdlGlobal.Num2Bool(p(2))
                                .RadioButton2.Checked = mdlGlobal.Num2Bool(p(3))
                            End If
                            textos(n).Text = p(1)
                        Next
                    End With

                    ' The change flag is cleared last because filling the boxes above set it
                    ' through their TextChanged handlers.
                    utilizador = False
                    paramétricas = True
                    p_SaveAsCurva_Changes = False
                    ' Returning inside Using still closes the reader.
                    Return True
                End Using
            End If
        Catch ex As Exception
            ' Fields filled before the failing line keep their new values, and the function
            ' returns False.
            err_message = T.T("An error occurred while trying to open the file.") & vbCrLf & vbCrLf & T.T("The file is corrupted or it is not a valid compartment file!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Return False
    End Function

#Region "Menu"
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

    ''' <summary>
    ''' Any answer but Yes keeps the data. Otherwise reiniciarTUDO runs before InitialMenu is shown.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim result As DialogResult = Dialog4.ShowDialog
        If result <> Windows.Forms.DialogResult.Yes Then Exit Sub
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The close is cancelled except on shutdown, a task-manager close or application exit, so the
    ''' instance is reused; a close by the user goes to ExitAll.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Other close reasons only bring the form back.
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
