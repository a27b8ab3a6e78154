Option Explicit On

''' <summary>
''' Cross-section in tension (main menu option 1): critical temperature for N fi,Ed, fire
''' resistance time for it (through the exposure screen), or design resistance at a temperature
''' (EN 1993-1-2, 4.2.3.1), computed by clsTension.
''' </summary>
Public Class CS_Tension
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
    Private Sub Options_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton4.CheckedChanged
        Text1.Enabled = Not RadioButton4.Checked
        Text2.Enabled = RadioButton4.Checked
        If Not Text1.Enabled Then Text1.Text = ""
        If Not Text2.Enabled Then Text2.Text = ""
    End Sub

    Private Sub Command3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        Calculate()
    End Sub

    ''' <summary>
    ''' The Calculate button. Loads are typed in kN and passed in N.
    ''' </summary>
    Public Sub Calculate()
        If Not Screen.CheckValues() Then Exit Sub

        message = ""
        If Val(Text1.Text) = 0 Then Text1.Text = ""
        If Val(Text2.Text) = 0 Then Text2.Text = ""

        If RadioButton4.Checked Then
            If Val(Text2.Text) < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If Val(Text2.Text) >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Text2.Text = "" Then message = T.T("Please enter a temperature!")
        Else
            If Text1.Text = "" Then message = T.T("Please enter an axial load!")
        End If
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If

        If Not Screen.PrepareProfile() Then Exit Sub

        opção1 = True
        isClass4 = False
        Screen.ResultsReset()

        Dim tension As New clsTension(profile)

        If RadioButton4.Checked Then
            opção1_1 = False
            CTemperature = Val(Text2.Text)
            Dim nrd As Double = tension.Nrd(CTemperature)

            Screen.ResultsTemperature(T.T("Temperature: "), CTemperature)
            Results.lb_kyApoioEsqValidateMsg.Text = T.T("Design tension force resistance: ") & FormatarNum(nrd * 0.001, 1) & " kN"
            Screen.ShowResults("")
        Else
            NEd = Val(Text1.Text)
            opção1_1 = True
            Try
                CTemperature = tension.CriticalTemperature(NEd * 1000)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
                Exit Sub
            End Try

            Screen.ResultsTemperature(T.T("Critical temperature: "), CTemperature)
            Results.lb_kyApoioEsqValidateMsg.Visible = False
            res_label5 = True

            If RadioButton1.Checked Then
                Screen.ShowResults("")
            Else
                Screen.ShowExposure()
            End If
        End If
    End Sub
End Class
