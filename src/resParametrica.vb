''' <summary>
''' Shows the results of a fire analysis for one steel profile and lets the user move on to the
''' curves, the chart, a report or a restart. Actualizar does the work: it reads shared flags and
''' values set elsewhere, such as CTemperature, tempo_critico, esp_prot and the opção flags. It lays
''' out the form and writes the message texts. It builds resistance calculators for the current
''' profile and puts the resulting resistance or check message into Label15. It also copies the
''' headline message into Gráfico.Label2, so the chart form shows the same text. Actualizar runs
''' whenever visibility changes, but it only calculates while the form is visible, unless a caller
''' forces it with Relatorio True. A single instance is kept through DefInstance, and the
''' FormClosing handler cancels most close requests so that instance survives.
''' </summary>
Public Class resParametrica

    ''' <summary>
    ''' Holds the shared instance that DefInstance hands out and rebuilds when needed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As resParametrica
    ''' <summary>
    ''' True only while the DefInstance getter is running the constructor of a new instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Creates the form on first use and creates it again once the old one is disposed, so callers
    ''' always get a usable form. The setter replaces the stored reference without disposing the old
    ''' form.
    ''' </summary>
    Public Shared Property DefInstance() As resParametrica
        Get
            ' A disposed form cannot be shown again, so a new instance takes its place.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New resParametrica()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As resParametrica)
            m_vb6FormDefInstance = Value
        End Set
    End Property

#Region " Verificar Trat. Térmico "
    ''' <summary>
    ''' Ends the whole application through ExitAll.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub
#End Region

#Region " Continuar "


    ''' <summary>
    ''' Clears the values produced by the last run before returning to Curvas. Only the quantity the
    ''' chosen mode computes is reset: tempo_critico in time mode (calctempo) and CTemperature in
    ''' temperature mode (calctemp).
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If calctempo Then
            tempo_critico = 0
        End If
        If calctemp Then
            CTemperature = 0
        End If
        ' Resets the peak temperatures and the "not reached" flag, so a stale notTmax cannot win
        ' the message selection in Actualizar on the next run.
        TmaxAço = 0
        TmaxComp = 0
        notTmax = False
        ' The form is hidden, not closed, so the DefInstance object survives. Hiding also fires
        ' VisibleChanged, and Actualizar then skips its calculations.
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()

    End Sub
#End Region

#Region " Gráfico "

    ''' <summary>
    ''' Opens the chart. Its Label2 already holds the message that Actualizar copied there.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        HideWindow(Me)
        Gráfico.Show()
        Gráfico.BringToFront()
    End Sub
#End Region

#Region " resParametrica_VisibleChanged "

    ''' <summary>
    ''' Fires on both show and hide. Actualizar does its calculations only while the form is
    ''' visible, so hiding just redoes the layout.
    ''' </summary>
    Private Sub resParametrica_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Actualizar(False)
    End Sub
#End Region

#Region " Actualizar "
    ''' <summary>
    ''' Lays out the form, then fills every result label from the shared state. Relatorio True
    ''' forces the calculations even when the form is hidden or vaiSair is set; otherwise they run
    ''' only while the form is visible and vaiSair is False.
    ''' </summary>
    Public Sub Actualizar(Optional ByVal Relatorio As Boolean = False)

        ' With neither opção9_2 nor opção9_3 set, the moment-comparison row is hidden and the form
        ' shrinks. Height 404 against 441 is 37 pixels, and the buttons at 346 against 378 move 32
        ' pixels.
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

            ' When opção9_2 is set, the taller layout is used but the moment labels are not
            ' switched on here, so they keep whatever visibility they had before.
            If opção9_2 = False Then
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

        ' Raises these two labels in the z-order so they draw above any control they overlap.
        lblMom2.BringToFront()
        lblMom4.BringToFront()
        ' VB's And evaluates both operands. The whole fill-in block below is skipped when the form
        ' is hidden or vaiSair is True, unless Relatorio is set.
        If (Me.Visible And vaiSair = False) Or Relatorio Then

            Dim FlexCalc As clsTension
            Dim CSFlex As clsCrossSection
            Dim ShearCalc As clsShear
            Dim MCalc As clsBendigShear
            Dim NCalc As clsCompression
            Dim BendingCalc As clsBending
            Dim ContBeam1 As clsContinousBeams

            Dim s1 As String
            Dim VbRd1 As Double
            Dim Mss1, NEd, NRk1 As Double
            Dim s4 As String

            ' Header values: the profile name, massividade with one decimal, and ksh_mass with one
            ' decimal. Label10 is set fresh here, so the protection suffix added near the end
            ' never piles up across calls.
            Label10.Text = profile.Designation
            Label11.Text = FormatarNum(massividade, 1)
            Label22.Text = FormatarNum(ksh_mass, 1)

            Label12.Text = FormatarNum(TmaxComp, 1) & " ºC"
            Label13.Text = FormatarNum(TmaxAço, 1) & " ºC"
            Label27.Text = FormatarNum(CTemperature, 1) & " ºC"
            Label14.Text = FormatarNum(tempoMaxComp, 2) & " min"
            Label38.Text = FormatarNum(tempoMaxAço, 2) & " min"
            ' The exact Double equality of p_tmax and p_tlim alone decides which fire-regime
            ' wording appears.
            If p_tmax = p_tlim Then
                Label6.Text = T.T("Fuel controlled fire.")
            Else
                Label6.Text = T.T("Ventilation controlled fire.")
            End If
            ' Panel1 is first shown for either esp flag, but the Select below hides it again in
            ' the espCalcular case. As a result Panel1 ends up visible only when
            ' espCalcular_allFire is set.
            If espCalcular Or espCalcular_allFire Then
                Panel1.Visible = True
            Else
                Panel1.Visible = False
            End If

            ' Cleared first so the chart shows no leftover text when none of the cases below
            ' match.
            Gráfico.Label2.Text = ""

            ' Select Case True runs only the first true flag, giving this priority:
            ' espCalcular_allFire, espCalcular, notTmax, calctempo, then calctemp. For example,
            ' with both notTmax and calctempo set, only the "not reached" message appears.
            Select Case True
                Case espCalcular_allFire
                    Panel1.Visible = True
                    ' Zero esp_prot means no protection is needed. Otherwise esp_prot is scaled by
                    ' 1000 and shown as whole millimetres, so 0.025 gives "25 mm".
                    If esp_prot = 0 Then
                        Label36.Text = T.T("/  Doesn't require fire protection.")
                    Else
                        Label36.Text = T.T("/  Minimum required thickness: ") & FormatarNum(esp_prot * 1000, 0) & " mm"
                    End If
                    ' Replace removes the "/ " separator so the chart text reads as a standalone
                    ' sentence.
                    Gráfico.Label2.Text = Replace(Label36.Text, "/ ", "")
                Case espCalcular
                    Panel1.Visible = False
                    ' espTempoResist is divided by 60 and written out without FormatarNum, so 1800
                    ' prints as "30". The thickness in Label9 is also unformatted, while the chart
                    ' copy is rounded to 0 decimals.
                    Label9.Text = T.T("Fire resistance time: ") & espTempoResist / 60 & T.T(" minutes    /    ")
                    If esp_prot = 0 Then
                        Label9.Text &= T.T("Doesn't require fire protection")
                        Gráfico.Label2.Text = T.T("Doesn't require fire protection")
                    Else
                        Label9.Text &= T.T("Minimum required thickness: ") & esp_prot * 1000 & " mm"
                        Gráfico.Label2.Text = T.T("Minimum required thickness: ") & FormatarNum(esp_prot * 1000, 0) & " mm"
                    End If
                ' HasThermalOnly selects the wording. Without it the message speaks of "the
                ' critical temperature"; with it, the CTemperature value itself is quoted.
                Case notTmax
                    If Navigation.HasThermalOnly = False Then
                        Label9.Text = T.T("The critical temperature is not reached during the fire.")
                    Else
                        Label9.Text = T.T("The temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is not reached during the fire.")
                    End If
                    Gráfico.Label2.Text = Label9.Text
                ' tempo_critico is divided by 60 and rounded to one decimal, so 930 shows as 15.5
                ' minutes. The target-temperature labels are shown because CTemperature is an
                ' input in this mode.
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
                ' In this mode CTemperature is the result and is already in Label9, so the
                ' separate temperature labels are hidden. OnlyWeb swaps in OnlyWebText in place of
                ' "the profile has".
                Case calctemp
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

            ' Defaults before the second Select: result group boxes hidden and Label8 shown. The
            ' Case Else branch reverses this.
            GroupBox1.Visible = False
            GroupBox3.Visible = False
            Label8.Visible = True

            ' A second first-match Select. The two compartment-only options put a single sentence
            ' in Label8 and overwrite the chart text set above; every other option shows the group
            ' boxes.
            Select Case True

                Case opção7_1
                    ' This option reports temp_compartimento, while opção8_1 reports CTemperature.
                    ' Both use tempo_critico in minutes.
                    Label8.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the compartment has a temperature of ") & FormatarNum(temp_compartimento, 1) & " ºC."
                    Gráfico.Label2.Text = Label8.Text
                Case opção8_1

                    Label8.Text = T.T("The compartment has a temperature of ") & FormatarNum(CTemperature, 1) & T.T(" ºC after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes.")
                    Gráfico.Label2.Text = Label8.Text
                Case Else

                    GroupBox1.Visible = True
                    GroupBox3.Visible = True
                    Label8.Visible = False
                    If espCalcular Then
                        ' GroupBox3 height is 90 for espCalcular, 110 without the moment row, and
                        ' 142 with it. The 32-pixel difference matches the shift of the buttons.
                        GroupBox3.Size = New Size(478, 90)
                    Else
                        If opção9_3 = False And opção9_2 = False Then
                            GroupBox3.Size = New Size(478, 110)
                        Else
                            GroupBox3.Size = New Size(478, 142)
                        End If
                    End If
            End Select

            ' Label15 is shown only for the member-resistance options and never in
            ' thickness-calculation mode. The opção9_1 block later forces it visible on its own.
            If (opção1 Or opção12 Or opção2 Or opção3 Or opção4 Or opção5) And espCalcular = False Then
                Label15.Visible = True
            Else
                Label15.Visible = False

            End If

            ' New calculators are built for the current profile on every refresh, so each one
            ' reflects the profile selected at this moment.
            FlexCalc = New clsTension(profile)
            CSFlex = New clsCrossSection(profile)
            ShearCalc = New clsShear(profile)
            MCalc = New clsBendigShear(profile)
            NCalc = New clsCompression(profile)
            BendingCalc = New clsBending(profile)
            ContBeam1 = New clsContinousBeams(profile)
            Dim momentLateralBucklingShear As clsGeneric.DevolverResultadosBS

            Dim ForçaCrit1 As Double

            Dim res_temp1 As Double

            Dim Mcr_LiML_s As Double
            Dim result As String


            Dim alfaLTB1, iz1 As Double
            Dim msdsl As Double
            Dim msd_side As Double = 0

            Dim nb_CHS As Boolean

            ' The shear calls use this flag. If neither radio button is checked it keeps its
            ' default False. The bending branches overwrite it from their own forms before calling
            ' Mrd or Mrd_V.
            If CS_Shear.RadioButton1.Checked Then
                nb_CHS = True
            ElseIf CS_Shear.RadioButton2.Checked Then
                nb_CHS = False
            End If

            ' Time-driven runs (opção8 or calctempo) go to the first Select. Every other run goes
            ' to the single-option Select in the Else branch.
            If (opção8 Or calctempo) Then

#Region " Option Tempo "
                ' The first case catches the "_1" variants. Inside it, several independent If
                ' blocks can each write Label15, and the last true one wins. For example, with
                ' opção3 and opção4 both set, the moment text replaces the shear text.
                Select Case True
                    Case opção1_1 Or opção12_1 Or opção2_1 Or opção3_1 Or opção4_1 Or opção5_1 Or opção9_1

#Region " Opção 1.2 "
                        ' The resistance is scaled by 0.001 and shown with three decimals in kN,
                        ' so 250000 shows as 250.000.
                        If opção1 Then
                            'Calcular valor da força axial de tração resistente de cálculo de acordo com a cláusula 5.4.3(2) da EN 1993-1-2, 
                            Label15.Text = T.T("Design axial load: ") & FormatarNum((FlexCalc.Nrd(CTemperature)) * 0.001, 3) & " kN"
                        End If
#End Region

#Region " Opção 1.4 "
                        If opção12 Then
                            'Calcular valor da força axial de compressão resistente de cálculo de acordo com a cláusula 4.2.3(1) da EN 1993-1-1,
                            'verificando a classe da secção recta nas condições de incêndio.
                            Label15.Text = T.T("Design axial load: ") & FormatarNum((CSFlex.Nrd(CTemperature)) * 0.001, 3) & " kN"
                        End If
#End Region

#Region " Opção 1.5 "
                        ' For this option the message is copied from the label on the Results
                        ' form, not computed here.
                        If opção2 Then
                            'Calcular valor da resistência à encurvadura de cálculo de acordo com a cláusula 6.3.1.1 da EN 1993-1-1. 
                            'Nos cálculos considera-se que o elemento se encontra em condições de incêndio
                            Label15.Text = Results.lb_kyApoioEsqValidateMsg.Text
                        End If
#End Region

#Region " Opção 2.1 "
                        If opção3 Then
                            'Calcular valor da força de corte de cálculo resistente de cálculo 
                            'de acordo com as cláusulas 6.2.6 (2) e (3) da EN 1993-1-1. 
                            Label15.Text = T.T("Design shear: ") & FormatarNum((ShearCalc.Vrd(nb_CHS, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd) * 0.001, 3) & " kN"

                        End If
#End Region

#Region " Opção 3 e 4"
                        ' Bending: the axis choice on RM_Bending goes into nb_CHS. k1 and k2 are
                        ' read back from RM_Bending labels with Val, which accepts only a leading
                        ' number with a period as decimal separator and yields 0 for text it
                        ' cannot read.
                        If opção4 Or opção5 Then
                            'Calcular valor do momento flector resistente de cálculo de acordo com o disposto 
                            'na cláusula 4.2.5 da norma EN 1993-1-1, 
                            'verificando as disposições acima referidas nas condições de incêndio, 
                            'utilizando os factores de redução referidos na cláusula 4.2.5.1 ou 4.2.5.2 
                            'da norma EN 1993-1-2, conforme o material em causa.

                            If RM_Bending.optMajorAxis.Checked Then
                                nb_CHS = True
                            Else
                                nb_CHS = False
                            End If

                            k1 = Val(RM_Bending.lblK1.Text)
                            k2 = Val(RM_Bending.lblK2.Text)

                            ' The Mcr text is multiplied by 1,000,000, the same factor later used
                            ' to turn moments back into kNm for display. Without EncLat, Mcr is
                            ' passed as 0 and the buckling flag as False.
                            ForçaCrit1 = Val(RM_Bending.txtMcr.Text)
                            ' The smaller of two Mrd calls governs: one at CTemperature with the
                            ' last flag False, and one at 20 with the last flag True. With results
                            ' of 180 and 150, res_temp1 is 150.
                            If EncLat Then
                                res_temp1 = Min(BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, CTemperature, False), BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, 20, True))
                            Else
                                res_temp1 = Min(BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, CTemperature, False), BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, 20, True))

                            End If
                            ' Reset so a value from an earlier call is never compared. It is
                            ' filled only on the opção9_3 path.
                            Mcr_LiML_s = 0
                            If opção9_3 Then

                                ' For the combined bending and shear check, the alpha and iz
                                ' values, the shear (times 1000) and the axis come from labels,
                                ' text boxes and a radio button on CS_BendingShear.
                                alfaLTB1 = Val(CS_BendingShear.Label30.Text)
                                iz1 = Val(CS_BendingShear.Label31.Text)
                                If CS_BendingShear.RadioButton8.Checked Then
                                    nb_CHS = True
                                Else
                                    nb_CHS = False
                                End If
                                ' Two Mrd_V calls with identical arguments: TextRes supplies the
                                ' wording added to Label15, and Mrd supplies the moment
                                ' resistance.
                                momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), alfaLTB1, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                                s1 = momentLateralBucklingShear.TextRes
                                momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), alfaLTB1, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                                res_temp1 = momentLateralBucklingShear.Mrd
                                ' The design moment typed on CS_BendingShear is scaled by
                                ' 1,000,000 into the same units as res_temp1.
                                Mcr_LiML_s = (Val(CS_BendingShear.TextBox3.Text) * 1000000)


                                ' The check passes only when resistance strictly exceeds the
                                ' design moment. Equal values, such as 150 against 150 kNm, take
                                ' the red ">" branch. "<" reads as design moment below resistance.
                                If res_temp1 > Mcr_LiML_s Then
                                    lblMomSignal.Text = "<"
                                    lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                                    lblMomfiRd.Text = FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                    Label15.Text = T.T("Resistance verified (") & s1 & ")"

                                    lblMom1.ForeColor = Color.Black
                                    lblMom2.ForeColor = Color.Black
                                    lblMom3.ForeColor = Color.Black
                                    lblMom4.ForeColor = Color.Black
                                    lblMomfiEd.ForeColor = Color.Black
                                    lblMomfiRd.ForeColor = Color.Black
                                    lblMomSignal.ForeColor = Color.Black
                                Else
                                    lblMomSignal.Text = ">"
                                    lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                                    lblMomfiRd.Text = FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                    Label15.Text = T.T("Resistance not verified ") & s1 & "."
                                    lblMom1.ForeColor = Color.Red
                                    lblMom2.ForeColor = Color.Red
                                    lblMom3.ForeColor = Color.Red
                                    lblMom4.ForeColor = Color.Red
                                    lblMomfiEd.ForeColor = Color.Red
                                    lblMomfiRd.ForeColor = Color.Red
                                    lblMomSignal.ForeColor = Color.Red
                                End If
                            Else
                                ' The EN 1993-1-1 suffix is added when the minimum came from the
                                ' 20 °C call. This is detected by recomputing that call and
                                ' testing exact Double equality, so a tie between the two calls
                                ' also shows the suffix.
                                If EncLat Then
                                    If res_temp1 = BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, 20, True) Then
                                        Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                    Else
                                        Label15.Text = (T.T("Design LTB moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & " kNm")
                                    End If

                                Else
                                    If res_temp1 = BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, 20, True) Then
                                        Label15.Text = T.T("Design moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                    Else
                                        Label15.Text = T.T("Design moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                    End If

                                End If
                            End If
                        End If
#End Region

#End Region

                    ' Reached only when no "_1" flag is set. As above, opção1, opção12 and opção2
                    ' can each overwrite Label15, in that order.
                    Case opção1 Or opção12 Or opção2

#Region " Opção 0 "
                        If opção1 Then
                            'Calcular valor da força axial de tração resistente de cálculo de acordo com a cláusula 5.4.3(2) da EN 1993-1-2, 
                            Label15.Text = T.T("Design tension force resistance: ") & FormatarNum((FlexCalc.Nrd(CTemperature)) * 0.001, 3) & " kN"
                        End If

#End Region

#Region " Opção 1 "
                        If opção12 Then
                            'Calcular valor da resistência ao esforço axial de compressão de acordo com a cláusula 6.2.4 da EN 1993-1-1. 
                            'Nos cálculos considera-se que o elemento se encontra em condições de incêndio
                            Label15.Text = T.T("Design compression force resistance: ") & FormatarNum((CSFlex.Nrd(CTemperature)) * 0.001, 3) & " kN"

                        End If
#End Region

#Region " Opção 1.5 "
                        ' NEd and NRk1 are each the product of two text-box values, computed even
                        ' when opção2 is False. They are passed to NCalc.Nrd together with
                        ' CTemperature and False.
                        NEd = (Val(RM_Compression.Text4.Text) * (Val(RM_Compression.TextBox2.Text)))
                        NRk1 = (Val(RM_Compression.TextBox1.Text) * (Val(RM_Compression.TextBox4.Text)))
                        If opção2 Then
                            'Calcular valor da resistência à encurvadura de cálculo de acordo com a cláusula 6.3.1.1 da EN 1993-1-1. 
                            Label15.Text = T.T("Design buckling resistance: ") & FormatarNum((NCalc.Nrd(CTemperature, NEd, NRk1, False).Nrd) * 0.001, 3) & " kN"

                        End If
#End Region

                    ' The shear calculation uses nb_CHS from the CS_Shear radio buttons read
                    ' earlier.
                    Case opção3

#Region " Opção 2 "
                        'Calcular valor da força de corte de cálculo resistente de cálculo 
                        'de acordo com as cláusulas 6.2.6 (2) e (3) da EN 1993-1-1. 
                        Label15.Text = T.T("Design shear resistance: ") & FormatarNum((ShearCalc.Vrd(nb_CHS, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd) * 0.001, 3) & " kN"

#End Region

                    ' Same bending logic as in the "_1" case. It is skipped when opçãoB is set,
                    ' and then no case writes Label15 for bending.
                    Case (opção4 Or opção5) And Not opçãoB

#Region " Opção 3 e 4"
                        'Calcular valor do momento flector resistente de cálculo de acordo com o disposto 
                        'na cláusula 4.2.5 da norma EN 1993-1-1, 
                        'verificando as disposições acima referidas nas condições de incêndio, 
                        'utilizando os factores de redução referidos na cláusula 4.2.5.1 ou 4.2.5.2 
                        'da norma EN 1993-1-2, conforme o material em causa.

                        If RM_Bending.optMajorAxis.Checked Then
                            nb_CHS = True
                        Else
                            nb_CHS = False
                        End If
                        k1 = Val(RM_Bending.lblK1.Text)
                        k2 = Val(RM_Bending.lblK2.Text)

                        ForçaCrit1 = Val(RM_Bending.txtMcr.Text)
                        If EncLat Then
                            res_temp1 = Min(BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, CTemperature, False), BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, 20, True))
                        Else
                            res_temp1 = Min(BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, CTemperature, False), BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, 20, True))

                        End If
                        Mcr_LiML_s = 0
                        If opção9_3 Then

                            alfaLTB1 = Val(CS_BendingShear.Label30.Text)
                            iz1 = Val(CS_BendingShear.Label31.Text)

                            If CS_BendingShear.RadioButton8.Checked Then
                                nb_CHS = True
                            Else
                                nb_CHS = False
                            End If


                            momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), alfaLTB1, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            result = momentLateralBucklingShear.TextRes
                            momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), alfaLTB1, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            res_temp1 = momentLateralBucklingShear.Mrd


                            Mcr_LiML_s = (Val(CS_BendingShear.TextBox3.Text) * 1000000)


                            If res_temp1 > Mcr_LiML_s Then
                                lblMomSignal.Text = "<"
                                lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified ") & result & "."
                                lblMom1.ForeColor = Color.Black
                                lblMom2.ForeColor = Color.Black
                                lblMom3.ForeColor = Color.Black
                                lblMom4.ForeColor = Color.Black
                                lblMomfiEd.ForeColor = Color.Black
                                lblMomfiRd.ForeColor = Color.Black
                                lblMomSignal.ForeColor = Color.Black
                            Else
                                lblMomSignal.Text = ">"
                                lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified ") & result & "."
                                lblMom1.ForeColor = Color.Red
                                lblMom2.ForeColor = Color.Red
                                lblMom3.ForeColor = Color.Red
                                lblMom4.ForeColor = Color.Red
                                lblMomfiEd.ForeColor = Color.Red
                                lblMomfiRd.ForeColor = Color.Red
                                lblMomSignal.ForeColor = Color.Red
                            End If
                        Else
                            If EncLat Then
                                If res_temp1 = BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, 20, True) Then
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                End If

                            Else
                                If res_temp1 = BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, 20, True) Then
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                End If

                            End If
                        End If
#End Region

                    ' Label15 is cleared only when CTemperature is exactly 350. Any other
                    ' temperature leaves Label15 as it was.
                    Case opção6 Or opção10

#Region " Opção 5 "
                        'Calcular valor do momento flector resistente de cálculo para polimento não uniforme de acordo
                        'com o disposto no documento DD ENV 1993-1-2 / 1996.
                        If CTemperature = 350 Then
                            Label15.Text = ""
                        End If
#End Region

                End Select

                ' Runs after the Select, so for opção9_1 this message replaces whatever Label15
                ' held. Here the Label30 value is stored in msd_side and passed to
                ' CriticalTemperature together with the shear (times 1000) and the moment (times
                ' 1,000,000).
                If opção9_1 Then

#Region " Opção 0bis "

                    msd_side = Val(CS_BendingShear.Label30.Text)
                    iz1 = Val(CS_BendingShear.Label31.Text)

                    If CS_BendingShear.RadioButton8.Checked Then
                        nb_CHS = True
                    Else
                        nb_CHS = False
                    End If

                    VbRd1 = Val(CS_BendingShear.TextBox2.Text)
                    msdsl = Val(CS_BendingShear.TextBox3.Text)

                    momentLateralBucklingShear = MCalc.CriticalTemperature(nb_CHS, msd_side, iz1, (VbRd1 * 1000), (msdsl * 1000000))
                    s4 = momentLateralBucklingShear.TextRes

                    Label15.Text = T.T("It is due to the ") & s4

                    Label15.Visible = True

#End Region

                End If

                ' Last write in the time branch. For opção9_3 the combined check further down
                ' overwrites Label15 again.
                If opção9_2 Or opção9_3 Then
                    Label15.Text = Results.lb_kyApoioEsqValidateMsg.Text
                End If

            Else

#Region " não tempo "
                ' Without time mode only the first true option is reported. Tension and shear are
                ' shown with one decimal; compression, buckling and moment with three.
                Select Case True

                    Case opção1

#Region " Opção 1 "
                        'Calcular valor da força axial de tração resistente de cálculo de acordo com a cláusula 5.4.3(2) da EN 1993-1-2, 
                        Label15.Text = T.T("Design tension force resistance: ") & FormatarNum((FlexCalc.Nrd(CTemperature)) * 0.001, 1) & " kN"

#End Region


                    Case opção12

#Region " Opção 2 "
                        'Calcular valor da resistência ao esforço axial de compressão de acordo com a cláusula 6.2.4 da EN 1993-1-1. 
                        'Nos cálculos considera-se que o elemento se encontra em condições de incêndio
                        Label15.Text = T.T("Design compression force resistance: ") & FormatarNum((CSFlex.Nrd(CTemperature)) * 0.001, 3) & " kN"

#End Region

                    ' NEd and NRk1 are built the same way as in the time branch, from products of
                    ' two RM_Compression text boxes.
                    Case opção2

#Region " Opção 3 "
                        'Calcular valor da resistência à encurvadura de cálculo de acordo com a cláusula 6.3.1.1 da EN 1993-1-1. 
                        'Nos cálculos considera-se que o elemento se encontra em condições de incêndio
                        NEd = (Val(RM_Compression.Text4.Text) * (Val(RM_Compression.TextBox2.Text)))
                        NRk1 = (Val(RM_Compression.TextBox1.Text) * (Val(RM_Compression.TextBox4.Text)))
                        Label15.Text = T.T("Design buckling resistance: ") & FormatarNum((NCalc.Nrd(CTemperature, NEd, NRk1, False).Nrd) * 0.001, 3) & " kN"

#End Region

                    ' Shear uses the nb_CHS value set from CS_Shear at the top of the calculation
                    ' block.
                    Case opção3

#Region " Opção 4 "
                        'Calcular valor da força de corte de cálculo resistente de cálculo 
                        'de acordo com as cláusulas 6.2.6 (2) e (3) da EN 1993-1-1. 
                        Label15.Text = T.T("Design shear resistance: ") & FormatarNum((ShearCalc.Vrd(nb_CHS, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd) * 0.001, 1) & " kN"

#End Region

                    ' Same bending and combined-check logic as in the time branch, but with no
                    ' opçãoB exclusion.
                    Case opção4 Or opção5

#Region " Opção 5 "

                        If RM_Bending.optMajorAxis.Checked Then
                            nb_CHS = True
                        Else
                            nb_CHS = False
                        End If
                        k1 = Val(RM_Bending.lblK1.Text)
                        k2 = Val(RM_Bending.lblK2.Text)

                        ForçaCrit1 = Val(RM_Bending.txtMcr.Text)
                        If EncLat Then
                            res_temp1 = Min(BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, CTemperature, False), BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, 20, True))
                        Else
                            res_temp1 = Min(BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, CTemperature, False), BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, 20, True))

                        End If

                        Mcr_LiML_s = 0

                        If opção9_3 Then

                            alfaLTB1 = Val(CS_BendingShear.Label30.Text)
                            iz1 = Val(CS_BendingShear.Label31.Text)

                            If CS_BendingShear.RadioButton8.Checked Then
                                nb_CHS = True
                            Else
                                nb_CHS = False
                            End If

                            momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), alfaLTB1, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            result = momentLateralBucklingShear.TextRes
                            momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), alfaLTB1, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            res_temp1 = momentLateralBucklingShear.Mrd

                            Mcr_LiML_s = (Val(CS_BendingShear.TextBox3.Text) * 1000000)

                            If res_temp1 > Mcr_LiML_s Then
                                lblMomSignal.Text = "<"
                                lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified ") & result & "."

                                lblMom1.ForeColor = Color.Black
                                lblMom2.ForeColor = Color.Black
                                lblMom3.ForeColor = Color.Black
                                lblMom4.ForeColor = Color.Black
                                lblMomfiEd.ForeColor = Color.Black
                                lblMomfiRd.ForeColor = Color.Black
                                lblMomSignal.ForeColor = Color.Black
                            Else
                                lblMomSignal.Text = ">"
                                lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified ") & result & "."
                                lblMom1.ForeColor = Color.Red
                                lblMom2.ForeColor = Color.Red
                                lblMom3.ForeColor = Color.Red
                                lblMom4.ForeColor = Color.Red
                                lblMomfiEd.ForeColor = Color.Red
                                lblMomfiRd.ForeColor = Color.Red
                                lblMomSignal.ForeColor = Color.Red
                            End If
                        Else
                            If EncLat Then
                                If res_temp1 = BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, 20, True) Then
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                End If

                            Else
                                If res_temp1 = BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, 20, True) Then
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(res_temp1 * 0.000001, 3) & " kNm"
                                End If

                            End If
                        End If

#End Region

                End Select
#End Region

            End If



            ' Runs after either branch. For opção9_3 it recalculates the bending and shear check
            ' and rewrites the moment labels and Label15, so this result is the one finally shown.
            If opção9_3 Then
                Mcr_LiML_s = 0
                If opção9_3 Or opção9_2 Then

                    ' The Label30 value is stored in msd_side here and passed in the alpha
                    ' position of Mrd_V, the same slot alfaLTB1 fills above.
                    msd_side = Val(CS_BendingShear.Label30.Text)
                    iz1 = Val(CS_BendingShear.Label31.Text)
                    If CS_BendingShear.RadioButton8.Checked Then
                        nb_CHS = True
                    Else
                        nb_CHS = False
                    End If

                    momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), msd_side, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    s1 = momentLateralBucklingShear.TextRes
                    momentLateralBucklingShear = MCalc.Mrd_V(nb_CHS, (Val(CS_BendingShear.TextBox2.Text) * 1000), msd_side, iz1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    Mss1 = momentLateralBucklingShear.Mrd

                    Mcr_LiML_s = Val(CS_BendingShear.TextBox3.Text) * 1000000
                    ' Same strict test as above: a tie counts as not verified and turns the row
                    ' red.
                    If Mss1 > Mcr_LiML_s Then
                        lblMomSignal.Text = "<"
                        lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                        lblMomfiRd.Text = FormatarNum(Mss1 * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance verified ") & s1 & "."
                        lblMom1.ForeColor = Color.Black
                        lblMom2.ForeColor = Color.Black
                        lblMom3.ForeColor = Color.Black
                        lblMom4.ForeColor = Color.Black
                        lblMomfiEd.ForeColor = Color.Black
                        lblMomfiRd.ForeColor = Color.Black
                        lblMomSignal.ForeColor = Color.Black
                    Else
                        lblMomSignal.Text = ">"
                        lblMomfiEd.Text = FormatarNum(Mcr_LiML_s * 0.000001, 3) & " kNm"
                        lblMomfiRd.Text = FormatarNum(Mss1 * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance not verified ") & s1 & "."
                        lblMom1.ForeColor = Color.Red
                        lblMom2.ForeColor = Color.Red
                        lblMom3.ForeColor = Color.Red
                        lblMom4.ForeColor = Color.Red
                        lblMomfiEd.ForeColor = Color.Red
                        lblMomfiRd.ForeColor = Color.Red
                        lblMomSignal.ForeColor = Color.Red
                    End If

                Else

                    If RM_Bending.optMajorAxis.Checked Then
                        nb_CHS = True
                    Else
                        nb_CHS = False
                    End If
                    k1 = Val(RM_Bending.lblK1.Text)
                    k2 = Val(RM_Bending.lblK2.Text)

                    ForçaCrit1 = Val(RM_Bending.txtMcr.Text)
                    If EncLat Then
                        If Mss1 = BendingCalc.Mrd(nb_CHS, ForçaCrit1 * 1000000, k1, k2, True, 20, True) Then
                            Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mss1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = (T.T("Design LTB moment resistance: ") & FormatarNum(Mss1 * 0.000001, 3) & " kNm")
                        End If
                    Else
                        If Mss1 = BendingCalc.Mrd(nb_CHS, 0, k1, k2, False, 20, True) Then
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mss1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mss1 * 0.000001, 3) & " kNm"
                        End If
                    End If
                End If
            End If

            ' Hidden by default. Shown only for shear on open sections. Its text changes only for
            ' four-sided exposure; otherwise it keeps the text from an earlier call.
            Label39.Visible = False
            If opção3 Then

                Dim general As String = T.T("Other")
                ' And binds tighter than Or. CHS, SHS and RHS are always excluded, while the
                ' translated "Other" profile is excluded only when RadioButton3 or RadioButton2 on
                ' OtherProfile is checked.
                If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or perfil = general And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked)) Then
                    If cExposiçãoIH.RadioButton1.Checked Then   'membros com exposição em 4 lados com secção I ou H

                        If CS_Shear.RadioButton1.Checked Then
                            Label39.Text = T.T("(web section factor)")
                        Else
                            Label39.Text = T.T("(flanges section factor)")
                        End If
                    End If
                    Label39.Visible = True
                End If

            End If

            ' A profile counts as protected only when protecção is set and esp_prot is non-zero.
            ' Label2 then shows "p" in place of "m", the header group shrinks to 64 pixels, and
            ' the section-factor labels are hidden.
            If protecção And esp_prot <> 0 Then
                Label10.Text = Label10.Text & T.T(" (protected)")
                Label2.Text = "p"
                GroupBox1.Size = New Size(478, 64)
                GroupBox2.Location = New Point(36, 118)
                Label19.Visible = False
                Label20.Visible = False
                Label21.Visible = False
                Label22.Visible = False
                Label23.Visible = False
                Label25.Visible = False
                Label28.Visible = False
                Label29.Visible = False
            Else
                Label10.Text = Label10.Text & T.T(" (unprotected)")
                Label2.Text = "m"
                ' For unprotected profiles the section-factor labels appear unless defMassividade
                ' is set. Showing them makes GroupBox1 21 pixels taller (85 against 64) and moves
                ' GroupBox2 down 12 pixels (130 against 118).
                If Not defMassividade Then
                    GroupBox1.Size = New Size(478, 85)
                    GroupBox2.Location = New Point(36, 130)
                Else
                    GroupBox1.Size = New Size(478, 64)
                    GroupBox2.Location = New Point(36, 118)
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

        End If

    End Sub
#End Region

#Region " Relatório TuBound "

    ''' <summary>
    ''' The About dialog is modal while this form is hidden, and the form returns to the front once
    ''' the dialog closes.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    ''' <summary>
    ''' Every close request but a shutdown, a task-manager close or application exit is cancelled,
    ''' so the form is otherwise kept, and DefInstance keeps returning the same object. Only a user
    ''' close goes on to ExitAll. Any other reason just shows the form again.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True

        If e.CloseReason = CloseReason.UserClosing Then
            ' Showing the form first leaves it on screen if ExitAll returns.
            Me.Show()
            Me.Focus()

            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If

    End Sub

    ''' <summary>
    ''' relatorio1 runs while the form is hidden. Showing the form again fires VisibleChanged, so
    ''' Actualizar refreshes every label afterwards.
    ''' </summary>
    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click

        HideWindow(Me)
        relatorio1()
        Me.Show()
        Me.BringToFront()

    End Sub
#End Region

#Region " Início "


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        ' The shared message and title variables are set, then copied into Dialog4 before it is
        ' shown modally.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")

        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim res As DialogResult = Dialog4.ShowDialog()

        ' Any answer other than Yes, including closing the dialog, leaves all state untouched.
        If res <> DialogResult.Yes Then Exit Sub

        ' State is reset before the initial menu appears. Hiding this form afterwards fires
        ' VisibleChanged, and Actualizar then skips its calculations.
        reiniciarTUDO()

        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()

    End Sub
#End Region

    Private Sub resParametrica_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
