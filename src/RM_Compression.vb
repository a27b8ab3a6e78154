Option Explicit On

Public Class RM_Compression
    ''' <summary>
    ''' Pickers, number checks and menus shared with the cross-section screens; a user-defined
    ''' profile here is of the member kind 2 (other_profile).
    ''' </summary>
    Private Screen As CS_Screen

    Public Sub New()
        InitializeComponent()
        Screen = New CS_Screen(Me, 2)
    End Sub

    Public Sub LoadForm()
        Me.Show()
        Screen.LoadPickers()
    End Sub

    ''' <summary>
    ''' Only the input box for the checked option is visible; unchecking also clears its text so a
    ''' stale value is not picked up.
    ''' </summary>
    Private Sub Option123_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        If sender.Checked Then


            sender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            ' Select Case True runs the first Case whose sender comparison is True.
            Select Case True
                Case sender.Equals(Option1)  'axial load
                    CcLabel4.Visible = True
                    Text1.Visible = True
                    Label15.Visible = True

                Case sender.Equals(Option2) 'temp.
                    CcLabel2.Visible = True
                    Text2.Visible = True
                    Label16.Visible = True
            End Select
        Else
            sender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            Select Case True
                Case sender.Equals(Option1)
                    CcLabel4.Visible = False
                    Text1.Visible = False
                    Label15.Visible = False
                    Text1.Text = ""

                Case sender.Equals(Option2)
                    CcLabel2.Visible = False
                    Text2.Visible = False
                    Label16.Visible = False
                    Text2.Text = ""

            End Select

        End If
    End Sub


    ''' <summary>
    ''' Option4 checks flexural buckling about y-y only, Option5 about z-z only and Option3 about
    ''' both axes. The ratio of an axis that is not checked is cleared, so its buckling length is
    ''' taken as zero and clsCompression leaves that axis out.
    ''' </summary>
    Private Sub Option345_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged, Option4.CheckedChanged, Option5.CheckedChanged
        If Not sender.Checked Then Exit Sub
        Text4.Enabled = Not Option5.Checked
        TextBox1.Enabled = Not Option4.Checked
        If Option4.Checked Then TextBox1.Text = ""
        If Option5.Checked Then Text4.Text = ""
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click 'calculate button
        Calcular()
    End Sub

    ''' <summary>
    ''' Buckling lengths are the member lengths (mm) times the ratios: lfiyc = Ly·ly,fi/Ly and
    ''' lfizc = Lz·lz,fi/Lz. Option1 finds the critical temperature for N fi,Ed (kN) and Option2 the
    ''' design buckling resistance at the temperature in Text2, both with clsCompression, and the
    ''' result is shown on Results.
    ''' </summary>
    Public Sub Calcular()
        Dim result As DialogResult
        If Not Screen.CheckValues() Then
            Exit Sub
        End If

        message = ""

        ' Zero and unparsable input are cleared here and then reported as missing.
        If Val(Text1.Text) = 0 Then Text1.Text = ""
        If Val(Text2.Text) = 0 Then Text2.Text = ""

        ' The last failing check sets the message shown.
        If Option1.Checked Then
            If Text1.Text = "" Then message = T.T("Please enter an axial load!")
        ElseIf Option2.Checked Then
            If Val(Text2.Text) < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If Val(Text2.Text) >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Text2.Text = "" Then message = T.T("Please enter a temperature!")
        End If
        If Not Option4.Checked And Val(TextBox1.Text) = 0 Then message = T.T("Please enter the buckling length ratio lz,fi/Lz!")
        If Not Option5.Checked And Val(Text4.Text) = 0 Then message = T.T("Please enter the buckling length ratio ly,fi/Ly!")
        If Not Option4.Checked And Val(TextBox4.Text) = 0 Then message = T.T("Please enter the member length Lz!")
        If Not Option5.Checked And Val(TextBox2.Text) = 0 Then message = T.T("Please enter the member length Ly!")

        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        opção2 = True
        If Not Screen.PrepareProfile() Then Exit Sub

        ' The ratio of an axis left out is empty, so its buckling length is 0.
        lfiyc = Val(Text4.Text) * Val(TextBox2.Text)
        lfizc = Val(TextBox1.Text) * Val(TextBox4.Text)

        Dim cc As New clsCompression(profile)

        Screen.ResultsReset()
        classe = profile.ClasseCompr()

        If Option1.Checked Then
            NEd = Val(Text1.Text)
            opção2_1 = True

            Dim rc As clsGeneric.DevolverResultadosC
            Try
                ' NEd is entered in kN and passed in N.
                rc = cc.CriticalTemperature(NEd * 1000, lfiyc, lfizc)
                CTemperature = rc.tc
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                Exit Sub
            End Try

            ' For a class 4 CHS the critical temperature is taken as 350 ºC once the notice is
            ' accepted; cancelling stops without results.
            If isClass4 And profile.Type = clsSection.ProfileType.CHS Then
                result = Classe4_CHS.ShowDialog
                If result = Windows.Forms.DialogResult.OK Then
                    CTemperature = 350
                Else
                    Exit Sub
                End If
            End If

            Results.lb_GeralCriticalTemperature.Text = T.T("Critical temperature: ") & FormatarNum(CTemperature, 1) & " ºC"
            Results.lb_kyApoioEsqValidateMsg.Text = rc.message
        Else
            If isClass4 And profile.Type = clsSection.ProfileType.CHS Then
                message = "This is a class 4 profile type CHS! FIDESC4 only calculates the axial load for class 1, 2 or 3 sections for profile type CHS"
                MsgBox(message, MsgBoxStyle.Exclamation, title)
                Exit Sub
            End If

            CTemperature = Val(Text2.Text)
            opção2_1 = False

            Dim nb As clsGeneric.DevolverResultadosC
            Try
                nb = cc.Nrd(CTemperature, lfiyc, lfizc)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                Exit Sub
            End Try

            ' nb.Nrd is in N and shown in kN.
            Results.lb_GeralCriticalTemperature.Text = T.T("Temperature: ") & FormatarNum(CTemperature, 1) & " ºC"
            Results.lb_kyApoioEsqValidateMsg.Text = T.T("Design buckling resistance: ") & FormatarNum(nb.Nrd * 0.001, 1) & " kN" & If(nb.message <> "", "  (" & nb.message & ")", "")
        End If

        Results.lb_GeralCriticalTemperature.Visible = True
        Results.lb_kyApoioEsqValidateMsg.Visible = True
        Results.txtkfy.Visible = True
        If classe = 4 And My.Settings.HowToCalculateCS = 0 Then
            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4), 3) & " )"
        Else
            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4), 3) & " )"
        End If
        If isClass4 And profile.Type = clsSection.ProfileType.CHS Then Results.txtkfy.Text = ""

        Results.lblProfileName.Text = profile.Designation & T.T(" (Class ") & classe & ")"
        Results.Show()
        Results.BringToFront()
        Me.Hide()
    End Sub
End Class
