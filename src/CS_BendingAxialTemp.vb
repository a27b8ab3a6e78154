Option Explicit On

''' <summary>
''' Cross-section with axial force and bending, with the verification at the end of a heating
''' time (RadioButton4): the inputs are read back by the fire curve screen (Curvas) once the
''' steel temperature at that time is known. RadioButton1 to RadioButton3 work as on
''' CS_BendingAxial; RadioButton5 checked = tension.
''' </summary>
Public Class CS_BendingAxialTemp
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
    ''' The temperature box is enabled only for the verification at a temperature, the time box
    ''' only for the verification at the end of a heating time.
    ''' </summary>
    Private Sub Options_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        TextBox4.Enabled = RadioButton3.Checked
        TextBox5.Enabled = RadioButton4.Checked
        If Not TextBox4.Enabled Then TextBox4.Text = ""
        If Not TextBox5.Enabled Then TextBox5.Text = ""
    End Sub

    Private Sub Command3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        Calculate()
    End Sub

    ''' <summary>
    ''' The Calculate button.
    ''' </summary>
    Public Sub Calculate()
        If Not Screen.CheckEffects(TextBox1, TextBox2, TextBox3, TextBox4, RadioButton3.Checked) Then Exit Sub
        If RadioButton4.Checked And Val(TextBox5.Text) <= 0 Then
            MsgBox(T.T("Please enter the maximum fire resistance time!"), MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If
        If Not Screen.PrepareProfile() Then Exit Sub

        opção10 = True
        opção10b = False
        opção10temp = True
        ' Curvas reads the tension or compression choice from CS_BendingAxial.
        CS_BendingAxial.RadioButton5.Checked = RadioButton5.Checked
        CS_BendingAxial.RadioButton6.Checked = RadioButton6.Checked

        If RadioButton4.Checked Then
            ' The fire curve screen finds the steel temperature at the end of the heating time and
            ' then checks the cross-section with TextBox1 to TextBox3.
            NfiEd = Val(TextBox1.Text)
            MyfiEd = Val(TextBox2.Text)
            MzfiEd = Val(TextBox3.Text)
            tempo_critico = Val(TextBox5.Text) * 60
            Screen.ResultsReset()
            calctemp = True
            calctempo = False
            Screen.ShowExposure()
        Else
            Screen.CrossSectionCheck(RadioButton5.Checked, Val(TextBox1.Text), Val(TextBox2.Text), Val(TextBox3.Text), 0, 0, _
                                     RadioButton3.Checked, Val(TextBox4.Text), RadioButton2.Checked)
        End If
    End Sub
End Class
