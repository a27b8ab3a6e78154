Partial Public Class RM_BendingCompression
    Inherits System.Windows.Forms.Form

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' Not silent, so every check and the steel-grade confirmation show their messages, and
        ' Results opens.
        Calcular(False)
    End Sub

    ''' <summary>
    ''' Reads N, Ly, Lz, the buckling length ratios, the My and Mz diagrams chosen through Loads and
    ''' the lateral-torsional buckling data, then finds the critical temperature (RadioButton5) or
    ''' the utilisation of the interaction formula at the temperature in Text2 (RadioButton7) with
    ''' clsBendingCompression, and shows Results. Silent fills Results without showing any form.
    ''' </summary>
    Sub Calcular(Optional Silent As Boolean = False)

        ' A False from CheckValues ends the run before any box is touched.
        If Not CheckValues(Silent) Then Exit Sub
        message = ""

        ' Zero entries are blanked, so the emptiness tests below treat them as missing.
        If Val(TextBox3.Text) = 0 Then TextBox3.Text = ""
        If Val(Text2.Text) = 0 Then Text2.Text = ""

        ' Each failing check overwrites message, so the last one in this order is shown.
        If RadioButton7.Checked Then
            ' Example: an empty Text2 first gets the 20 ºC message (Val("") is 0) and then "Please
            ' enter a temperature!", because the later check wins.
            If Val(Text2.Text) < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If Val(Text2.Text) >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Text2.Text = "" Then message = T.T("Please enter a temperature!")
        End If
        ' Only a missing pair of diagrams is refused. A single missing diagram runs with NoMoments
        ' for that axis below.
        If Not momdef_y And Not momdef_z Then message = T.T("Please define the bending diagrams!")
        If TextBox3.Text = "" Then message = T.T("Please enter an axial load!")
        ' Option1 needs the y ratio, Option2 the z ratio and Option3 both, matching BCAxis below.
        If (Option2.Checked Or Option3.Checked) And Val(txtBuckZ.Text) = 0 Then message = T.T("Please enter the buckling length ratio lz,fi/Lz!")
        If (Option1.Checked Or Option3.Checked) And Val(txtBuckY.Text) = 0 Then message = T.T("Please enter the buckling length ratio ly,fi/Ly!")
        If Val(TextBox5.Text) = 0 Then message = T.T("Please enter the member length Lz!")
        If Val(TextBox4.Text) = 0 Then message = T.T("Please enter the member length Ly!")
        ' The lateral-torsional checks come last, so a missing LTB input outranks every other
        ' message.
        If RadioButton1.Checked And Not EncLat Then message = T.T("Please enter loading for lateral torsional verification")
        If RadioButton1.Checked And EncLat And Val(txtMcr.Text) = 0 Then message = T.T("Please enter the elastic critical moment Mcr!")

        If message <> "" Then
            ' A silent run ends here without a message and leaves Results as it was.
            If Not Silent Then MsgBox(message, vbExclamation, title)
            Exit Sub
        End If

        perfil = Combo1.Text
        profile.selected_steel = Combo3.Text

        ' Index 12 takes the type from the stored user profile; the others follow the series.
        If Combo1.SelectedIndex = 12 Then
            ' Field 1 is the type code OtherProfile stored. A code outside "0" to "5" leaves
            ' profile.Type unchanged.
            Dim infoProfile() As String = UserProfiles.GetProfile(Combo2.SelectedItem)
            Select Case infoProfile(1)
                Case "0" : profile.Type = clsSection.ProfileType.I
                Case "1" : profile.Type = clsSection.ProfileType.RHS_or_SHS
                Case "2" : profile.Type = clsSection.ProfileType.CHS
                Case "3" : profile.Type = clsSection.ProfileType.RHS_or_SHS_solid
                Case "4" : profile.Type = clsSection.ProfileType.CHS_solid
                Case "5" : profile.Type = clsSection.ProfileType.Iass
            End Select
        Else
            ' Indices 0 to 8 map to I, 9 to CHS, and 10, 11 and above to RHS/SHS. Case Is <= 8
            ' also catches -1 when nothing is selected.
            Select Case Combo1.SelectedIndex
                Case Is <= 8
                    profile.Type = clsSection.ProfileType.I
                Case 9
                    profile.Type = clsSection.ProfileType.CHS
                Case Else
                    profile.Type = clsSection.ProfileType.RHS_or_SHS
            End Select
        End If

        ' Yield strength from the thicker of flange and web; SteelThickness asks the user to confirm
        ' the grade when calcfy leaves a message.
        If Not Silent Then
            ' Silent runs skip this block, so fy stays as the profile last held it. Example: tf
            ' 10.2 and tw 6.2 make the flange govern; equal thicknesses use tw.
            Dim result As Boolean
            If profile.tf > profile.tw Then
                result = profile.calcfy(profile.tf, False)
            Else
                result = profile.calcfy(profile.tw, False)
            End If
            ' OK in SteelThickness clears message and the run goes on; any other answer stops
            ' without results.
            If Not result Then Exit Sub
            If message <> "" Then
                If SteelThickness.ShowDialog() = DialogResult.OK Then
                    message = ""
                Else
                    Exit Sub
                End If
            End If
        End If

        Navigation.isProfileI = (profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.Iass)

        ' Lengths in mm, forces in N and moments in N.mm for the class. The end moments are held in
        ' kN.m; a point load is already held in N and a uniform load in kN/m (= N/mm).
        NfiEd = Val(TextBox3.Text)
        ' The lengths are typed in mm and used without conversion.
        Ly = Val(TextBox4.Text)
        Lz = Val(TextBox5.Text)
        ' The ratios go to the class as typed. An axis left out keeps whatever its box holds, and
        ' that axis is not validated.
        Dim lfiy As Double = Val(txtBuckY.Text)
        Dim lfiz As Double = Val(txtBuckZ.Text)

        Dim BCAxis As clsBendingCompression.AxisEnum
        ' The form's own Axis is set alongside the class enum so both name the same case.
        If Option1.Checked Then
            BCAxis = clsBendingCompression.AxisEnum.MajorAxis
            Axis = AxisEnum.MajorAxis
        ElseIf Option2.Checked Then
            BCAxis = clsBendingCompression.AxisEnum.MinorAxis
            Axis = AxisEnum.MinorAxis
        Else
            BCAxis = clsBendingCompression.AxisEnum.MajorAndMinorAxis
            Axis = AxisEnum.MajorAndMinorAxis
        End If

        ' The stored diagram numbers are cast straight to the class enum, so their values must
        ' match its members.
        Dim DiagramY As clsBendingCompression.BendingDiagramsEnum = CType(BendingDiagrams_y, clsBendingCompression.BendingDiagramsEnum)
        Dim DiagramZ As clsBendingCompression.BendingDiagramsEnum = CType(BendingDiagrams_z, clsBendingCompression.BendingDiagramsEnum)
        ' An axis whose diagram was never defined gets NoMoments rather than a leftover diagram
        ' number.
        If Not momdef_y Then DiagramY = clsBendingCompression.BendingDiagramsEnum.NoMoments
        If Not momdef_z Then DiagramZ = clsBendingCompression.BendingDiagramsEnum.NoMoments

        ' Lateral-torsional buckling only when it is allowed and its data were defined; a Mcr typed
        ' by the user (radioChangeYes) replaces the computed one.
        Dim LTB As Boolean = RadioButton1.Checked And EncLat
        ' Example: radioChangeYes with 125 in txtMcr sets Mcr = 125 × 10^6 = 1.25e8 N.mm.
        ' Otherwise Mcr keeps its current value.
        If LTB Then
            lficontr = Val(txtEncLatL.Text)
            If radioChangeYes.Checked Then Mcr = Val(txtMcr.Text) * 1000000
        End If

        ' Built from the profile once its type and steel have been set above.
        Dim BC As New clsBendingCompression(profile)

        ' These flags and the two hidden Results labels are set the same way for both analyses.
        calctempo = True
        calctemp = False
        res_label9 = True
        res_label5 = False
        Results.Label5.Visible = False
        Results.Label10.Visible = False

        ' Medy and Medz are only displayed; the analysis calls below receive the diagram data
        ' itself.
        Dim Medy As Double = BC.MfiEd(Ly, DiagramY, momY_M1 * 1000000, momY_M2 * 1000000, momY_carga)
        Dim Medz As Double = BC.MfiEd(Lz, DiagramZ, momZ_M1 * 1000000, momZ_M2 * 1000000, momZ_carga)
        ' Moments are shown as absolute values in kN.m, so Medy = -2.5e7 N.mm appears as 25 kNm.
        Dim DesignValues As String = "N<sub>fi,Ed</sub> = " & FormatarNum(NfiEd, 3) & " kN;  M<sub>y,fi,Ed</sub> = " &
            FormatarNum(Math.Abs(Medy) * 0.000001, 3) & " kNm;  M<sub>z,fi,Ed</sub> = " & FormatarNum(Math.Abs(Medz) * 0.000001, 3) & " kNm"

        If RadioButton5.Checked Then

            Dim tc As clsGeneric.DevolverResultadosTC
            Try
                ' N is passed in newtons (NfiEd × 1000) and every moment in N.mm, including the
                ' lateral-torsional M1; the other *_LT values are passed as held.
                tc = BC.CriticalTemperature(BCAxis, NfiEd * 1000, Ly, Lz, lfiy, lfiz,
                                            DiagramY, momY_M1 * 1000000, momY_M2 * 1000000, momY_carga,
                                            DiagramZ, momZ_M1 * 1000000, momZ_M2 * 1000000, momZ_carga,
                                            LTB, Mcr, CType(BendingDiagrams_LT, clsBendingCompression.BendingDiagramsEnum), load_LT, psi_LT, M1_LT * 1000000, same_LT)
            Catch ex As Exception
                ' An exception from the class stops the run before any result label is written.
                If Not Silent Then MsgBox(ex.Message, vbExclamation, title)
                Exit Sub
            End Try
            CTemperature = tc.tc

            ' classeNMy gets the axial force in N, as the analysis does.
            Results.lblProfileName.Text = profile.Designation & T.T(" (Class ") & profile.classeNMy(NfiEd * 1000) & ")"
            Results.lb_GeralCriticalTemperature.Text = T.T("Critical temperature: ") & FormatarNum(CTemperature, 1) & " ºC"
            Results.lb_GeralCriticalTemperature.Visible = True
            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4, False), 3) & " )"
            Results.txtkfy.Visible = True
            Results.lb_kyElementoValor.Text = tc.message
            Results.lb_kyElementoValor.Visible = True
            ' The interaction-formula labels are hidden so they do not appear next to a critical
            ' temperature.
            Results.lb_kyElementoTitulo.Visible = False
            Results.lb_kyElementoValidateMsg.Visible = False
            Results.lb_kyApoioEsqTitulo.Visible = False
            Results.lb_kyApoioEsqValidateMsg.Visible = False

            ' Read back by the report for this analysis.
            Results.lb_CTElementoTitulo.Text = T.T("Member in bending and compression")
            Results.cclb_CTElementoValor.Text = "<sym>q</sym><sub>cr</sub> = " & FormatarNum(CTemperature, 1) & " ºC"
            Results.lb_CTApoioEsqTitulo.Text = T.T("Design values")
            Results.cclb_CTApoioEsqValor.Text = DesignValues
            Results.cclb_CTApoioDirValor.Text = ""
            Results.lb_CTValor.Text = tc.message
            Results.lb_CTApoioEsqTitulo.Visible = True
            Results.cclb_CTApoioEsqValor.Visible = True

        Else

            ' The typed temperature has been checked to lie from 20 up to below 1200 ºC. It drives
            ' both the analysis and kfy.
            CTemperature = Val(Text2.Text)
            Dim rf As clsGeneric.DevolverResultados
            Try
                ' The arguments are the same as for CriticalTemperature, with the temperature
                ' inserted before LTB.
                rf = BC.ReductionFactor(BCAxis, NfiEd * 1000, Ly, Lz, lfiy, lfiz,
                                        DiagramY, momY_M1 * 1000000, momY_M2 * 1000000, momY_carga,
                                        DiagramZ, momZ_M1 * 1000000, momZ_M2 * 1000000, momZ_carga,
                                        CTemperature, LTB, Mcr, CType(BendingDiagrams_LT, clsBendingCompression.BendingDiagramsEnum), load_LT, psi_LT, M1_LT * 1000000, same_LT)
            Catch ex As Exception
                If Not Silent Then MsgBox(ex.Message, vbExclamation, title)
                Exit Sub
            End Try

            Results.lblProfileName.Text = profile.Designation & T.T(" (Class ") & profile.classeNMy(NfiEd * 1000) & ")"
            Results.lb_GeralCriticalTemperature.Text = T.T("Temperature: ") & FormatarNum(CTemperature, 1) & " ºC"
            Results.lb_GeralCriticalTemperature.Visible = True
            Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") & FormatarNum(kfy(CTemperature, isClass4, False), 3) & " )"
            Results.txtkfy.Visible = True
            Results.lb_kyElementoTitulo.Text = T.T("Interaction formula (EN 1993-1-2, 4.2.3.5)")
            ' message carries the check text and message2 the ratio itself.
            Results.lb_kyElementoValidateMsg.Text = rf.message
            Results.lb_kyElementoValor.Text = T.T("Resistance ratio: ") & rf.message2
            Results.lb_kyApoioEsqTitulo.Text = T.T("Design values")
            Results.lb_kyApoioEsqValidateMsg.Text = "Nfi,Ed = " & FormatarNum(NfiEd, 3) & " kN;  My,fi,Ed = " &
                FormatarNum(Math.Abs(Medy) * 0.000001, 3) & " kNm;  Mz,fi,Ed = " & FormatarNum(Math.Abs(Medz) * 0.000001, 3) & " kNm"
            Results.lb_kyApoioDirValor.Text = ""
            Results.lb_kyElementoTitulo.Visible = True
            Results.lb_kyElementoValidateMsg.Visible = True
            Results.lb_kyElementoValor.Visible = True
            Results.lb_kyApoioEsqTitulo.Visible = True
            Results.lb_kyApoioEsqValidateMsg.Visible = True
            ' The critical-temperature labels are hidden and emptied, so the report cannot carry
            ' values from an earlier critical-temperature run.
            Results.lb_CTApoioEsqTitulo.Visible = False
            Results.cclb_CTApoioEsqValor.Visible = False
            Results.lb_CTElementoTitulo.Text = ""
            Results.cclb_CTElementoValor.Text = ""
            Results.lb_CTApoioEsqTitulo.Text = ""
            Results.cclb_CTApoioEsqValor.Text = ""
            Results.lb_CTValor.Text = ""

        End If

        ' Silent callers get Results filled but not shown, and this form is not hidden; message is
        ' cleared for them.
        If Silent Then
            message = ""
            Exit Sub
        End If

        ' Results replaces this form on screen.
        Results.Show()
        Results.BringToFront()
        Me.Hide()

    End Sub

End Class
