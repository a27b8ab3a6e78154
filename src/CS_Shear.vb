Option Explicit On

''' <summary>
''' Cross-section in shear (main menu option 3): critical temperature for V fi,Ed, fire
''' resistance time for it (through the exposure screen), or design shear resistance at a
''' temperature (EN 1993-1-2, 4.2.3.3 and EN 1993-1-5), computed by clsShear. RadioButton1 is the
''' shear force along z (major axis, web), RadioButton2 along y (minor axis, flanges).
''' </summary>
Public Class CS_Shear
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
    ''' Only the input box of the checked option is enabled; the other is emptied.
    ''' </summary>
    Private Sub Options_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged, Option3.CheckedChanged
        Text1.Enabled = Not Option2.Checked
        Text2.Enabled = Option2.Checked
        If Not Text1.Enabled Then Text1.Text = ""
        If Not Text2.Enabled Then Text2.Text = ""
    End Sub

    Private Sub Command3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        Calculate()
    End Sub

    ''' <summary>
    ''' The Calculate button. Forces are typed in kN and passed in N.
    ''' </summary>
    Public Sub Calculate()
        Dim resultado As clsGeneric.DevolverResultadosS

        If Not Screen.CheckValues() Then Exit Sub

        message = ""
        If Val(Text1.Text) = 0 Then Text1.Text = ""
        If Val(Text2.Text) = 0 Then Text2.Text = ""

        If Option2.Checked Then
            If Val(Text2.Text) < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If Val(Text2.Text) >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Text2.Text = "" Then message = T.T("Please enter a temperature!")
        Else
            If Text1.Text = "" Then message = T.T("Please enter a shear force!")
        End If
        If Not RadioButton1.Checked And Not RadioButton2.Checked Then message = T.T("Please choose the direction of the shear force!")
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        If Not Screen.PrepareProfile() Then Exit Sub

        opção3 = True
        isClass4 = False
        MajorAxis = RadioButton1.Checked
        Screen.SetShearSettings()
        If Not MajorAxis Then ShearEC3_1_5 = False
        Screen.ResultsReset()

        Dim shear As New clsShear(profile)

        Try
            If Option2.Checked Then
                opção3_1 = False
                CTemperature = Val(Text2.Text)
                resultado = shear.Vrd(MajorAxis, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)

                Screen.ResultsTemperature(T.T("Temperature: "), CTemperature)
                Results.lb_kyApoioEsqValidateMsg.Text = T.T("Design shear resistance: ") & FormatarNum(resultado.Vrd * 0.001, 1) & " kN"
                Screen.ShowResults("")
            Else
                VEd = Val(Text1.Text)
                opção3_1 = True
                resultado = shear.CriticalTemperature(MajorAxis, VEd * 1000, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                CTemperature = resultado.tc

                Screen.ResultsTemperature(T.T("Critical temperature: "), CTemperature)
                Results.lb_kyApoioEsqValidateMsg.Visible = False
                res_label5 = True

                If Option1.Checked Then
                    Screen.ShowResults("")
                Else
                    Screen.ShowExposure()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
        End Try
    End Sub
End Class
