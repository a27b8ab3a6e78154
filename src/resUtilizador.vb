' Shows the results of a fire calculation. Actualizar reads the shared calculation state: section
' factor, critical temperature and time, protection thickness, curve maxima and the option flags.
' It also reads inputs still held on other forms (RM_Bending, RM_Compression, CS_Shear,
' CS_BendingShear), then fills this form's labels, sizes its group boxes and sets the caption on
' Gráfico.Label2. It runs each time the form's visibility changes, and can be called with
' Relatorio True to fill the labels while the form is hidden. Flags are tested in fixed Select
' Case True orders, so the first true case decides a text and later blocks may overwrite Label15.
' The menu and button handlers hide this form and hand control to the About box, the chart, the
' Curvas form or the initial menu.
Imports Fidesc4.clsGeneric

Public Class resUtilizador

    ''' <summary>
    ''' VisibleChanged fires on hide as well as on show, so the layout part of Actualizar runs both
    ''' times, but its results part only runs while Me.Visible is True (or when Relatorio is
    ''' passed).
    ''' </summary>
    Private Sub resUtilizador_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Called without arguments, so Relatorio is False and the results part depends on
        ' Me.Visible and vaiSair.
        Actualizar()
    End Sub

    ''' <summary>
    ''' Works in two stages: the layout block below always runs, while the label filling runs only
    ''' when the form is visible and vaiSair is False, or when Relatorio is True. It holds no state
    ''' of its own; every value comes from shared fields and from controls on other forms, so those
    ''' must be set before it is called.
    ''' </summary>
    Sub Actualizar(Optional ByVal Relatorio As Boolean = False)
        ' Picks the compact layout (height 404, buttons at 346) when neither opção9_3 nor opção9_2
        ' is set, and the taller one (441, buttons at 378) otherwise. The moment labels are turned
        ' on only for opção9_3. With opção9_2 alone, they keep whatever visibility they had
        ' before.
        If opção9_3 = False And opção9_2 = False Then
            lblMom1.Visible = False
            lblMom2.Visible = False
            lblMom3.Visible = False
            lblMom4.Visible = False
            lblMomfiEd.Visible = False
            lblMomfiRd.Visible = False
            lblMomSignal.Visible = False
            Me.Height = 404
            Button1.Top = 346
            Button2.Top = 346
        Else
            If opção9_3 = True Then
                lblMom1.Visible = True
                lblMom2.Visible = True
                lblMom3.Visible = True
                lblMom4.Visible = True
                lblMomfiEd.Visible = True
                lblMomfiRd.Visible = True
                lblMomSignal.Visible = True
            End If
            Me.Height = 441
            Button1.Top = 378
            Button2.Top = 378
        End If

        ' Raises lblMom2 and lblMom4 to the top of the z-order so they are drawn over any control
        ' they overlap.
        lblMom2.BringToFront()
        lblMom4.BringToFront()

        ' For example, a hidden form called with Relatorio True still gets its labels filled,
        ' while a visible form with vaiSair True and Relatorio False only gets the layout changes
        ' above.
        If (Me.Visible = True And vaiSair = False) Or Relatorio Then
            '---Relatório---


            ' ----------------
            ' PROPRIEDADES DA SECÇÃO
            ' -------------

            Label10.Text = profile.Designation
            ' Section factor, temperature maxima and times come straight from shared fields and
            ' from _Curvas, so they reflect the last curve run. Button2 clears the two maxima
            ' before a new run.
            Label11.Text = FormatarNum(massividade, 1)
            Label22.Text = FormatarNum(ksh_mass, 1)
            Label12.Text = FormatarNum(_Curvas.TmaxComp, 1) & " ºC"
            Label13.Text = FormatarNum(_Curvas.TmaxAço, 1) & " ºC"
            Label27.Text = FormatarNum(CTemperature, 1) & " ºC"
            Label14.Text = FormatarNum(_Curvas.tempoMaxComp, 2) & " min"
            Label38.Text = FormatarNum(_Curvas.tempoMaxAço, 2) & " min"

            ' Panel1 and the chart caption are cleared first, so a path below that sets neither
            ' leaves them hidden and empty rather than showing text from a previous refresh.
            Panel1.Visible = False
            Gráfico.Label2.Text = ""

            'Aço
            Select Case True
                ' Select Case True takes the first true flag in this order: espCalcular_allFire,
                ' espCalcular, _Curvas.notTmax, calctempo, calctemp. If none is true, Label9 keeps
                ' its earlier text.
                Case espCalcular_allFire 'espessura protecção min
                    Panel1.Visible = True
                    ' An esp_prot of zero is reported as no protection needed. Otherwise it is
                    ' multiplied by 1000 for the mm text; e.g. esp_prot = 0.025 gives 25 mm.
                    If esp_prot = 0 Then
                        Label36.Text = T.T("/  Doesn't require fire protection.")
                    Else
                        Label36.Text = T.T("/  Minimum required thickness: ") & FormatarNum(esp_prot * 1000, 0) & " mm"
                    End If
                    ' The chart caption reuses the panel text with its "/ " separator removed.
                    Gráfico.Label2.Text = Replace(Label36.Text, "/ ", "")

                Case espCalcular 'espessura protecção para tempo dado
                    Panel1.Visible = False
                    ' espTempoResist is divided by 60 for the minutes text; e.g. 1800 gives 30
                    ' minutes.
                    Label9.Text = T.T("Fire resistance time: ") & (espTempoResist / 60) & T.T(" minutes    /    ")
                    If esp_prot = 0 Then
                        Label9.Text &= T.T("Doesn't require fire protection")
                        Gráfico.Label2.Text = T.T("Doesn't require fire protection")
                    Else
                        Label9.Text &= T.T("Minimum required thickness: ") & (esp_prot * 1000) & " mm"
                        Gráfico.Label2.Text = T.T("Minimum required thickness: ") & FormatarNum(esp_prot * 1000, 0) & " mm"
                    End If

                ' Reached only when neither thickness flag is set. The message names the critical
                ' temperature unless Navigation.HasThermalOnly is set, in which case it quotes
                ' CTemperature.
                Case _Curvas.notTmax
                    If Navigation.HasThermalOnly = False Then
                        Label9.Text = T.T("The critical temperature is not reached during the fire.")
                    Else
                        Label9.Text = T.T("The temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is not reached during the fire.")
                    End If
                    Gráfico.Label2.Text = Label9.Text

                ' tempo_critico is divided by 60 for the minutes text; e.g. 1530 gives 25.5
                ' minutes. Labels 26, 37 and 27 are shown here and hidden in the calctemp case.
                ' Other cases leave their visibility unchanged.
                Case calctempo
                    If Navigation.HasThermalOnly = False Then
                        Label9.Text = T.T("The critical temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is reached after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes.")
                    Else
                        Label9.Text = T.T("The temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is reached after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes.")
                    End If
                    Label26.Visible = True
                    Label37.Visible = True
                    Label27.Visible = True
                    Gráfico.Label2.Text = Label9.Text

                Case calctemp
                    ' When Navigation.OnlyWeb is set, Navigation.OnlyWebText is placed in the
                    ' sentence instead of "the profile has".
                    If Navigation.OnlyWeb = False Then
                        Label9.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the profile has a temperature of ") & FormatarNum(CTemperature, 1) & " ºC."
                    Else
                        Label9.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the ") & Navigation.OnlyWebText & T.T(" a temperature of ") & FormatarNum(CTemperature, 1) & " ºC."
                    End If
                    Label26.Visible = False
                    Label37.Visible = False
                    Label27.Visible = False
                    Gráfico.Label2.Text = Label9.Text

            End Select


            ' GroupBox1, GroupBox3 and Label8 are reset before the compartment Select, so only the
            ' Case Else path shows the two group boxes.
            GroupBox1.Visible = False
            GroupBox3.Visible = False
            Label8.Visible = True

            'Compartimento

            Select Case True
                Case opção7_1 'tempo/temperatura
                    ' Quotes the curve value at the last index of _Curvas.x_tempo. This expects
                    ' x_tempo to be non-empty and y_curva to have an entry at that index.
                    Label8.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the compartment has a temperature of ") & FormatarNum(_Curvas.y_curva(_Curvas.x_tempo.Length - 1), 1) & " °C."
                    Gráfico.Label2.Text = Label8.Text
                Case opção8_1 'tempo/temperatura
                    Label8.Text = T.T("The compartment has a temperature of ") & FormatarNum(CTemperature, 1) & T.T(" ºC after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes.")
                    Gráfico.Label2.Text = Label8.Text
                ' Any case other than opção7_1 and opção8_1 is the structural path: group boxes
                ' shown, Label8 hidden.
                Case Else 'calculo estruturas (colunas, vigas, etc)
                    GroupBox1.Visible = True
                    GroupBox3.Visible = True
                    Label8.Visible = False

                    If espCalcular Then
                        GroupBox3.Size = New Size(496, 90)
                    ElseIf opção9_3 = True Or opção9_2 Then
                        GroupBox3.Size = New Size(496, 137)
                    Else
                        GroupBox3.Size = New Size(496, 110)
                    End If
            End Select


            ' This block assigns GroupBox3.Size on every path, so its result is the final height.
            ' It is 137 whenever opção9_3 or opção9_2 is set. Otherwise it is 110 when the
            ' resistance line Label15 is shown and 90 when it is hidden.
            If (opção1 Or opção12 Or opção2 Or opção3 Or opção4 Or opção5) And Not espCalcular Then
                Label15.Visible = True
                If opção9_3 = True Or opção9_2 = True Then
                    GroupBox3.Size = New Size(496, 137)
                Else
                    GroupBox3.Size = New Size(496, 110)
                End If
            Else
                Label15.Visible = False
                If opção9_3 = True Or opção9_2 = True Then
                    GroupBox3.Size = New Size(496, 137)
                Else
                    GroupBox3.Size = New Size(496, 90)
                End If
            End If
            ' Any opção9_x flag forces Label15 visible, even after the block above has hidden it.
            If opção9_1 = True Or opção9_2 = True Or opção9_3 = True Then
                Label15.Visible = True
            End If

            ' New calculator objects are built from the current profile on each refresh, so the
            ' resistances below always follow the profile selected at the time of the call.
            Dim objTension As New clsTension(profile)
            Dim objCrossSection As New clsCrossSection(profile)
            Dim objShear As New clsShear(profile)
            Dim objBendingShear As New clsBendigShear(profile)
            Dim objCompression As New clsCompression(profile)
            Dim objBending As New clsBending(profile)
            Dim objContinousBeams As New clsContinousBeams(profile)

            ' bWeb stays False if neither CS_Shear radio button is checked. The bending branches
            ' below overwrite it from RM_Bending.optMajorAxis.
            Dim bWeb As Boolean
            If CS_Shear.RadioButton1.Checked = True Then
                bWeb = True
            ElseIf CS_Shear.RadioButton2.Checked = True Then
                bWeb = False
            End If

            ' Branch used when opção8 or calctempo is set. Its Select Case True tries the opçãoN_1
            ' flags first, so when any of those is set, the plain tension, shear and bending cases
            ' further down are skipped.
            If opção8 = True Or calctempo = True Then
                Select Case True

                    Case (opção1_1 Or opção12_1 Or opção2_1 Or opção3_1 Or opção4_1 Or opção5_1 Or opção9_1) 'alma

                        ' The Ifs in this case run in sequence, so when several flags are set the
                        ' last matching one decides Label15.
                        If opção1 = True Then
                            Label15.Text = T.T("Design axial load: ") & FormatarNum(objTension.Nrd(CTemperature) * 0.001, 3) & " kN"
                        End If
                        If opção2 = True Then
                            ' For opção2, the message already shown on the Results form is copied
                            ' here instead of computing a value.
                            Label15.Text = Results.lb_kyApoioEsqValidateMsg.Text
                        End If
                        If opção3 = True Then
                            ' The shear resistance is returned in N and multiplied by 0.001 to
                            ' show kN.
                            Label15.Text = T.T("Design shear: ") & FormatarNum(objShear.Vrd(bWeb, CTemperature, _
                                                eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd * 0.001, 3) & " kN"
                        End If
                        If opção4 = True Or opção5 = True Then
                            If RM_Bending.optMajorAxis.Checked = True Then
                                bWeb = True
                            Else
                                bWeb = False
                            End If
                            ' Val gives 0 for blank or non-numeric text, so an empty Mcr box
                            ' becomes 0 with no error.
                            k1 = Val(RM_Bending.lblK1.Text)
                            k2 = Val(RM_Bending.lblK2.Text)
                            Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                            Dim MRd1 As Double
                            ' MRd1 is the lower of the resistance at CTemperature and the one
                            ' computed with 20 and True. With EncLat set, both calls get Mcr
                            ' scaled by 1e6; otherwise they get 0 and False.
                            If EncLat = True Then
                                MRd1 = Math.Min(objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, CTemperature, False), objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, 20, True))
                            Else
                                MRd1 = Math.Min(objBending.Mrd(bWeb, 0, k1, k2, False, CTemperature, False), objBending.Mrd(bWeb, 0, k1, k2, False, 20, True))
                            End If

                            Dim MRd2 As Double = 0
                            If opção9_3 Then
                                ' VSd and NSd are read from the text of two CS_BendingShear
                                ' labels, and TextBox2 below is scaled by 1000 before being passed
                                ' to Mrd_V.
                                Dim VSd As Double = Val(CS_BendingShear.Label30.Text) 'shear
                                Dim NSd As Double = Val(CS_BendingShear.Label31.Text) 'tension
                                Dim bMajorAxis As Boolean
                                If CS_BendingShear.RadioButton8.Checked = True Then
                                    bMajorAxis = True
                                Else
                                    bMajorAxis = False
                                End If

                                ' Mrd_V supplies both the explanation text used in the message and
                                ' the resistance that replaces MRd1 for the comparison.
                                Dim res As String = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes

                                MRd1 = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                                ' The moment typed in TextBox3 is scaled by 1e6 to match MRd1, and
                                ' both are multiplied by 0.000001 for the kNm labels.
                                MRd2 = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

                                ' Only a strictly larger resistance passes. For example, MRd1 =
                                ' 60e6 and TextBox3 = "50" show "<", 60.000 and 50.000 in black.
                                ' Equal values (both 50e6) fall to the red ">" branch.
                                If MRd1 > MRd2 Then
                                    lblMomSignal.Text = "<"
                                    lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                                    lblMomfiRd.Text = FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                    Label15.Text = T.T("Resistance verified (") & res & ")"
                                    lblMom1.ForeColor = Color.Black
                                    lblMom2.ForeColor = Color.Black
                                    lblMom3.ForeColor = Color.Black
                                    lblMom4.ForeColor = Color.Black
                                    lblMomfiEd.ForeColor = Color.Black
                                    lblMomfiRd.ForeColor = Color.Black
                                    lblMomSignal.ForeColor = Color.Black
                                Else
                                    lblMomSignal.Text = ">"
                                    lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                                    lblMomfiRd.Text = FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                    Label15.Text = T.T("Resistance not verified (") & res & ")"
                                    lblMom1.ForeColor = Color.Red
                                    lblMom2.ForeColor = Color.Red
                                    lblMom3.ForeColor = Color.Red
                                    lblMom4.ForeColor = Color.Red
                                    lblMomfiEd.ForeColor = Color.Red
                                    lblMomfiRd.ForeColor = Color.Red
                                    lblMomSignal.ForeColor = Color.Red
                                End If
                            Else
                                ' The "(according to EN 1993-1-1)" suffix is added when MRd1
                                ' equals the 20/True result, which means the Math.Min above picked
                                ' that value. E.g. 150e6 against 120e6 shows 120.000 kNm with the
                                ' suffix.
                                If EncLat = True Then 'com encurv lateral
                                    If MRd1 = objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                                        Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                    Else
                                        Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                    End If
                                Else
                                    If MRd1 = objBending.Mrd(bWeb, 0, k1, k2, False, 20, True) Then
                                        Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                    Else
                                        Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                    End If
                                End If
                            End If
                        End If

                    ' Reached only when no opçãoN_1 flag is set. opção12 is tested after opção1,
                    ' so with both set the compression text wins, and opção2 then overrides both.
                    Case (opção1 Or opção12 Or opção2)
                        If opção1 = True Then
                            Label15.Text = T.T("Design tension force resistance: ") & FormatarNum(objTension.Nrd(CTemperature) * 0.001, 3) & " kN"
                        End If
                        If opção12 = True Then
                            Label15.Text = T.T("Design compression force resistance: ") & FormatarNum(objCrossSection.Nrd(CTemperature) * 0.001, 3) & " kN"
                        End If

                        ' Each buckling factor is the product of two RM_Compression boxes read
                        ' with Val. A blank box therefore makes the product 0, e.g. "1" and ""
                        ' give 0.
                        Dim Betay As Double = Val(RM_Compression.Text4.Text) * Val(RM_Compression.TextBox2.Text)
                        Dim Betaz As Double = Val(RM_Compression.TextBox1.Text) * Val(RM_Compression.TextBox4.Text)

                        If opção2 = True Then
                            Label15.Text = T.T("Design buckling resistance: ") & FormatarNum(objCompression.Nrd(CTemperature, Betay, Betaz, False).Nrd * 0.001, 3) & " kN"
                        End If

                    Case opção3
                        Label15.Text = T.T("Design shear resistance: ") & FormatarNum(objShear.Vrd(bWeb, CTemperature, _
                            eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd * 0.001, 3) & " kN"

                    ' Bending is handled here only when opçãoB is False. Otherwise this Select
                    ' leaves Label15 unchanged.
                    Case ((opção4 Or opção5) And Not opçãoB)
                        If RM_Bending.optMajorAxis.Checked = True Then
                            bWeb = True
                        Else
                            bWeb = False
                        End If
                        k1 = Val(RM_Bending.lblK1.Text)
                        k2 = Val(RM_Bending.lblK2.Text)
                        Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                        Dim MRd1 As Double
                        If EncLat = True Then
                            MRd1 = Math.Min(objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, CTemperature, False), objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, 20, True))
                        Else
                            MRd1 = Math.Min(objBending.Mrd(bWeb, 0, k1, k2, False, CTemperature, False), objBending.Mrd(bWeb, 0, k1, k2, False, 20, True))
                        End If

                        Dim MRd2 As Double = 0
                        ' Same resistance-versus-moment check as in the opçãoN_1 case above,
                        ' repeated for bending without those flags.
                        If opção9_3 Then
                            Dim VSd As Double = Val(CS_BendingShear.Label30.Text) 'shear
                            Dim NSd As Double = Val(CS_BendingShear.Label31.Text) 'tension
                            Dim bMajorAxis As Boolean
                            If CS_BendingShear.RadioButton8.Checked = True Then
                                bMajorAxis = True
                            Else
                                bMajorAxis = False
                            End If

                            Dim res As String = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes

                            MRd1 = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                            MRd2 = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

                            If MRd1 > MRd2 Then
                                lblMomSignal.Text = "<"
                                lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified (") & res & ")"
                                lblMom1.ForeColor = Color.Black
                                lblMom2.ForeColor = Color.Black
                                lblMom3.ForeColor = Color.Black
                                lblMom4.ForeColor = Color.Black
                                lblMomfiEd.ForeColor = Color.Black
                                lblMomfiRd.ForeColor = Color.Black
                                lblMomSignal.ForeColor = Color.Black
                            Else
                                lblMomSignal.Text = ">"
                                lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified (") & res & ")"
                                lblMom1.ForeColor = Color.Red
                                lblMom2.ForeColor = Color.Red
                                lblMom3.ForeColor = Color.Red
                                lblMom4.ForeColor = Color.Red
                                lblMomfiEd.ForeColor = Color.Red
                                lblMomfiRd.ForeColor = Color.Red
                                lblMomSignal.ForeColor = Color.Red
                            End If
                        Else
                            ' The suffix rule is the same as above: the text notes EN 1993-1-1
                            ' when the 20/True call gave the smaller value.
                            If EncLat = True Then 'com encurv lateral
                                If MRd1 = objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                End If
                            Else
                                If MRd1 = objBending.Mrd(bWeb, 0, k1, k2, False, 20, True) Then
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                End If
                            End If
                        End If

                    ' For opção6 or opção10, Label15 is cleared only when CTemperature is exactly
                    ' 350. Otherwise it keeps its previous text.
                    Case (opção6 Or opção10)
                        If CTemperature = 350 Then
                            Label15.Text = ""
                        End If
                End Select


                ' Runs after the Select, so for opção9_1 it replaces whatever the cases wrote. VEd
                ' is scaled by 1000 and MEd by 1e6 before CriticalTemperature returns the
                ' explanation text.
                If opção9_1 = True Then
                    Dim VSd As Double = Val(CS_BendingShear.Label30.Text) 'shear
                    Dim NSd As Double = Val(CS_BendingShear.Label31.Text) 'tension
                    Dim bMajorAxis As Boolean
                    If CS_BendingShear.RadioButton8.Checked = True Then
                        bMajorAxis = True
                    Else
                        bMajorAxis = False
                    End If
                    Dim VEd As Double = Val(CS_BendingShear.TextBox2.Text) 'shear
                    Dim MEd As Double = Val(CS_BendingShear.TextBox3.Text) 'moment
                    Dim res As String = objBendingShear.CriticalTemperature(bMajorAxis, VSd, NSd, VEd * 1000.0#, MEd * 1000000.0#).TextRes

                    Label15.Text = T.T("It is due to the ") & res
                End If

                ' For opção9_2 or opção9_3, Label15 again takes the Results form's message,
                ' overriding the two steps above.
                If opção9_2 = True Or opção9_3 = True Then
                    Label15.Text = Results.lb_kyApoioEsqValidateMsg.Text

                End If
            Else
                ' Branch used when neither opção8 nor calctempo is set. It has no opçãoN_1 cases,
                ' and it passes 1 to FormatarNum for tension, compression and shear where the
                ' other branch passes 3.
                Select Case True
                    Case opção1 'tração
                        Label15.Text = T.T("Design tension force resistance: ") & FormatarNum(objTension.Nrd(CTemperature) * 0.001, 1) & " kN"
                    Case opção12 'compressão
                        Label15.Text = T.T("Design compression force resistance: ") & FormatarNum(objCrossSection.Nrd(CTemperature) * 0.001, 1) & " kN"
                    Case opção2 'Flexão
                        Dim Betay As Double = Val(RM_Compression.Text4.Text) * Val(RM_Compression.TextBox2.Text)
                        Dim Betaz As Double = Val(RM_Compression.TextBox1.Text) * Val(RM_Compression.TextBox4.Text)

                        Label15.Text = T.T("Design buckling resistance: ") & FormatarNum(objCompression.Nrd(CTemperature, Betay, Betaz, False).Nrd * 0.001, 3) & " kN"

                    Case opção3 'corte
                        Label15.Text = T.T("Design shear resistance: ") & FormatarNum(objShear.Vrd(bWeb, CTemperature, _
                            eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd * 0.001, 1) & " kN"
                    ' Bending here has no opçãoB check, unlike the matching case in the other
                    ' branch.
                    Case opção4 Or opção5 'flexão

                        If RM_Bending.optMajorAxis.Checked = True Then
                            bWeb = True
                        Else
                            bWeb = False
                        End If
                        k1 = Val(RM_Bending.lblK1.Text)
                        k2 = Val(RM_Bending.lblK2.Text)
                        Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                        Dim MRd1 As Double
                        If EncLat = True Then
                            MRd1 = Math.Min(objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, CTemperature, False), objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, 20, True))
                        Else
                            MRd1 = Math.Min(objBending.Mrd(bWeb, 0, k1, k2, False, CTemperature, False), objBending.Mrd(bWeb, 0, k1, k2, False, 20, True))
                        End If

                        Dim MRd2 As Double = 0
                        ' The same moment check again, for bending results when neither opção8 nor
                        ' calctempo is set.
                        If opção9_3 Then
                            Dim VSd As Double = Val(CS_BendingShear.Label30.Text) 'shear
                            Dim NSd As Double = Val(CS_BendingShear.Label31.Text) 'tension
                            Dim bMajorAxis As Boolean
                            If CS_BendingShear.RadioButton8.Checked = True Then
                                bMajorAxis = True
                            Else
                                bMajorAxis = False
                            End If

                            Dim res As String = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes

                            MRd1 = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                            MRd2 = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

                            If MRd1 > MRd2 Then
                                lblMomSignal.Text = "<"
                                lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified (") & res & ")"
                                lblMom1.ForeColor = Color.Black
                                lblMom2.ForeColor = Color.Black
                                lblMom3.ForeColor = Color.Black
                                lblMom4.ForeColor = Color.Black
                                lblMomfiEd.ForeColor = Color.Black
                                lblMomfiRd.ForeColor = Color.Black
                                lblMomSignal.ForeColor = Color.Black
                            Else
                                lblMomSignal.Text = ">"
                                lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified (") & res & ")"
                                lblMom1.ForeColor = Color.Red
                                lblMom2.ForeColor = Color.Red
                                lblMom3.ForeColor = Color.Red
                                lblMom4.ForeColor = Color.Red
                                lblMomfiEd.ForeColor = Color.Red
                                lblMomfiRd.ForeColor = Color.Red
                                lblMomSignal.ForeColor = Color.Red
                            End If
                        Else
                            If EncLat = True Then 'com encurv lateral
                                If MRd1 = objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                End If
                            Else
                                If MRd1 = objBending.Mrd(bWeb, 0, k1, k2, False, 20, True) Then
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRd1 * 0.000001, 3) & " kNm"
                                End If
                            End If
                        End If
                End Select
            End If

            ' Runs after both branches, so for opção9_3 this block gives the final Label15 text
            ' and moment labels. Its messages put the explanation after "verified" without
            ' parentheses.
            If opção9_3 = True Then
                Dim MRD1 As Double = 0

                Dim MRd2 As Double = 0
                If opção9_2 = True Or opção9_3 = True Then
                    Dim VSd As Double = Val(CS_BendingShear.Label30.Text) 'shear
                    Dim NSd As Double = Val(CS_BendingShear.Label31.Text) 'tension
                    Dim bMajorAxis As Boolean
                    If CS_BendingShear.RadioButton8.Checked = True Then
                        bMajorAxis = True
                    Else
                        bMajorAxis = False
                    End If

                    Dim res As String = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes
                    MRD1 = objBendingShear.Mrd_V(bMajorAxis, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VSd, NSd, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd

                    MRd2 = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#


                    ' Same strict comparison as the earlier blocks: equal resistance and moment
                    ' are shown in red with ">".
                    If MRD1 > MRd2 Then
                        lblMomSignal.Text = "<"
                        lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                        lblMomfiRd.Text = FormatarNum(MRD1 * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance verified ") & res & "."
                        lblMom1.ForeColor = Color.Black
                        lblMom2.ForeColor = Color.Black
                        lblMom3.ForeColor = Color.Black
                        lblMom4.ForeColor = Color.Black
                        lblMomfiEd.ForeColor = Color.Black
                        lblMomfiRd.ForeColor = Color.Black
                        lblMomSignal.ForeColor = Color.Black
                    Else
                        lblMomSignal.Text = ">"
                        lblMomfiEd.Text = FormatarNum(MRd2 * 0.000001, 3) & " kNm"
                        lblMomfiRd.Text = FormatarNum(MRD1 * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance not verified ") & res & "."
                        lblMom1.ForeColor = Color.Red
                        lblMom2.ForeColor = Color.Red
                        lblMom3.ForeColor = Color.Red
                        lblMom4.ForeColor = Color.Red
                        lblMomfiEd.ForeColor = Color.Red
                        lblMomfiRd.ForeColor = Color.Red
                        lblMomSignal.ForeColor = Color.Red
                    End If
                Else

                    If RM_Bending.optMajorAxis.Checked = True Then
                        bWeb = True
                    Else
                        bWeb = False
                    End If
                    k1 = Val(RM_Bending.lblK1.Text)
                    k2 = Val(RM_Bending.lblK2.Text)
                    Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                    ' Formats MRD1 with the same EN 1993-1-1 suffix rule as the bending cases
                    ' above.
                    If EncLat = True Then 'com encurv lateral
                        If MRD1 = objBending.Mrd(bWeb, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                            Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRD1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MRD1 * 0.000001, 3) & " kNm"
                        End If
                    Else
                        If MRD1 = objBending.Mrd(bWeb, 0, k1, k2, False, 20, True) Then
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRD1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MRD1 * 0.000001, 3) & " kNm"
                        End If
                    End If
                End If

            End If

            ' Label6 is hidden by default and shown only for opção3 when the profile is not CHS,
            ' SHS or RHS. It is also hidden when perfil equals the T.T result for "Other" and
            ' OtherProfile.RadioButton3 or RadioButton2 is checked.
            Label6.Visible = False
            If opção3 = True Then
                Dim perf1 As String = T.T("Other")
                If (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or _
                    (perfil = perf1 And (OtherProfile.RadioButton3.Checked = True Or OtherProfile.RadioButton2.Checked = True))) = False Then

                    ' The text is set only when cExposiçãoIH.RadioButton1 is checked. Otherwise
                    ' Label6 is shown with whatever text it had before.
                    If cExposiçãoIH.RadioButton1.Checked = True Then
                        If CS_Shear.RadioButton1.Checked = True Then
                            Label6.Text = T.T("(web section factor)")
                        Else
                            Label6.Text = T.T("(flanges section factor)")
                        End If
                    End If

                    Label6.Visible = True
                End If
            End If

            ' Counts as protected only when the protecção flag is set and a non-zero thickness
            ' exists. A thickness of 0 is reported as unprotected even with the flag on.
            If protecção = True And esp_prot <> 0 Then
                ' Label10 was set to the designation earlier in this pass, so the suffix is
                ' appended once per refresh and does not build up.
                Label10.Text &= T.T(" (protected)")
                Label2.Text = "p"
                ' Protected results use the short GroupBox1 and hide labels 19 to 29 listed here.
                GroupBox1.Size = New Size(496, 64)
                GroupBox2.Location = New Point(36, 130)
                Label19.Visible = False
                Label20.Visible = False
                Label21.Visible = False
                Label22.Visible = False
                Label23.Visible = False
                Label25.Visible = False
                Label28.Visible = False
                Label29.Visible = False
            Else
                Label10.Text &= T.T(" (unprotected)")
                Label2.Text = "m"

                ' When unprotected, defMassividade chooses between the short GroupBox1 (64 high,
                ' GroupBox2 at y 130) and the taller one (85, y 138) that shows those same labels.
                If defMassividade = False Then
                    GroupBox1.Size = New Size(496, 85)
                    GroupBox2.Location = New Point(36, 138)

                Else
                    GroupBox1.Size = New Size(496, 64)
                    GroupBox2.Location = New Point(36, 130)
                End If
                Label19.Visible = Not defMassividade
                Label20.Visible = Not defMassividade
                Label21.Visible = Not defMassividade
                Label22.Visible = Not defMassividade
                Label23.Visible = Not defMassividade
                Label25.Visible = Not defMassividade
                Label28.Visible = Not defMassividade
                Label29.Visible = Not defMassividade

            End If
        End If 'Me visible
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the About box closes, after which this form is shown and focused
    ''' again.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Leaving goes through ExitAll rather than closing this form, since FormClosing cancels
        ' ordinary closes.
        ExitAll()
    End Sub

    ''' <summary>
    ''' Except on Windows shutdown, a task-manager close or an application exit call, the close is
    ''' cancelled, so this form is not closed by the window. A user close goes through ExitAll, and
    ''' any other close reason just shows the form again.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' GoingExit lets a close pass through untouched.
        If e.CloseReason = System.Windows.Forms.CloseReason.WindowsShutDown OrElse e.CloseReason = System.Windows.Forms.CloseReason.TaskManagerClosing OrElse GoingExit Then Return
        e.Cancel = True
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()

        End If
    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles CustomizeToolStripMenuItem.Click
        ' The form is hidden while relatorio1 runs, then shown and raised again when it returns.
        HideWindow(Me)
        relatorio1()
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Calls the same ExitAll as the Exit menu item.
        ExitAll()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only the value the next run will compute is cleared: tempo_critico when calctempo is
        ' set, CTemperature when calctemp is set. The curve maxima and notTmax are also cleared,
        ' so Actualizar cannot show values from the previous run.
        If calctempo Then tempo_critico = 0
        If calctemp Then CTemperature = 0
        _Curvas.TmaxAço = 0
        _Curvas.TmaxComp = 0
        _Curvas.notTmax = False
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens the chart, whose Label2 caption was set by the last Actualizar pass.
        HideWindow(Me)
        Gráfico.Show()
        Gráfico.BringToFront()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' The shared message and title fields are set before they are copied into Dialog4.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim Dialog As DialogResult = Dialog4.ShowDialog

        ' Only Yes restarts everything. No or closing the dialog cancels.
        If Dialog <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        Else
            ' reiniciarTUDO runs before the initial menu is shown, so that menu opens on reset
            ' state. This form is hidden last.
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If

    End Sub

    Private Sub resUtilizador_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
