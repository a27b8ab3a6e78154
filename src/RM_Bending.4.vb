' Runs the bending check for one steel member in fire from this form's inputs and routes the
' outcome to the results or exposure forms. Calcular first validates the inputs, collecting a
' single message. It then sets the shared axis flags (opção4 for major, opção5 for minor) and a
' sub-flag that picks the calculation (_1 critical temperature for a given moment, _2 moment
' resistance at a given temperature, _3 exposure input). Next it resolves the profile type and
' section class and builds a clsBending object for the chosen branch. Silent mode runs the same
' path but returns before any dialog or form is shown.
Imports Fidesc4.mdlGlobal
Imports Fidesc4.clsSection

Partial Public Class RM_Bending
    Inherits System.Windows.Forms.Form

    Sub Calcular(Optional Silent As Boolean = False)

        ' CheckValues is called first; if it fails, nothing below runs and no global flag is
        ' touched.
        If Not CheckValues(Silent) Then Exit Sub
        ' Each later check overwrites message rather than appending, so only the last failing
        ' check in source order is reported.
        message = ""
        ' Zero fields are emptied so that the emptiness tests below catch them. For example, a
        ' temperature of "0" becomes "": the range check sets the 20ºC message, and then the
        ' emptiness check at the end of the temperature block replaces it with "Please enter a
        ' temperature!".
        If Val(Text4.Text) = 0 Then Text4.Text = ""
        If Val(Text2.Text) = 0 Then Text2.Text = ""

        ' Lateral torsional buckling needs both the EncLat loading flag and a buckling length.
        ' Without buckling, the adaptation factor label must hold a value other than "?".
        If optWith_LTB.Checked Then
            If Not EncLat Then message = T.T("Please enter loading for lateral torsional verification")
            If Text4.Text = "" Then message = T.T("Please enter buckling length between lateral torsional restraints")
        Else
            If lblK1.Text = "?" Then message = T.T("Please define the adaptation factors!")
        End If
        If Not optMajorAxis.Checked And Not optMinorAxis.Checked Then message = T.T("Please choose the bending axis!")
        ' Iass is rejected only about the minor axis. Major-axis bending of the same profile
        ' continues.
        If profile.Type = ProfileType.Iass And optMinorAxis.Checked Then message = T.T("The program doesn´t calculate asymmetric profiles about weak axis. Please choose other profile! ")
        ' These flags are set before the message check, so they change even when validation then
        ' fails. The sub-flags of the axis not chosen are cleared so the branch tests further down
        ' cannot pick them up.
        If optMajorAxis.Checked Then
            Frame2.Enabled = True
            opção4 = True
            opção5 = False
            opção5_1 = False
            opção5_2 = False
            opção5_3 = False
        Else
            ' About the minor axis, the buckling frame is disabled and "no LTB" is forced, so
            ' minor-axis bending is always checked without lateral torsional buckling.
            Frame2.Enabled = False
            optNO_LTB.Checked() = True
            opção5 = True
            opção4 = False
            opção4_1 = False
            opção4_2 = False
            opção4_3 = False
        End If
        Dim CheckType As Boolean = True

        ' Comparing against a True constant is equivalent to testing the radio button directly. If
        ' neither calculation radio is checked, neither block runs and the chosen axis's sub-flags
        ' keep whatever values they had when Calcular was entered.
        If CheckType = optCriticalTemperatureFunctionLoads.Checked Then
            Dim val1 As Double = Val(Text1.Text)
            If optMajorAxis.Checked Then
                opção4_1 = True
                opção4_2 = False
                opção4_3 = False
                ' The moment entered in the field is stored in the global for the chosen axis, in
                ' kNm.
                MyfiEd = val1
            Else
                opção5_1 = True
                opção5_2 = False
                opção5_3 = False
                MzfiEd = val1
            End If
            If val1 <= 0 Then message = T.T("Please enter a design moment!")
        ElseIf CheckType = optLoadFunctionTemperature.Checked Then
            If optMajorAxis.Checked Then
                opção4_1 = False
                opção4_2 = True
                opção4_3 = False
            Else
                opção5_1 = False
                opção5_2 = True
                opção5_3 = False
            End If
            CTemperature = Val(Text2.Text)
            ' The accepted temperature range is 20 ≤ T < 1200 ºC. The emptiness check comes last
            ' so that it wins over the range messages for a blank field.
            If CTemperature < 20 Then message = T.T("Temperature must be equal or greater than 20ºC!")
            If CTemperature >= 1200 Then message = T.T("Temperature must be lower than 1200ºC!")
            If Text2.Text = "" Then message = T.T("Please enter a temperature!")
        End If

        If message <> "" Then
            MsgBox(message, vbExclamation, title)
            Exit Sub
        Else
            If optMajorAxis.Checked Then
                opção4 = True
            Else
                opção5 = True
            End If
            ' The profile name and steel grade are copied into shared state, and k1/k2 are read
            ' from the adaptation-factor labels the user has set.
            perfil = Combo1.Text
            profile.selected_steel = Combo3.Text
            k1 = Val(lblK1.Text)
            k2 = Val(lblK2.Text)

            ' Index 12 of the profile list means a user-defined profile. Its type code is the
            ' second field returned by UserProfiles.GetProfile. A code outside "0" to "5" leaves
            ' profile.Type as it was.
            If Combo1.SelectedIndex = 12 Then
                Dim infoProfile() As String
                infoProfile = UserProfiles.GetProfile(Combo2.SelectedItem)
                Dim type As String = infoProfile(1)
                If type = "0" Then
                    profile.Type = ProfileType.I
                ElseIf type = "1" Then
                    profile.Type = ProfileType.RHS_or_SHS
                ElseIf type = "2" Then
                    profile.Type = ProfileType.CHS
                ElseIf type = "3" Then
                    profile.Type = ProfileType.RHS_or_SHS_solid
                ElseIf type = "4" Then
                    profile.Type = ProfileType.CHS_solid
                ElseIf type = "5" Then
                    profile.Type = ProfileType.Iass
                End If

            Else
                Select Case Combo1.SelectedIndex
                    Case Is <= 8
                        profile.Type = ProfileType.I
                    Case 9
                        profile.Type = ProfileType.CHS
                    Case Else
                        profile.Type = ProfileType.RHS_or_SHS
                End Select
            End If

            ' The yield strength is looked up from the thicker of flange and web. A False result
            ' aborts the run.
            If Not Silent Then

                Dim result As Boolean
                If profile.tf > profile.tw Then
                    result = profile.calcfy(profile.tf, False)
                Else
                    result = profile.calcfy(profile.tw, False)
                End If

                If Not result Then Exit Sub
                ' message was empty on entering this Else, so any text here was set during the
                ' calcfy call. The SteelThickness dialog then decides: OK clears the message and
                ' continues, anything else aborts.
                If message <> "" Then
                    Dim resitk1 As DialogResult
                    resitk1 = SteelThickness.ShowDialog()
                    If resitk1 = DialogResult.OK Then
                        message = ""
                    Else
                        Exit Sub
                    End If
                End If
            End If
            Dim LtX As Double

            If EncLat Then
                LtX = Val(Text4.Text)
                EncLat = True
            Else
                EncLat = False
            End If

            ' By default, the run is marked as a temperature-type calculation. Only the exposure
            ' branch (_3) swaps these two flags.
            calctempo = True
            calctemp = False

            If profile.Type = ProfileType.I Or profile.Type = ProfileType.Iass Then
                Navigation.isProfileI = True
            Else
                Navigation.isProfileI = False
            End If

            ' The class used for display and for the class 4 test is the one for the bending axis.
            ' For example, a profile with classeMy = 2 and classeMz = 4 is class 4 only when bent
            ' about the minor axis.
            If optMajorAxis.Checked Then
                classe = profile.classeMy
                MajorAxis = True
            Else
                classe = profile.classeMz
                MajorAxis = False
            End If

            If (MajorAxis And profile.classeMy = 4) Or (Not MajorAxis And profile.classeMz = 4) Then
                isClass4 = True
                ' Class 4 sections need effective properties computed before clsBending is created
                ' from the profile.
                profile.Class4_Properties(profile.SectionClass)
            Else
                isClass4 = False
            End If

            ' The shared Results form is reset to a known state before either branch fills it,
            ' since it keeps values from earlier runs.
            res_label9 = True
            res_label5 = False
            Results.lb_kyApoioEsqValidateMsg.Visible = True
            Results.cclb_CTApoioEsqValor.Visible = True
            Results.lb_kyElementoValor.Visible = True
            Results.cclb_CTApoioEsqValor.Tag = True
            Results.lb_kyElementoValor.Tag = True


            Results.Label5.Visible = False
            Results.Label10.Visible = False
            Results.Label11.Text = ""
            Results.Label14.Visible = False
            Results.Label1.Visible = False

            Results.Label14.Text = "y,θ"
            ' clsBending is given the profile after type, class and class 4 properties are
            ' resolved, so it sees the final section data.
            Dim Bending As New clsBending(profile)

            ' A user-supplied elastic critical moment is converted from kNm to N·mm (×1e6). For
            ' example, 150 kNm becomes 1.5e8. The same factor is used for MEd below.
            If RadioButton3.Checked Then Mcr = Val(txtMcr.Text) * 1000000

            Dim isTrue As Boolean = True
            Dim CheckType1 As Boolean
            Dim u0 As Double

            ' Branches are chosen by the sub-flags, not the radio buttons. isTrue is True, so each
            ' ElseIf just tests whether its flag pair is set.
            CheckType1 = opção4_1 Or opção5_1
            If CheckType1 = isTrue Then

                ' Only one axis's _1 flag can be True after the setup above, so MEd and MajorAxis
                ' come from exactly one of the two blocks.
                Dim MEd As Double

                If opção4_1 Then
                    MEd = MyfiEd
                    MajorAxis = True
                End If

                If opção5_1 Then
                    MEd = MzfiEd
                    MajorAxis = False
                End If

                Try
                    ' With lateral restraint loading, the overload that takes Mcr is used.
                    ' Otherwise no Mcr is passed. Any exception from the calculation is shown to
                    ' the user and ends the run.
                    If EncLat Then
                        CTemperature = Bending.CriticalTemperature(MajorAxis, MEd * 1000000, Mcr, k1, k2, True)
                        u0 = Bending.u0
                    Else
                        CTemperature = Bending.CriticalTemperature(MajorAxis, MEd * 1000000, k1, k2, False)
                        u0 = Bending.u0
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, title)
                    Exit Sub
                End Try

                ' For a class 4 CHS, the computed temperature is not used. If the user confirms
                ' the Classe4_CHS dialog, a fixed 350 ºC is reported instead, and cancelling
                ' aborts.
                If isClass4 And profile.Type = ProfileType.CHS Then
                    Dim resit1 As DialogResult
                    resit1 = Classe4_CHS.ShowDialog()
                    If resit1 = DialogResult.OK Then
                        CTemperature = 350
                    Else
                        Exit Sub
                    End If
                End If

                If message <> "" Then Exit Sub

                With Results
                    Results.cclb_CTApoioEsqValor.Visible = False
                    Results.lb_kyElementoValor.Visible = False
                    Results.lblProfileName.Text = profile.Designation + T.T(" (Class ")
                    Results.lblProfileName.Text += classe + ")"
                    If profile.Type = ProfileType.CHS Then .lblProfileName.Text += T.T(" / considering compression")
                    Results.lb_GeralCriticalTemperature.Visible = True
                    .lb_GeralCriticalTemperature.Text = T.T("Critical temperature: ") + FormatarNum(CTemperature, 1) + " ºC"
                    .lb_kyApoioEsqValidateMsg.Text = T.T("Design moment: ") + FormatarNum(MEd, 3) + " kNm"

                    Results.txtkfy.Visible = True

                    ' The reduction-factor caption switches to k0.2p only for class 4 when the
                    ' HowToCalculateCS setting is 0. The value always comes from kfy at the
                    ' critical temperature.
                    If classe = 4 And My.Settings.HowToCalculateCS = 0 Then
                        Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") + FormatarNum(kfy(CTemperature, isClass4, False), 3) + " )"
                    Else
                        Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") + FormatarNum(kfy(CTemperature, isClass4, False), 3) + " )"
                    End If

                    ' For class 4 CHS, the reduction factor is hidden because the temperature is
                    ' the fixed 350 ºC rather than a computed one.
                    If isClass4 And profile.Type = ProfileType.CHS Then .txtkfy.Text = ""

                    ' When modYoung is set, the lateral-restraint note is placed at a fixed
                    ' position in the results header.
                    If modYoung Then
                        .lblEncLat.Location = New Point(5, 39)
                        .lblEncLat.Visible = True
                    End If

                    ' The isolated-resistance results are refreshed before the Silent check. This
                    ' branch therefore updates Results even in silent runs.
                    ResistenciasIsoladas(False, False, False, True, True)

                    ' This branch is entered through the _1 flags. If the critical-temperature
                    ' radio is not checked, the run goes on to fire exposure input instead of
                    ' showing the results.
                    If optCriticalTemperatureFunctionLoads.Checked Then
                        If Silent Then
                            message = ""
                            Exit Sub
                        End If
                        Results.Show()
                        Results.BringToFront()

                    Else
                        If Silent Then
                            message = ""
                            Exit Sub
                        End If
                        Dim tx1 As String = T.T("Other")

                        ' The exposure form depends on the profile type: CHS, RHS/SHS, L, and a
                        ' shared I/H form for everything else.
                        If profile.Type = ProfileType.CHS Then
                            cExposiçãoC.Show()
                            cExposiçãoC.BringToFront()

                        ElseIf profile.Type = ProfileType.RHS_or_SHS Then
                            cExposiçãoSR.Picture1.Image = My.Resources._4s_SR
                            ' Minor-axis runs (opção5_3) swap in the weak-axis picture of the
                            ' cross-section.
                            If opção5_3 Then cExposiçãoSR.Picture1.Image = My.Resources._4s_SR_fraco
                            ' The exposure options are preset from the k1 adaptation factor
                            ' chosen: 1 allows only Option1, while 0.7 and 0.85 disable Option1
                            ' and preselect Option2.
                            If AdaptationFactors.ValorK1_1.Checked = True Then
                                cExposiçãoSR.Option1.Checked = True
                                cExposiçãoSR.Option2.Enabled = False
                            ElseIf AdaptationFactors.ValorK1_07.Checked = True Then
                                cExposiçãoSR.Option1.Enabled = False
                                cExposiçãoSR.Option2.Checked = True
                                cExposiçãoSR.Option3.Checked = True
                                cExposiçãoSR.Option3.Enabled = True
                                cExposiçãoSR.Option4.Enabled = True
                            ElseIf AdaptationFactors.ValorK1_085.Checked = True Then
                                cExposiçãoSR.Option1.Enabled = False
                                cExposiçãoSR.Option2.Checked = True
                                cExposiçãoSR.Option3.Enabled = True
                                cExposiçãoSR.Option4.Enabled = True
                            End If

                            ' With lateral restraint loading, Option1 is forced on and Option2 is
                            ' re-enabled, overriding the k1-based preset above.
                            If EncLat Then
                                cExposiçãoSR.Option1.Checked = True
                                cExposiçãoSR.Option2.Enabled = True
                            End If

                            cExposiçãoSR.Show()
                            cExposiçãoSR.BringToFront()

                        ElseIf profile.Type = ProfileType.L Then
                            cExposiçãoL.Show()
                            cExposiçãoL.BringToFront()

                        Else
                            cExposiçãoIH.Picture1.Image = My.Resources._4s
                            If opção5_3 Then cExposiçãoIH.Picture1.Image = My.Resources._4s_fraco
                            ' This is the same k1-driven preset as for RHS/SHS, extended to the
                            ' fifth option of the I/H exposure form.
                            If AdaptationFactors.ValorK1_1.Checked = True Then
                                cExposiçãoIH.Option1.Checked = True
                                cExposiçãoIH.Option2.Enabled = False
                            ElseIf AdaptationFactors.ValorK1_07.Checked = True Then
                                cExposiçãoIH.Option1.Enabled = False
                                cExposiçãoIH.Option2.Checked = True
                                cExposiçãoIH.Option3.Checked = True
                                cExposiçãoIH.Option3.Enabled = True
                                cExposiçãoIH.Option4.Enabled = True
                                cExposiçãoIH.Option5.Enabled = True
                            ElseIf AdaptationFactors.ValorK1_085.Checked = True Then
                                cExposiçãoIH.Option1.Enabled = False
                                cExposiçãoIH.Option2.Checked = True
                                cExposiçãoIH.Option3.Checked = False
                                cExposiçãoIH.Option4.Checked = False
                                cExposiçãoIH.Option5.Checked = False
                                cExposiçãoIH.Option3.Enabled = True
                                cExposiçãoIH.Option4.Enabled = True
                                cExposiçãoIH.Option5.Enabled = True
                            End If

                            If EncLat Then
                                cExposiçãoIH.Option1.Checked = True
                                cExposiçãoIH.Option2.Enabled = True
                            End If

                            cExposiçãoIH.Show()
                            cExposiçãoIH.BringToFront()

                        End If
                    End If


                End With

            ElseIf isTrue = (opção4_2 Or opção5_2) Then

                ' The resistance branch refuses class 4 CHS outright, unlike the
                ' critical-temperature branch, which offers the 350 ºC fallback.
                If isClass4 And profile.Type = ProfileType.CHS Then
                    message = "This is a class 4 profile type CHS! Elefir-4 only calculates the design moment resistance for class 1, 2 or 3 sections for profile type CHS"
                    MsgBox(message, vbExclamation, title)
                    Exit Sub
                End If

                Dim MRd As Double
                Dim MRdRed As Double
                Dim MRdLTB As Double

                If opção4_2 Then MajorAxis = True
                If opção5_2 Then MajorAxis = False

                Try
                    ' MRdLTB is evaluated at 20 ºC with the final argument True. MRd is evaluated
                    ' at the entered temperature with that argument False, and it takes Mcr only
                    ' when EncLat is set.
                    MRdLTB = Bending.Mrd(MajorAxis, k1, k2, False, 20, True)
                    If EncLat Then
                        MRd = Bending.Mrd(MajorAxis, Mcr, k1, k2, True, CTemperature, False)
                    Else
                        MRd = Bending.Mrd(MajorAxis, k1, k2, False, CTemperature, False)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, vbExclamation, title)
                    Exit Sub
                End Try

                ' The reported resistance is the smaller of the two. For example, MRd = 2.0e8 N·mm
                ' and MRdLTB = 2.5e8 N·mm give 200.000 kNm after the ×1e-6 conversion.
                MRdRed = Math.Min(MRd, MRdLTB)

                With Results

                    Results.lb_kyApoioEsqValidateMsg.Visible = False
                    Results.lblProfileName.Text = profile.Designation + T.T(" (Class ")
                    Results.lblProfileName.Text += classe + ")"
                    If profile.Type = ProfileType.CHS Then .lblProfileName.Text += T.T(" / considering compression")
                    Results.lb_GeralCriticalTemperature.Visible = True
                    .lb_GeralCriticalTemperature.Text = T.T("Temperature: ") + FormatarNum(CTemperature, 1) + " ºC"

                    Results.txtkfy.Visible = True

                    If classe = 4 And My.Settings.HowToCalculateCS = 0 Then
                        Results.txtkfy.Text = T.T("(Reduction factor, k<sub>0.2p,<sym>q</sym></sub> = ") + FormatarNum(kfy(CTemperature, isClass4, False), 3) + " )"
                    Else
                        Results.txtkfy.Text = T.T("(Reduction factor, k<sub>y,<sym>q</sym></sub> = ") + FormatarNum(kfy(CTemperature, isClass4, False), 3) + " )"
                    End If

                    ' The caption names LTB resistance only when lateral restraint loading is
                    ' active. The value shown is MRdRed in both cases.
                    If EncLat Then
                        .lb_kyElementoValor.Text = T.T("Design LTB moment resistance: ") + FormatarNum(MRdRed * 0.000001, 3) + " kNm"
                    Else
                        .lb_kyElementoValor.Text = T.T("Design moment resistance: ") + FormatarNum(MRdRed * 0.000001, 3) + " kNm"
                    End If

                    .cclb_CTApoioEsqValor.Visible = False

                    ' Here the Silent exit comes before ResistenciasIsoladas, so a silent
                    ' resistance run leaves the isolated-resistance results untouched, unlike the
                    ' critical-temperature branch.
                    If Silent Then
                        message = ""
                        Exit Sub
                    End If

                    ResistenciasIsoladas(False, False, False, True, True)
                    .Show()
                    .BringToFront()

                End With

            ElseIf isTrue = (opção4_3 Or opção5_3) Then

                ' The exposure branch is reachable only when neither calculation radio was checked
                ' and the axis's _3 flag was already True on entry, because this method never sets
                ' the _3 flags to True.
                If isClass4 And profile.Type = ProfileType.CHS Then
                    message = "This is a class 4 profile type CHS! Elefir-4 only calculates the design moment resistance for class 1, 2 or 3 sections for profile type CHS"
                    MsgBox(message, vbExclamation, title)
                    Exit Sub
                End If

                ' The calculation-type flags are swapped here, marking this run for the
                ' exposure-based temperature calculation that follows.
                calctemp = True
                calctempo = False

                If Silent Then
                    message = ""
                    Exit Sub
                End If
                Dim tx1 As String = T.T("Outro")

                ' The exposure form is opened per profile type, with the same pictures and
                ' k1-based presets as in the critical-temperature branch.
                If profile.Type = ProfileType.CHS Then
                    cExposiçãoC.Show()
                    cExposiçãoC.BringToFront()
                Else
                    If profile.Type = ProfileType.RHS_or_SHS Then
                        cExposiçãoSR.Picture1.Image = My.Resources._4s_SR
                        If opção5_3 Then cExposiçãoSR.Picture1.Image = My.Resources._4s_SR_fraco
                        If AdaptationFactors.ValorK1_1.Checked Then
                            cExposiçãoSR.Option1.Checked = True
                            cExposiçãoSR.Option2.Enabled = False
                        ElseIf AdaptationFactors.ValorK1_07.Checked Then
                            cExposiçãoSR.Option1.Enabled = False
                            cExposiçãoSR.Option2.Checked = True
                            cExposiçãoSR.Option3.Checked = True
                            cExposiçãoSR.Option3.Enabled = True
                            cExposiçãoSR.Option4.Enabled = True
                        ElseIf AdaptationFactors.ValorK1_085.Checked Then
                            cExposiçãoSR.Option1.Enabled = False
                            cExposiçãoSR.Option2.Checked = True
                            cExposiçãoSR.Option4.Checked = True
                            cExposiçãoSR.Option3.Enabled = True
                            cExposiçãoSR.Option4.Enabled = True
                        End If

                        If EncLat Then
                            cExposiçãoSR.Option1.Checked = True
                            cExposiçãoSR.Option2.Enabled = True
                        End If

                        cExposiçãoSR.Show()
                        cExposiçãoSR.BringToFront()

                    Else
                        If profile.Type = ProfileType.L Then
                            cExposiçãoL.Show()
                            cExposiçãoL.BringToFront()

                        Else
                            cExposiçãoIH.Picture1.Image = My.Resources._4s
                            If opção5_3 Then cExposiçãoIH.Picture1.Image = My.Resources._4s_fraco
                            ' For I/H profiles, the option presets match the critical-temperature
                            ' branch exactly.
                            If AdaptationFactors.ValorK1_1.Checked Then
                                cExposiçãoIH.Option1.Checked = True
                                cExposiçãoIH.Option2.Enabled = False
                            ElseIf AdaptationFactors.ValorK1_07.Checked Then
                                cExposiçãoIH.Option1.Enabled = False
                                cExposiçãoIH.Option2.Checked = True
                                cExposiçãoIH.Option3.Checked = True
                                cExposiçãoIH.Option3.Enabled = True
                                cExposiçãoIH.Option4.Enabled = True
                                cExposiçãoIH.Option5.Enabled = True
                            ElseIf AdaptationFactors.ValorK1_085.Checked Then
                                cExposiçãoIH.Option1.Enabled = False
                                cExposiçãoIH.Option2.Checked = True
                                cExposiçãoIH.Option3.Checked = False
                                cExposiçãoIH.Option4.Checked = False
                                cExposiçãoIH.Option5.Checked = False
                                cExposiçãoIH.Option3.Enabled = True
                                cExposiçãoIH.Option4.Enabled = True
                                cExposiçãoIH.Option5.Enabled = True
                            End If

                            If EncLat Then
                                cExposiçãoIH.Option1.Checked = True
                                cExposiçãoIH.Option2.Enabled = True
                            End If

                            cExposiçãoIH.Show()
                            cExposiçãoIH.BringToFront()
                        End If
                    End If
                End If
            End If
            ' The bending form is hidden only when Calcular reaches this point: every abort and
            ' every Silent exit returns earlier. It is also hidden when none of the three branches
            ' matched.
            Me.Hide()


        End If


    End Sub

End Class
