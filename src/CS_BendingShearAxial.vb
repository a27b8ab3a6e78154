Option Explicit On

''' <summary>
''' Cross-section with axial force, bending and shear (main menu option 11): N fi,Ed (TextBox1,
''' tension when RadioButton5 is checked), My,fi,Ed and Mz,fi,Ed (TextBox2, TextBox3), Vy,fi,Ed
''' and Vz,fi,Ed (TextBox6, TextBox7); critical temperature (RadioButton1) or verification at
''' the temperature in TextBox4 (RadioButton3), computed by clsCrossSection (NMV).
''' </summary>
Public Class CS_BendingShearAxial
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
    Private Sub Options_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton3.CheckedChanged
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

        opção11 = True

        Screen.CrossSectionCheck(RadioButton5.Checked, Val(TextBox1.Text), Val(TextBox2.Text), Val(TextBox3.Text), Val(TextBox6.Text), Val(TextBox7.Text), _
                                 RadioButton3.Checked, Val(TextBox4.Text), False)
    End Sub
End Class
