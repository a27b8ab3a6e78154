Imports System.Reflection

''' <summary>
''' Localised fire of EN 1991-1-2, Annex C (modules _FogoLocalizado and _Curvas and the fl_ forms),
''' against values worked out by hand from the Annex's formulas:
''' L_f = -1.02 D + 0.0148 Q^(2/5) (C.1); Heskestad θ(z) = 20 + 0.25 Q_c^(2/3) (z - z0)^(-5/3) ≤ 900,
''' Q_c = 0.8 Q, z0 = -1.02 D + 0.00524 Q^(2/5) (C.2, C.3); Hasemi h(y) with
''' y = (r + H + z')/(L_h + H + z'), L_h = 2.9 H (Q_H*)^0.33 - H, Q_H* = Q/(1.11e6 H^2.5),
''' z' = 2.4 D (Q_D*^(2/5) - Q_D*^(2/3)) for Q_D* &lt; 1 (C.4 to C.7); RHR curve of Annex E.4.
''' </summary>
Public Class LocalisedFireTests

    Private Const Passo As Double = 5

    Private Shared ReadOnly Property F As Global.Fidesc4.My.MyProject.MyForms
        Get
            Return Global.Fidesc4.My.MyProject.Forms
        End Get
    End Property

    Private Shared Sub Invocar(ByVal form As Object, ByVal metodo As String)
        Dim m As MethodInfo = form.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance)
        m.Invoke(form, New Object() {Nothing, EventArgs.Empty})
    End Sub

#Region "Hand calculation"

    ' EN 1993-1-2, 3.4.1.2, specific heat of carbon steel [J/kgK].
    Private Shared Function Ca(ByVal t As Double) As Double
        If t < 600 Then Return 425 + 0.773 * t - 0.00169 * t ^ 2 + 0.00000222 * t ^ 3
        If t < 735 Then Return 666 + 13002 / (738 - t)
        If t < 900 Then Return 545 + 17820 / (t - 731)
        Return 650
    End Function

    ' Hasemi flux (C.4 to C.7) [W/m²] of one fire: Q [W], D, H, r [m].
    Private Shared Function Hasemi(ByVal Q As Double, ByVal D As Double, ByVal H As Double, ByVal r As Double) As Double
        Dim QH As Double = Q / (1110000.0 * H ^ 2.5)
        Dim Lh As Double = 2.9 * H * QH ^ 0.33 - H
        Dim QD As Double = Q / (1110000.0 * D ^ 2.5)
        Dim zl As Double
        If QD < 1 Then zl = 2.4 * D * (QD ^ 0.4 - QD ^ (2 / 3)) Else zl = 2.4 * D * (1 - QD ^ 0.4)
        Dim y As Double = (r + H + zl) / (Lh + H + zl)
        If y <= 0.3 Then Return 100000
        If y < 1 Then Return 136300 - 121000 * y
        Return 15000 * y ^ -3.7
    End Function

    ' Heskestad plume temperature (C.2) [ºC]: Q [W], D, z [m].
    Private Shared Function Heskestad(ByVal Q As Double, ByVal D As Double, ByVal z As Double) As Double
        If Q <= 0 Then Return 20
        Dim z0 As Double = -1.02 * D + 0.00524 * Q ^ 0.4
        If z <= z0 Then Return 900
        Return Math.Min(900, 20 + 0.25 * (0.8 * Q) ^ (2 / 3) * (z - z0) ^ (-5 / 3))
    End Function

    ' EN 1993-1-2, 4.2.5.1 with the net flux of EN 1991-1-2 (C.8): the member gets the flux h
    ' [W/m²] and loses α_c = 35 and ε_m = 0.7. First time [s] the steel passes tcr, 1 s steps.
    Private Shared Function TempoFluxo(ByVal h As Func(Of Double, Double), ByVal kshAmV As Double, ByVal tcr As Double) As Double
        Dim a As Double = 20
        For t As Integer = 1 To 21600
            Dim net As Double = h(t) - 35 * (a - 20) - 0.0000000567 * 0.7 * ((a + 273) ^ 4 - 293.0 ^ 4)
            a += kshAmV / (Ca(a) * 7850) * net
            If a > tcr Then Return t
        Next
        Return -1
    End Function

    ' Same, the member in gas at the temperature gas(t) (EN 1991-1-2, 3.1).
    Private Shared Function TempoGas(ByVal gas As Func(Of Double, Double), ByVal kshAmV As Double, ByVal tcr As Double) As Double
        Dim a As Double = 20
        For t As Integer = 1 To 21600
            Dim g As Double = gas(t)
            a += kshAmV / (Ca(a) * 7850) * (35 * (g - a) + 0.0000000567 * 0.7 * ((g + 273) ^ 4 - (a + 273) ^ 4))
            If a > tcr Then Return t - 1
        Next
        Return -1
    End Function

    ' EN 1993-1-2, 4.2.5.2 with the gas taken as a surface of Am/V = 10000 m-1 heated by the flux
    ' h(t) [W/m²], the program's stand-in for the gas of a localised fire. lambda(θ) is the
    ' protection's conductivity at the mean of steel and that surface; the steel is held for atraso
    ' seconds from 100 ºC on, while the surface goes on. Steel temperature after each second.
    Private Shared Iterator Function Protegido(ByVal h As Func(Of Double, Double), ByVal dp As Double, ByVal lambda As Func(Of Double, Double),
                                               ByVal atraso As Double) As IEnumerable(Of Double)
        Dim ApV As Double = profile.P / profile.Aorig * 1000, rho As Double = 800, cp As Double = 1700
        Dim g As Double = 20, a As Double = 20, inicio As Boolean = True
        For t As Integer = 1 To 21600
            Dim g0 As Double = g
            g += 10000 / (Ca(g) * 7850) * (h(t) - 35 * (g - 20) - 0.0000000567 * 0.7 * ((g + 273) ^ 4 - 293.0 ^ 4))
            If a >= 100 And atraso > 0 Then
                atraso -= 1
            Else
                Dim phi As Double = cp * rho * dp * ApV / (Ca(a) * 7850)
                Dim d As Double = lambda((a + g0) / 2) * ApV / (dp * Ca(a) * 7850 * (1 + phi / 3)) * (g - a) - (Math.Exp(phi / 10) - 1) * (g - g0)
                If d < 0 And inicio Then d = 0 Else inicio = False
                a += d
            End If
            Yield a
        Next
    End Function

#End Region

    ' HE 140 B, carbon steel, unprotected, four sides, critical time at tcr under the localised fire.
    Private Shared Sub Preparar(ByVal tcr As Double)
        Dim p As New clsSection
        p.UserDefined = True
        p.Type = clsSection.ProfileType.I
        p.Fabrication = clsSection.ProfileFabrication.Rolled
        p.h = 140 : p.b = 140 : p.tw = 7 : p.tf = 12 : p.r = 12
        p.ActualTipoAco = clsSection.enumTiposAco.Carbono
        p.Calculate()
        profile = p
        perfil = "HE"
        opção3 = False : opção5 = False : opção7 = False : opção8 = False : opção8_1 = False
        opção7_1 = False : opção9_3 = False : opção10 = False
        calctemp = False : calctempo = True : CTemperature = tcr
        protecção = False : revInterpol = False : espCalcular = False : espCalcular_allFire = False
        calcTempoAtraso = False : esp_prot = 0 : defMassividade = False : message = ""
        _Curvas.TmaxAço = 0 : _Curvas.TmaxComp = 0 : _Curvas.notTmax = False
        F.cExposiçãoIH.Option1.Checked = True
        F.cExposiçãoIH.Option4.Checked = True
        F.Curvas.Option6.Checked = True
        alfaconv = 35
        Limpar()
        ' Results are left with Back before a new calculation.
        F.resFogoLocalizado.Hide()
    End Sub

    Private Shared Sub Limpar()
        fl_NumSeparated = 1 : fl_CurSeparated = 1
        tg = 0 : tdecay = 0
        fl_HFlag = False : fl_HFlagContinue = False
        For n As Integer = 0 To fl_MaxNumFL
            fl_MaxAreaFlag(n) = False : fl_Area(n) = 0 : fl_Definido(n) = False : TabelasQ(n) = Nothing
        Next
    End Sub

    ' One fire, 4 MW from 0 to 60 min, D = 2 m.
    Private Shared Sub FogoConstante(ByVal H As Double)
        Limpar()
        QfuncT = True
        tabelaQ = New Double(,) {{0, 60}, {4, 4}}
        fl_Afi(1) = Math.PI
        fl_D(1) = 2
        fl_H = H
        calc_maxQ()
    End Sub

    ' One fire over the member (r = 0, H = 3 m, D = 2 m): 4 MW for 5 min, falling to 1 MW at 9 min,
    ' then steady to 360 min; the area is at its largest from the start and keeps it. Protected with
    ' λ = 0.2 W/mK, ρ = 800 kg/m³, c = 1700 J/kgK and 20 % moisture. Returns the incident flux h(t).
    Private Shared Function FogoProtegido(ByVal tcr As Double) As Func(Of Double, Double)
        Preparar(tcr)
        QfuncT = True
        tabelaQ = New Double(,) {{0, 5, 9, 360}, {4, 4, 1, 1}}
        fl_Afi(1) = Math.PI : fl_D(1) = 2 : fl_H = 3 : fl_r(1) = 0
        calc_maxQ()
        calc_Lf()
        protecção = True
        condtprot = 0.2 : densprot = 800 : caloreprot = 1700 : teorHumidade = 20
        Return Function(t) Hasemi(1000000.0 * Math.Max(1, Math.Min(4, 4 - 3 * (t - 300) / 240)), 2, 3, 0)
    End Function

    ' First whole millimetre whose critical time at 300 ºC reaches tempo [s]; with atraso the
    ' moisture delay p ρ dp² / (5 λ) = 0.96 mm² s.
    Private Shared Function PrimeiroMilimetro(ByVal h As Func(Of Double, Double), ByVal tempo As Double, ByVal atraso As Boolean) As Double
        Dim mm As Integer = 1
        Do While Protegido(h, mm / 1000, Function(x) 0.2, If(atraso, 0.96 * mm ^ 2, 0)).TakeWhile(Function(a) a <= 300).Count() < tempo
            mm += 1
        Loop
        Return mm
    End Function

    <Fact>
    Public Sub ComprimentoDaChama_C1()
        FogoConstante(3)
        calc_Lf()
        ' -1.02·2 + 0.0148·(4e6)^0.4 = 4.4327 m, over H = 3 m.
        Assert.Equal(4000000.0, fl_Qmax(1), 6)
        Assert.Equal(4.4327, fl_Lf(1), 3)
    End Sub

    <Fact>
    Public Sub TemperaturaDeHeskestad_C2()
        FogoConstante(6)
        fl_z = 4
        ' z0 = -2.04 + 0.00524·437.42 = 0.2517 m; θ = 20 + 0.25·(3.2e6)^(2/3)·3.7483^(-5/3) = 620.22 ºC.
        Assert.Equal(620.22, tetafogolocal(600), 1)
        ' Below z0 the plume is taken at its 900 ºC cap.
        fl_z = 0.2
        Assert.Equal(900.0, tetafogolocal(600), 6)
    End Sub

    <Fact>
    Public Sub FluxoDeHasemi_C4()
        FogoConstante(3)
        fl_Lf(1) = 4.4327
        fl_r(1) = 2
        ' Q_H* = 0.23117, L_h = 2.3656 m; Q_D* = 0.63703, z' = 0.45409 m; y = 0.93718;
        ' h = 136300 - 121000·0.93718 = 22901.2 W/m². At 20 ºC the member loses nothing.
        Assert.Equal(22901.17, fl_densfluxo(20, 600), 1)
        ' r = 6 m: y = 1.6245 > 1, h = 15000·y^-3.7 = 2491.29 W/m².
        fl_r(1) = 6
        Assert.Equal(Hasemi(4000000.0, 2, 3, 6), fl_densfluxo(20, 600), 3)
        Assert.Equal(2491.29, fl_densfluxo(20, 600), 1)
    End Sub

    <Fact>
    Public Sub TabelaRHR_VirgulaDecimal_LidaComoPonto()
        Preparar(550)
        Dim x As fl_xlQ = F.fl_xlQ
        x.DataGridView1.Rows.Clear()
        x.DataGridView1.Rows.Add("0", "2,5")
        x.DataGridView1.Rows.Add("60", "2,5")
        Invocar(x, "Command3_Click")
        Assert.Equal(2.5, tabelaQ(1, 1), 9)
    End Sub

    ''' <summary>
    ''' A table fire after a parameter fire that left tdecay = 300 s: 0 to 4 MW over 10 min, so the
    ''' area grows to Afi = π m² (D = 2 m) at the peak and L_f is C.1's 4.4327 m.
    ''' </summary>
    <Fact>
    Public Sub TabelaRHR_DepoisDeParametros_ComprimentoDaChama()
        Limpar()
        tdecay = 300
        QfuncT = True
        tabelaQ = New Double(,) {{0, 10, 60}, {0, 4, 4}}
        fl_Afi(1) = Math.PI
        fl_D(1) = 2
        fl_H = 3
        calc_maxQ()
        calc_Lf()
        Assert.Equal(4.4327, fl_Lf(1), 3)
    End Sub

    ''' <summary>
    ''' Fire by its parameters (fl_Incêndio), office, not reaching the ceiling, then z on
    ''' fl_nAtingeTecto and the critical time; the .thermal file gives the inputs back.
    ''' </summary>
    <Fact>
    Public Sub Parametros_ChamaAbaixoDoTecto_Heskestad()
        Preparar(450)
        QfuncT = False
        Dim frm As fl_Incêndio = F.fl_Incêndio
        frm.LoadMe(True)
        frm.ComboBox1.SelectedIndex = 4
        ' Office, Tables E.4 (80% fractile) and E.5.
        Assert.Equal("511", frm.TextBox11.Text)
        Assert.Equal("250", frm.TextBox16.Text)
        Assert.Equal("300", frm.ComboBox2.Text)
        frm.CheckBox1.Checked = True
        frm.TextBox14.Text = "1.5"
        frm.TextBox17.Text = "10"
        frm.TextBox19.Text = "3"
        ' q_f,d = 511·0.8·1.5·1·0.61 = 374.052 MJ/m².
        Assert.Equal(374.052, frm.CalcQfd(), 6)
        Invocar(frm, "Command4_Click")

        ' Q = 10·250 kW = 2.5 MW; t_g = 300·√2.5 = 474.34 s; 70% of 3740.52 MJ burnt at
        ' 1363.57 s; end at 1363.57 + 2·0.3·3740.52/2.5 = 2261.30 s.
        Assert.Equal(374.052, fl_qfd, 6)
        Assert.Equal(2500000.0, fl_Qmax(1), 3)
        Assert.Equal(1363.573, tdecay, 2)
        Assert.Equal(2261.298, tfinal, 2)
        ' L_f = -1.02·3.5682 + 0.0148·(2.5e6)^0.4 = 1.7238 m < H = 3 m.
        Assert.Equal(1.7238, fl_Lf(1), 3)
        Assert.False(fl_ChamaAtingeTecto(1))

        Dim nat As fl_nAtingeTecto = F.fl_nAtingeTecto
        nat.TextBox1.Text = "1.5"
        fl_SaveAsUser_Changes = False
        Invocar(nat, "Command4_Click")
        Assert.Equal(1.5, fl_z, 9)
        ' The results window shows this fire, also when an earlier run had shown it already.
        Assert.StartsWith(T.T("Maximum length, Lf: ") & FormatarNum(1.7238, 2), F.resFogoLocalizado.Label38.Text)

        Dim tgv As Double = tg, tdv As Double = tdecay, tfv As Double = tfinal
        Dim gas As Func(Of Double, Double) =
            Function(t As Double)
                Dim Q As Double
                If t < tgv Then
                    Q = 1000000.0 * (t / 300) ^ 2
                ElseIf t < tdv Then
                    Q = 2500000.0
                ElseIf t > tfv Then
                    Q = 0
                Else
                    Q = 2500000.0 * (t - tfv) / (tdv - tfv)
                End If
                ' The fire area grows with Q up to 10 m² and stays there.
                Dim A As Double = If(t < tgv, Q / 250000.0, 10)
                Return Heskestad(Q, Math.Sqrt(4 * A / Math.PI), 1.5)
            End Function
        Dim manual As Double = TempoGas(gas, ksh_mass, 450)
        Assert.True(manual > 0)
        Assert.InRange(tempo_critico, manual - Passo, manual + Passo)

        ' Saved and opened again, the inputs come back.
        Dim ficheiro As String = IO.Path.GetTempFileName()
        Assert.True(fl_SaveAsUser(ficheiro, False, nat.TextBox1.Text))
        frm.TextBox17.Text = "99"
        frm.CheckBox1.Checked = False
        nat.TextBox1.Text = ""
        Assert.True(fl_OpenFile(ficheiro))
        Assert.Equal("10", frm.TextBox17.Text)
        Assert.Equal("1.5", nat.TextBox1.Text)
        Assert.Equal(374.052, frm.CalcQfd(), 6)
        IO.File.Delete(ficheiro)
    End Sub

    ''' <summary>
    ''' Fire by its RHR table (tabelaQ as fl_xlQ leaves it), diameter and H on fl_Utilizador2,
    ''' flame reaching the ceiling, r on fl_AtingeTecto and the critical time.
    ''' </summary>
    <Fact>
    Public Sub TabelaRHR_ChamaNoTecto_Hasemi()
        Preparar(350)
        FogoConstante(3)
        Dim u As fl_Utilizador2 = F.fl_Utilizador2
        u.RadioButton2.Checked = True
        u.TextBox1.Text = "2"
        u.TextBox8.Text = "3"
        Invocar(u, "Command4_Click")
        Assert.Equal(4.4327, fl_Lf(1), 3)
        Assert.True(fl_ChamaAtingeTecto(1))

        Dim at As fl_AtingeTecto = F.fl_AtingeTecto
        at.TextBox1.Text = "2"
        fl_SaveAsQfunct_Changes = False
        Invocar(at, "Command4_Click")

        ' 22901.2 W/m² all along the 60 min.
        Dim manual As Double = TempoFluxo(Function(t) Hasemi(4000000.0, 2, 3, 2), ksh_mass, 350)
        Assert.True(manual > 0)
        Assert.InRange(tempo_critico, manual - Passo, manual + Passo)
    End Sub

    <Fact>
    Public Sub Protegido_PropriedadesVariaveis_NaMediaEntreAcoESuperficie()
        Dim h As Func(Of Double, Double) = FogoProtegido(300)
        ' Conductivity 0.05 W/mK at 20 ºC rising to 0.65 W/mK at 1200 ºC, no moisture.
        revTemp = New Double(,) {{20, 1200}, {800, 800}, {0.05, 0.65}, {1700, 1700}, {0, 0}}
        revInterpol = True
        esp_prot = 0.01
        Dim t As Double = fl_tempoprot(300)
        Dim manual As Double = Protegido(h, 0.01, Function(x) 0.05 + 0.6 * (x - 20) / 1180, 0).TakeWhile(Function(a) a <= 300).Count()
        Assert.InRange(t, manual - Passo, manual + Passo)
    End Sub

    <Fact>
    Public Sub Protegido_AtrasoPorHumidade_SuperficieContinua()
        Dim h As Func(Of Double, Double) = FogoProtegido(300)
        ' 20 mm: tv = 20·800·0.02²/(5·0.2) = 6.4 min, while the fire dies down.
        esp_prot = 0.02
        calcTempoAtraso = True
        Dim manual As Double = Protegido(h, 0.02, Function(x) 0.2, 384).ElementAt(1199)
        Assert.InRange(fl_temperaturaprot(1200), manual - 1, manual + 1)
        Dim t As Double = fl_tempoprot(300)
        manual = Protegido(h, 0.02, Function(x) 0.2, 384).TakeWhile(Function(a) a <= 300).Count()
        Assert.InRange(t, manual - Passo, manual + Passo)
    End Sub

    <Fact>
    Public Sub Protegido_EspessuraComAtraso_PrimeiroMilimetroQueChega()
        Dim h As Func(Of Double, Double) = FogoProtegido(300)
        calcTempoAtraso = True
        espCalcular = True
        espTempoResist = 42 * 60
        fl_tempoprot(300)
        Assert.Equal("", message)
        Assert.Equal(PrimeiroMilimetro(h, espTempoResist, True), Math.Round(esp_prot * 1000, 6))
    End Sub

    <Fact>
    Public Sub Protegido_Espessura_FactorDaSeccaoDoPerfil_SemFactorDefinido()
        Dim h As Func(Of Double, Double) = FogoProtegido(300)
        ' A section factor left typed on Form10 is not the profile's while defMassividade is off.
        F.Form10.Combo1.SelectedIndex = 13
        F.Form10.Text2.Text = "100"
        espCalcular = True
        espTempoResist = 35 * 60
        fl_tempoprot(300)
        F.Form10.Combo1.SelectedIndex = -1
        Assert.Equal("", message)
        Assert.Equal(PrimeiroMilimetro(h, espTempoResist, False), Math.Round(esp_prot * 1000, 6))
    End Sub

    ''' <summary>
    ''' Two separate fires (fl_Multiplos), both 3 MW with D = 2 m under H = 2.5 m, at r = 1.5 m and
    ''' r = 3 m: the fluxes add. The multiple-fire file is saved, opened again and calculated.
    ''' </summary>
    <Fact>
    Public Sub DoisFogos_FluxosSomados()
        Preparar(450)
        fl_NumSeparated = 2
        Dim mult As fl_Multiplos = F.fl_Multiplos
        For n As Integer = 1 To 2
            TabelasQ(n) = New Double(,) {{0, 60}, {3, 3}}
            fl_Afi(n) = Math.PI
            fl_D(n) = 2
            fl_Definido(n) = True
            fl_Definido_Afi(n) = False
        Next
        fl_r(1) = 1.5
        fl_r(2) = 3
        mult.TextBox1.Text = "2.5"
        Dim ficheiro As String = IO.Path.GetTempFileName()
        Assert.True(mult.Save(ficheiro))

        Limpar()
        fl_r(1) = 0 : fl_r(2) = 0
        mult.TextBox1.Text = ""
        Assert.True(mult.Open(ficheiro))
        IO.File.Delete(ficheiro)
        Assert.Equal(2, fl_NumSeparated)
        Assert.Equal(2.5, fl_H, 9)
        Assert.Equal(3.0, fl_r(2), 9)

        mult.Calculate()
        ' L_f = -2.04 + 0.0148·(3e6)^0.4 = 3.7291 m ≥ 2.5 m for both.
        Assert.True(fl_ChamaAtingeTecto(1) And fl_ChamaAtingeTecto(2))
        Assert.Contains("Lf: " & FormatarNum(3.7291, 2), F.resFogoLocalizado.Label38.Text)
        ' 31682.9 + 9112.7 = 40795.6 W/m².
        Dim h As Double = Hasemi(3000000.0, 2, 2.5, 1.5) + Hasemi(3000000.0, 2, 2.5, 3)
        Assert.Equal(40795.6, h, 0)
        Dim manual As Double = TempoFluxo(Function(t) h, ksh_mass, 450)
        Assert.True(manual > 0)
        Assert.InRange(tempo_critico, manual - Passo, manual + Passo)
    End Sub

End Class
