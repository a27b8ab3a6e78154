Option Explicit On

''' <summary>
''' Cross-section with bending and shear (main menu option 7): V fi,Ed (TextBox2, kN) and
''' M fi,Ed (TextBox3, kN.m) about the major (RadioButton8) or minor (RadioButton9) axis, with
''' the adaptation factors k1 (Label30) and k2 (Label31) chosen in AdaptationFactors; critical
''' temperature (RadioButton7), fire resistance time through the exposure screen
''' (RadioButton10) or verification at the temperature in Text2 (RadioButton6), computed by
''' clsBendigShear (EN 1993-1-2, 4.2.3.3 and 4.2.3.4 with EN 1993-1-1, 6.2.8).
''' </summary>
Public Class CS_BendingShear
    ''' <summary>
    ''' Pickers, number checks and menus shared with the other cross-section screens.
    ''' </summary>
    Private Screen As CS_Screen

    Public Sub New()
        InitializeComponent()
        Screen = New CS_Screen(Me)
    End Sub

    Public Sub LoadForm()
        Me.Show()
        Screen.LoadPickers()
    End Sub

    ''' <summary>
    ''' The temperature box is enabled only for the verification at a temperature.
    ''' </summary>
    Private Sub Options_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton6.CheckedChanged, RadioButton7.CheckedChanged, RadioButton10.CheckedChanged
        Text2.Enabled = RadioButton6.Checked
        If Not Text2.Enabled Then Text2.Text = ""
    End Sub

    ''' <summary>
    ''' Define: the adaptation factors screen, which writes k1 and k2 back into Label30 and
    ''' Label31 and shows this screen again. A CHS only takes k1 = 1.0, as on RM_Bending.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        If Combo1.Text = "CHS" Then
            AdaptationFactors.ValorK1_1.Checked = True : AdaptationFactors.ValorK1_07.Enabled = False : AdaptationFactors.ValorK1_085.Enabled = False
        Else
            AdaptationFactors.ValorK1_07.Enabled = True : AdaptationFactors.ValorK1_085.Enabled = True
        End If
        Me.Hide()
        AdaptationFactors.Panel1.Visible = False
        AdaptationFactors.Show()
        AdaptationFactors.BringToFront()
    End Sub

    Private Sub Command3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        Calculate()
    End Sub

    ''' <summary>
    ''' The Calculate button. Forces are passed in N and moments in N.mm.
    ''' </summary>
    Public Sub Calculate()
        Dim k1, k2 As Double

        If Not Screen.CheckValues() Then Exit Sub

        message = ""
        If Val(TextBox2.Text) = 0 Then TextBox2.Text = ""
        If Val(TextBox3.Text) = 0 Then TextBox3.Text = ""
        If Val(Text2.Text) = 0 Then Text2.Text = ""

        If TextBox2.Text = "" Then message = T.T("Please enter a shear force!")
        If TextBox3.Text = "" Then message = T.T("Please enter a design moment!")
        If RadioButton6.Checked Then
            If Val(Text2.Text) < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If Val(Text2.Text) >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Text2.Text = "" Then message = T.T("Please enter a temperature!")
        End If
        If Label30.Text = "?" Or Label31.Text = "?" Then message = T.T("Please define the adaptation factors!")
        If Not RadioButton8.Checked And Not RadioButton9.Checked Then message = T.T("Please choose the bending axis!")
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        If Not Screen.PrepareProfile() Then Exit Sub

        opçãoB = True
        MajorAxis = RadioButton8.Checked
        opção4 = MajorAxis
        opção5 = Not MajorAxis
        k1 = Val(Label30.Text)
        k2 = Val(Label31.Text)
        VfiEd = Val(TextBox2.Text)
        MfiEd = Val(TextBox3.Text)
        Screen.SetShearSettings()
        If Not MajorAxis Then ShearEC3_1_5 = False

        If MajorAxis Then
            classe = CStr(profile.classeVMy())
        Else
            classe = CStr(profile.classeVMz())
        End If

        Screen.ResultsReset()
        Dim b As New clsBendigShear(profile)
        Dim r As clsGeneric.DevolverResultadosBS

        Try
            If RadioButton6.Checked Then
                CTemperature = Val(Text2.Text)
                r = b.Mrd_V(MajorAxis, VfiEd * 1000, k1, k2, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)

                Screen.ResultsTemperature(T.T("Temperature: "), CTemperature)
                Results.lb_kyApoioEsqValidateMsg.Text = T.T("Design moment resistance: ") & FormatarNum(r.Mrd * 0.000001, 1) & " kN.m"
                Results.lb_kyApoioEsqValor.Visible = True
                If MfiEd * 1000000 < r.Mrd Then
                    Results.lb_kyApoioEsqValor.ForeColor = Color.Black
                    Results.lb_kyApoioEsqValor.Text = T.T("Resistance verified (") & r.TextRes & ")"
                Else
                    Results.lb_kyApoioEsqValor.ForeColor = Color.Red
                    Results.lb_kyApoioEsqValor.Text = T.T("Resistance not verified (") & r.TextRes & ")"
                End If
                Screen.ShowResults(classe)
            Else
                r = b.CriticalTemperature(MajorAxis, k1, k2, VfiEd * 1000, MfiEd * 1000000)
                CTemperature = r.tc

                Screen.ResultsTemperature(T.T("Critical temperature: "), CTemperature)
                Results.lb_kyApoioEsqValidateMsg.Visible = False
                If r.TextRes <> "" Then
                    Results.lb_kyApoioEsqValor.Visible = True
                    Results.lb_kyApoioEsqValor.ForeColor = Color.Black
                    Results.lb_kyApoioEsqValor.Text = T.T("Critical temperature governed by the ") & r.TextRes
                End If
                res_label5 = True

                If RadioButton7.Checked Then
                    Screen.ShowResults(classe)
                Else
                    Screen.ShowExposure(True)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
        End Try
    End Sub
End Class
