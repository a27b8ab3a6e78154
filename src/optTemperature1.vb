''' <summary>
''' Shows and saves calculation options for temperature evaluation. On Shown it loads the module
''' flags kfy_calc, HowToEvaluateCriticalTemperature and FrenchAnnex and the My.Settings values into
''' radio buttons. OK writes the chosen buttons back to those flags and settings, saves, and closes
''' with DialogResult OK, while Cancel closes without writing anything. The cross-section pair
''' governs the rest: the EC3 choice forces the LTB and uy pairs to EC3 and disables their
''' alternatives, while the other choice disables RadioButton2, RadioButton5 and RadioButton6 and
''' forces RadioButton1. Each CheckedChanged handler shows the checked button of its pair in bold
''' and the other in regular.
''' </summary>
Public Class optTemperature1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If RadioButton1.Checked = True Then
            ' kfy_calc 0 goes with Interpolation and 1 with Expression, and kfy_calc is also what
            ' gets persisted as HowToEvaluateTemperature further down.
            kfy_calc = 0
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            kfy_calc = 1
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Expression
        End If

        ' UserKsh is reset to 0 on every OK, whatever was selected.
        My.Settings.UserKsh = 0

        If RadioButton5.Checked = True Then
            ' Any state other than RadioButton5 checked sets FrenchAnnex to True.
            FrenchAnnex = False
        Else
            FrenchAnnex = True
        End If

        If rd_CSectionEC3.Checked Then
            ' if this radio button has been selected all other radio buttons get automatically unselected
            ' so all the rest can be initialised...
            My.Settings.HowToCalculateCS = 0
            My.Settings.HowToCalculateLTB = 0
            My.Settings.HowToCalculateUy = 0
        ElseIf rd_CSectionFIDESC4.Checked Then
            ' If neither cross-section button is checked, none of the CS, LTB or Uy settings
            ' change.
            My.Settings.HowToCalculateCS = 1
            ' If neither LTB button is checked, HowToCalculateLTB keeps its earlier value, whereas
            ' Uy falls back to 1 whenever rd_uyEC3 is unchecked.
            If rd_LTBEC3.Checked Then
                My.Settings.HowToCalculateLTB = 0
            ElseIf rd_LTBFIDESC4.Checked Then
                My.Settings.HowToCalculateLTB = 1
            End If
            If rd_uyEC3.Checked Then
                My.Settings.HowToCalculateUy = 0
            Else
                My.Settings.HowToCalculateUy = 1
            End If
        End If
        ' Save persists every setting changed in this handler, including UserKsh and the CS, LTB
        ' and Uy values.
        My.Settings.HowToEvaluateTemperature = kfy_calc
        My.Settings.Save()
        ' Setting DialogResult lets a ShowDialog caller see OK; the dialog then closes.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' kfy_calc, FrenchAnnex and My.Settings are left untouched here.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub dlgTemperatura_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' With Or, either flag indicating interpolation selects RadioButton1; for example kfy_calc
        ' = 1 together with Interpolation still shows RadioButton1.
        If kfy_calc = 0 Or HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If
        If FrenchAnnex = False Then
            RadioButton5.Checked = True
        Else
            RadioButton6.Checked = True
        End If
        ' A stored HowToCalculateCS other than 0 or 1 leaves these buttons at their designer
        ' state.
        If My.Settings.HowToCalculateCS = 0 Then
            rd_CSectionEC3.Checked = True
            rd_LTBEC3.Checked = True
            rd_LTBFIDESC4.Enabled = False
            rd_uyEC3.Checked = True
            rd_uyFIDESC4.Enabled = False
            RadioButton5.Enabled = True
            RadioButton6.Enabled = True
            RadioButton2.Enabled = True
        ElseIf My.Settings.HowToCalculateCS = 1 Then
            ' If this changes the button's state, rd_CSection_CheckedChanged runs and checks
            ' RadioButton1, overriding the RadioButton2 selection made above.
            rd_CSectionFIDESC4.Checked = True
            rd_LTBFIDESC4.Enabled = True
            ' LTB and Uy values other than 0 or 1 leave their pairs as they were.
            If My.Settings.HowToCalculateLTB = 0 Then
                rd_LTBEC3.Checked = True
            ElseIf My.Settings.HowToCalculateLTB = 1 Then
                rd_LTBFIDESC4.Checked = True
            End If
            If My.Settings.HowToCalculateUy = 0 Then
                rd_uyEC3.Checked = True
            ElseIf My.Settings.HowToCalculateUy = 1 Then
                rd_uyFIDESC4.Checked = True
            End If
            RadioButton5.Enabled = False
            RadioButton6.Enabled = False
            RadioButton2.Enabled = False
        End If

    End Sub

    Private Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If Me.RadioButton1.Checked Then
            ' Both buttons of the pair raise CheckedChanged on a switch, so this runs twice with
            ' the same outcome.
            RadioButton1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RadioButton2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Else
            RadioButton2.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RadioButton1.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        If Me.RadioButton5.Checked Then
            RadioButton5.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RadioButton6.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Else
            RadioButton6.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RadioButton5.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub rd_CSection_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rd_CSectionEC3.CheckedChanged, rd_CSectionFIDESC4.CheckedChanged
        ' Besides the fonts, this enforces the dependency rules whenever the cross-section choice
        ' changes, both from the user and from the Shown handler.
        If Me.rd_CSectionEC3.Checked Then
            rd_CSectionEC3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            rd_CSectionFIDESC4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' if this radio button has been selected all other radio buttons get automatically unselected
            ' so all the rest can be initialised...
            rd_LTBEC3.Checked = True
            ' The FIDESC4 alternatives are disabled, so under EC3 cross-section the LTB and uy
            ' choices stay on EC3 and OK stores 0 for both.
            rd_LTBFIDESC4.Enabled = False
            rd_uyEC3.Checked = True
            rd_uyFIDESC4.Enabled = False
            RadioButton5.Enabled = True
            RadioButton6.Enabled = True
            RadioButton2.Enabled = True
        Else
            rd_CSectionFIDESC4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            rd_CSectionEC3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' The alternatives are only enabled here; the current LTB and uy selections stay as
            ' they were until the user changes them.
            rd_LTBFIDESC4.Enabled = True
            rd_uyFIDESC4.Enabled = True
            RadioButton5.Enabled = False
            RadioButton6.Enabled = False
            RadioButton2.Enabled = False
            ' With RadioButton2 disabled and RadioButton1 forced, only interpolation is possible
            ' under this cross-section method, so OK then stores kfy_calc = 0.
            RadioButton1.Checked = True
        End If
    End Sub

    Private Sub rd_LTBEC3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rd_LTBEC3.CheckedChanged, rd_LTBFIDESC4.CheckedChanged
        ' Same bold-versus-regular switch for the LTB pair, with no other side effects.
        If Me.rd_LTBEC3.Checked Then
            rd_LTBEC3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            rd_LTBFIDESC4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Else
            rd_LTBFIDESC4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            rd_LTBEC3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub rd_uyEC3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rd_uyEC3.CheckedChanged, rd_uyFIDESC4.CheckedChanged
        ' Same bold-versus-regular switch for the uy pair, with no other side effects.
        If Me.rd_uyEC3.Checked Then
            rd_uyEC3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            rd_uyFIDESC4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Else
            rd_uyFIDESC4.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            rd_uyEC3.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub
End Class
