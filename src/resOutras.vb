''' <summary>
''' Result screen for a critical temperature that is not reached during the fire: section factor,
''' the maximum gas and steel temperatures and their times, read from the shared state that the
''' heating routines of _Curvas leave behind.
''' </summary>
Public Class resOutras

    ''' <summary>
    ''' Hiding the form also raises this event, but Actualizar returns early while the form is not
    ''' visible.
    ''' </summary>
    Private Sub resOutras_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Actualizar()
    End Sub

    ''' <summary>
    ''' Fills the labels while the form is visible, or when Relatorio is True so the report can
    ''' read a hidden form.
    ''' </summary>
    Public Sub Actualizar(Optional ByVal Relatorio As Boolean = False)
        ' This proceeds when the form is visible and vaiSair is not set, or whenever Relatorio is
        ' True.
        If Not ((Me.Visible = True And vaiSair = False) Or Relatorio = True) Then Exit Sub

        ' The first checked curve option sets the title. If none is checked, the title is left as
        ' it was.
        Select Case True
            Case Curvas.Option1.Checked
                Me.Text = T.T("Standard fire curve, ISO 834")
            Case Curvas.Option3.Checked
                Me.Text = T.T("Hydrocarbon fire curve")
            Case Curvas.Option5.Checked
                Me.Text = T.T("User defined fire curve")
            Case Curvas.Option6.Checked
                Me.Text = T.T("Localised fire")
        End Select

        ' When the section factor was typed, the profile label reads "Other" instead of a profile
        ' designation.
        If defMassividade = True Then
            Label1.Text = T.T("Other")
        Else
            Label1.Text = profile.Designation
        End If

        Label11.Text = FormatarNum(massividade, 1)
        Label19.Text = FormatarNum(ksh_mass, 1)

        ' These maxima and their times are the values left by the last heating run in _Curvas.
        ' They are reset by Command3_Click.
        Label12.Text = FormatarNum(_Curvas.TmaxComp, 1) & " ºC"
        Label14.Text = FormatarNum(_Curvas.tempoMaxComp, 2) & " min"
        Label13.Text = FormatarNum(_Curvas.TmaxAço, 1) & " ºC"
        Label15.Text = FormatarNum(_Curvas.tempoMaxAço, 2) & " min"
        Label26.Text = FormatarNum(CTemperature, 1) & " ºC"

        If Navigation.HasThermalOnly = False Then
            Label9.Text = T.T("The critical temperature is not reached during the fire.")
        Else
            Label9.Text = T.T("The temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is not reached during the fire.")
        End If

        ' With a thickness to be found, the steel stays below the critical temperature for the
        ' required time: bare (esp_prot 0) or with the thickness the search ended on.
        If espCalcular Then
            ' The stored time is divided by 60. For example, 3600 shows as 60.0 minutes.
            Label31.Text = T.T("Fire resistance time: ") & FormatarNum(espTempoResist / 60, 1) & T.T(" minutes")
            If esp_prot = 0 Then
                Label36.Text = T.T("/  Doesn't require fire protection.")
            Else
                ' The thickness is multiplied by 1000. For example, 0.015 shows as 15 mm.
                Label36.Text = T.T("/  Minimum required thickness: ") & FormatarNum(esp_prot * 1000, 0) & " mm"
            End If
            Label31.Visible = True
            Label36.Visible = True
            ' Removing "/ " drops the slash separator, so the graph caption joins the two messages
            ' as plain text.
            Gráfico.Label2.Text = Label9.Text & " " & Replace(Label36.Text, "/ ", "")
        Else
            Label31.Visible = False
            Label36.Visible = False
            Gráfico.Label2.Text = Label9.Text
        End If

        Label29.Visible = False
        If opção3 = True Then
            Dim Other As String = T.T("Other")
            ' And binds tighter than Or, so "Other" is excluded only together with OtherProfile's
            ' RadioButton3 or RadioButton2. The CHS, SHS and RHS profiles are excluded on their
            ' own.
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or perfil = Other And (OtherProfile.RadioButton3.Checked = True Or OtherProfile.RadioButton2.Checked = True)) Then
                If cExposiçãoIH.RadioButton1.Checked = True Then
                    If CS_Shear.RadioButton1.Checked = True Then
                        Label29.Text = T.T("(web section factor)")
                    Else
                        Label29.Text = T.T("(flanges section factor)")
                    End If
                    Label29.Visible = True
                End If
            End If
        End If

        ' Protected, or a typed section factor: the shadow factor row is not used.
        If protecção = True And esp_prot <> 0 Then
            Label1.Text = Label1.Text & T.T(" (protected)")
            Label2.Text = "p"
        Else
            Label1.Text = Label1.Text & T.T(" (unprotected)")
            Label2.Text = "m"
        End If
        ' The four shadow-factor rows are shown only for an unprotected (or zero-thickness)
        ' profile whose section factor was not typed.
        Dim ksh As Boolean = Not (protecção = True And esp_prot <> 0) And Not defMassividade
        Label22.Visible = ksh
        Label20.Visible = ksh
        Label19.Visible = ksh
        Label21.Visible = ksh

        ' The progress window is closed once the results are filled in.
        If pbResultados.Visible = True Then pbResultados.Close()
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' Only the quantity that was being calculated is cleared. The maxima and notTmax are also
        ' reset so the next run in Curvas starts fresh.
        If calctempo = True Then tempo_critico = 0
        If calctemp = True Then CTemperature = 0
        _Curvas.TmaxAço = 0
        _Curvas.TmaxComp = 0
        _Curvas.notTmax = False
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        Call HideWindow(Me)
        Gráfico.Show()
        Gráfico.BringToFront()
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

    Private Sub resOutras_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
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
        ' The report is built while this window is hidden, and the window is shown again
        ' afterwards.
        Call HideWindow(Me)
        Call relatorio1()
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        If Dialog4.ShowDialog() <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ' The reset runs only after a Yes. Then the start menu replaces this form.
        Call reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub
End Class
