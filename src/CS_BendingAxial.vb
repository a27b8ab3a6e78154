Option Explicit On

''' <summary>
''' Cross-section with axial force and bending (main menu option 5): N fi,Ed (tension when
''' RadioButton5 is checked, else compression), My,fi,Ed and Mz,fi,Ed; critical temperature
''' (RadioButton1), fire resistance time through the exposure screen (RadioButton2), or
''' verification at a temperature (RadioButton3), computed by clsCrossSection.
''' </summary>
Public Class CS_BendingAxial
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
    Private Sub Options_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged
        TextBox4.Enabled = RadioButton3.Checked
        If Not TextBox4.Enabled Then TextBox4.Text = ""
    End Sub

    Private Sub Command3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Command3.Click
        Calculate()
    End Sub

    ''' <summary>
    ''' The Calculate button.
    ''' </summary>
    Public Sub Calculate()
        If Not Screen.CheckEffects(TextBox1, TextBox2, TextBox3, TextBox4, RadioButton3.Checked) Then Exit Sub
        If Not Screen.PrepareProfile() Then Exit Sub

        opção10 = True
        opção10b = False
        opção10temp = False

        Screen.CrossSectionCheck(RadioButton5.Checked, Val(TextBox1.Text), Val(TextBox2.Text), Val(TextBox3.Text), 0, 0, _
                                 RadioButton3.Checked, Val(TextBox4.Text), RadioButton2.Checked)
    End Sub
End Class
