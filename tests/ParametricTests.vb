Imports System.Reflection

''' <summary>
''' Parametric fire of EN 1991-1-2, Annex A (module _Parametrica and its forms), against values
''' worked out by hand from the Annex's formulas:
''' θg = 20 + 1325 (1 - 0.324 e^(-0.2 t*) - 0.204 e^(-1.7 t*) - 0.472 e^(-19 t*)) (A.1),
''' Γ = (O/b)² / (0.04/1160)², t_max = max(0.2e-3 q_t,d / O ; t_lim), cooling (A.11), b of
''' layered linings (A.3 to A.5) and q_f,d of Annex E.
''' </summary>
Public Class ParametricTests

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

    ' Heating of Annex A (A.1), t* in hours.
    Private Shared Function Aquecimento(ByVal tstar As Double) As Double
        Return 20 + 1325 * (1 - 0.324 * Math.Exp(-0.2 * tstar) - 0.204 * Math.Exp(-1.7 * tstar) - 0.472 * Math.Exp(-19 * tstar))
    End Function

    ' EN 1993-1-2, 3.4.1.2, specific heat of carbon steel [J/kgK].
    Private Shared Function Ca(ByVal t As Double) As Double
        If t < 600 Then Return 425 + 0.773 * t - 0.00169 * t ^ 2 + 0.00000222 * t ^ 3
        If t < 735 Then Return 666 + 13002 / (738 - t)
        If t < 900 Then Return 545 + 17820 / (t - 731)
        Return 650
    End Function

    ' EN 1993-1-2, 4.2.5.1: first time [s] the unprotected steel exceeds tcr, 1 s steps,
    ' α_c = 35 W/m²K (Annex A), ε = 0.7.
    Private Shared Function TempoSemProteccao(ByVal gas As Func(Of Double, Double), ByVal kshAmV As Double, ByVal tcr As Double) As Double
        Dim t As Double = 0, a As Double = 20
        Do
            Dim g As Double = gas(t)
            a += kshAmV / (Ca(a) * 7850) * (35 * (g - a) + 0.0000000567 * 0.7 * ((g + 273) ^ 4 - (a + 273) ^ 4))
            t += 1
        Loop Until a > tcr
        Return t
    End Function

    ' HE 140 B, carbon steel, unprotected, four sides, time to 550 ºC under the parametric curve.
    Private Shared Sub Preparar()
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
        calctemp = False : calctempo = True : CTemperature = 550
        protecção = False : revInterpol = False : espCalcular = False : espCalcular_allFire = False
        calcTempoAtraso = False : esp_prot = 0 : defMassividade = False : message = ""
        _Curvas.TmaxAço = 0 : _Curvas.TmaxComp = 0 : _Curvas.notTmax = False
        F.cExposiçãoIH.Option1.Checked = True
        F.cExposiçãoIH.Option4.Checked = True
        F.Curvas.Option4.Checked = True
    End Sub

    <Fact>
    Public Sub CurvaVentilacao_AquecimentoEArrefecimento_ComoAnexoA()
        ' O = 0.04, b = 1160: Γ = 1. q_t,d = 200, t_lim = 20 min: t_max = 0.2e-3·200/0.04 = 1 h.
        Dim O As Double = 0.04, b As Double = 1160, q As Double = 200, tlim As Double = 20 / 60
        Assert.Equal(1.0, p_CalcTmax(O, q, tlim), 9)
        ' Heating, t* = 0.5: 20 + 1325 (1 - 0.29317 - 0.08719 - 0.00004) = 840.976 ºC.
        Assert.Equal(840.976, p_TetaG(0.5, O, b, q, tlim), 2)
        ' θmax at t*max = 1: 944.140 ºC.
        Assert.Equal(944.14, p_TetaG(1.0, O, b, q, tlim), 2)
        ' Cooling, 0.5 < t*max < 2: θ = θmax - 250 (3 - 1)(1.5 - 1) = 694.140 ºC.
        Assert.Equal(694.14, p_TetaG(1.5, O, b, q, tlim), 2)
        ' 20 ºC is reached at t* = 1 + 924.14/500 = 2.85 h and kept.
        Assert.Equal(20.0, p_TetaG(3.0, O, b, q, tlim), 9)
    End Sub

    <Fact>
    Public Sub CurvaCombustivel_AquecimentoEArrefecimento_ComoAnexoA()
        ' O = 0.1, b = 1160: Γ = 6.25. q_t,d = 100: 0.2e-3·100/0.1 = 0.2 h < t_lim = 1/3 h, so
        ' t_max = t_lim. O_lim = 0.1e-3·100/(1/3) = 0.03, Γ_lim = 0.5625.
        Dim O As Double = 0.1, b As Double = 1160, q As Double = 100, tlim As Double = 20 / 60
        Assert.Equal(tlim, p_CalcTmax(O, q, tlim), 12)
        ' Heating with t* = t Γ_lim: t = 0.2 h gives t* = 0.1125 and 628.238 ºC.
        Assert.Equal(628.238, p_TetaG(0.2, O, b, q, tlim), 2)
        ' θmax at t_lim, t* = 0.1875: 717.236 ºC.
        Assert.Equal(717.236, p_TetaG(tlim, O, b, q, tlim), 2)
        ' Cooling: t*max = 0.2·6.25 = 1.25, x = (1/3)·6.25/1.25; at t = 0.5 h, t* = 3.125:
        ' θ = 717.236 - 250 (3 - 1.25)(3.125 - 2.0833) = 261.507 ºC.
        Assert.Equal(261.507, p_TetaG(0.5, O, b, q, tlim), 2)
    End Sub

    <Fact>
    Public Sub AbsortividadeDuasCamadas_ComoAnexoA()
        Dim c As New p_CamadaTipo
        ' b1 < b2 (plasterboard, √(900·1000·0.25) = 474.34, on concrete): b = b1.
        c.Material1 = "Gypsum plasterboard" : c.S1 = 0.0125 : c.Densidade1 = 900 : c.condTermica1 = 0.25 : c.calorEspec1 = 1000
        c.Material2 = "Normal weight concrete" : c.S2 = 0.2 : c.Densidade2 = 2300 : c.condTermica2 = 1.6 : c.calorEspec2 = 1000
        Assert.Equal(474.342, p_bCamada(c, 1.0), 2)
        ' b1 > b2 (concrete 1918.33 on mineral wool √(100·840·0.04) = 57.97), t_max = 1 h:
        ' s_lim = √(3600·1·1.6/(1000·2300)) = 0.050043 m. s1 = 0.03 < s_lim:
        ' b = 0.59948·1918.33 + 0.40052·57.97 = 1173.216.
        c.Material1 = "Normal weight concrete" : c.S1 = 0.03 : c.Densidade1 = 2300 : c.condTermica1 = 1.6 : c.calorEspec1 = 1000
        c.Material2 = "Mineral wool" : c.S2 = 0.1 : c.Densidade2 = 100 : c.condTermica2 = 0.04 : c.calorEspec2 = 840
        Assert.Equal(1173.216, p_bCamada(c, 1.0), 2)
        ' s1 = 0.1 > s_lim: b = b1.
        c.S1 = 0.1
        Assert.Equal(1918.333, p_bCamada(c, 1.0), 2)
        ' One layer: b = b1.
        c.Material2 = ""
        c.S1 = 0.03
        Assert.Equal(1918.333, p_bCamada(c, 1.0), 2)
    End Sub

    <Fact>
    Public Sub CargaIncendioEscritorio_ComoAnexoE()
        ' Office, A_f = 8 × 10 = 80 m²: q_f,k = 511 MJ/m² (Table E.4, 80 %), t_lim = 20 min,
        ' m = 0.8, δq1 = 1.10 + (80 - 25)/(250 - 25)·0.40 = 1.19778, δq2 = 1.0, smoke detection
        ' δn4 = 0.73, the normal measures δn8 = δn9 = δn10 = 1.
        p_largura = 8 : p_comprimento = 10
        Dim frm As New pIncêndio
        frm.ComboBox1.SelectedIndex = 4
        Assert.Equal("511", frm.TextBox11.Text)
        Assert.Equal("20", frm.ComboBox2.Text)
        frm.CheckBox4.Checked = True
        Assert.Equal("0.73", frm.TextBox4.Text)
        ' q_f,d = 511·0.8·1.19778·0.73 = 357.446 MJ/m².
        Dim qfd As Double = frm.Calcular_qfd()
        Assert.Equal(357.446, qfd, 2)
        Assert.Equal(FormatarNum(qfd, 1) & " MJ/m²", frm.Label77.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ParametrosDoUtilizador_Calcular_MostraResParametrica()
        Preparar()
        ' A_f/A_t = 100/300 and q_f,d = 600 give q_t,d = 200; with O = 0.04 and b = 1160, Γ = 1
        ' and t_max = 1 h: ventilation controlled, θmax = 944.14 ºC at 60 min.
        With F.pUtilizador
            .TextBox1.Text = "20"
            .TextBox2.Text = "300"
            .TextBox3.Text = "100"
            .TextBox4.Text = "1160"
            .TextBox5.Text = "0.04"
            .TextBox6.Text = "600"
        End With
        p_SaveAsUser_Changes = False
        Invocar(F.pUtilizador, "Command3_Click")

        Assert.Equal(1.0, p_tmax, 9)
        Assert.Equal(944.14, _Curvas.TmaxComp, 2)
        Assert.Equal(60.0, _Curvas.tempoMaxComp, 6)
        Dim gas As Func(Of Double, Double) = Function(s) Aquecimento(s / 3600)
        Dim manual As Double = TempoSemProteccao(gas, 0.9 * 2 * (profile.b + profile.h) / profile.Aorig * 1000, 550)
        Assert.InRange(tempo_critico, manual - Passo, manual + Passo)
        Dim res As resParametrica = F.resParametrica
        Assert.True(res.Visible)
        Assert.Equal(T.T("Ventilation controlled fire."), res.Label6.Text)
        res.Hide()
    End Sub

    ''' <summary>
    ''' Openings of wall 1 confirmed with a box holding 0 (no second opening): the window is kept
    ''' and the screen goes back to the compartment.
    ''' </summary>
    <Fact>
    Public Sub Aberturas_CaixaComZero_Guarda()
        p_Aberturas(1) = New p_AberturaTipo
        With F.pCompartimento
            .TextBox1.Text = "8"
            .TextBox2.Text = "10"
            .TextBox3.Text = "3"
            .Label23.Text = ""
            .ComboBox1.SelectedIndex = 2
        End With
        Invocar(F.pCompartimento, "Command5_Click")
        Dim ab As pAberturas = F.pAberturas
        Assert.True(ab.Visible)
        ab.TextBox1.Text = "1.5"
        ab.TextBox2.Text = "2"
        ab.TextBox3.Text = "0"
        Invocar(ab, "Command3_Click")
        Assert.False(ab.Visible)
        Assert.Equal(1.5, p_Aberturas(1).h1, 9)
        Assert.Equal(2.0, p_Aberturas(1).b1, 9)
        Assert.Equal("1", F.pCompartimento.Label23.Text)
        F.pCompartimento.Hide()
    End Sub

    <Fact>
    Public Sub Compartimento_Calcular_MostraResParametrica()
        Preparar()
        ' 8 m wide, 10 m long, 3 m high office. Wall 1 (8 m): two windows 1.5 × 2 m; wall 2
        ' (10 m): a door 2 × 1.5 m. A_t = 2·80 + 2·18·3 = 268 m², A_v = 9 m²,
        ' h_eq = (6·1.5 + 3·2)/9 = 1.6667 m, O = 9·√1.6667/268 = 0.043354.
        With F.pCompartimento
            .TextBox1.Text = "8"
            .TextBox2.Text = "10"
            .TextBox3.Text = "3"
            .Label23.Text = "2" : .Label25.Text = "1" : .Label27.Text = "" : .Label29.Text = ""
        End With
        p_Aberturas(1) = New p_AberturaTipo With {.h1 = 1.5, .b1 = 2, .h2 = 1.5, .b2 = 2}
        p_Aberturas(2) = New p_AberturaTipo With {.h1 = 2, .b1 = 1.5}
        p_Aberturas(3) = New p_AberturaTipo
        p_Aberturas(4) = New p_AberturaTipo
        Invocar(F.pCompartimento, "Command3_Click")
        Assert.Equal(3.0, p_altura, 9)

        ' Floor: tiles (b = 1583.3) on concrete; ceiling: concrete (1918.3); walls: plaster
        ' (860.8) on mineral wool (57.97).
        Dim linhas As String()() = {
            New String() {"Ceramic tiles", "0.01", "2300", "1.3", "840"},
            New String() {"Normal weight concrete", "0.2", "2300", "1.6", "1000"},
            New String() {"Normal weight concrete", "0.2", "2300", "1.6", "1000"},
            New String() {"", "", "", "", ""}}
        Dim parede As String()() = {
            New String() {"Gypsum plaster", "0.01", "1300", "0.57", "1000"},
            New String() {"Mineral wool", "0.1", "100", "0.04", "840"}}
        With F.pCamadas
            For fila As Integer = 1 To 12
                Dim v() As String = If(fila <= 4, linhas(fila - 1), parede((fila - 1) Mod 2))
                .Material(fila).Text = v(0)
                For k As Integer = 1 To 4
                    .Propriedade(fila, k).Text = v(k)
                Next
            Next
        End With
        Invocar(F.pCamadas, "Command3_Click")
        Assert.Equal("", p_Camadas(2).Material2)

        ' Office (q_f,k = 511, t_lim = 20 min): q_f,d = 511·0.8·1.19778 = 489.652,
        ' q_t,d = 489.652·80/268 = 146.165, t_max = 0.2e-3·146.165/0.043354 = 0.67428 h.
        ' Walls: s_lim = √(3600·0.67428·0.57/(1000·1300)) = 0.032624 m, b = 304.06; enclosure
        ' b = (80·1583.3 + 80·1918.3 + 99·304.06)/259 = 1198.27, Γ = 1.10090, θmax = 898.41 ºC.
        F.pIncêndio.RadioButton4.Checked = True
        F.pIncêndio.ComboBox1.SelectedIndex = 4
        p_SaveAsCurva_Changes = False
        Invocar(F.pIncêndio, "Command3_Click")

        Assert.Equal(268.0, p_areat, 9)
        Assert.Equal(0.043354, p_O, 5)
        Assert.Equal(489.652, p_qfd, 2)
        Assert.Equal(0.67428, p_tmax, 4)
        Assert.Equal(1198.27, p_b, 1)
        Assert.InRange(_Curvas.TmaxComp, 898.2, 898.41)
        Dim res As resParametrica = F.resParametrica
        Assert.True(res.Visible)
        Assert.Equal(T.T("Ventilation controlled fire."), res.Label6.Text)
        res.Hide()

        ' The file saved opens again with the same compartment, linings and fire load.
        Dim ficheiro As String = IO.Path.GetTempFileName()
        Assert.True(p_SaveAsCurva(ficheiro))
        F.pCompartimento.TextBox1.Text = "9"
        p_Aberturas(1) = New p_AberturaTipo
        F.pCamadas.Material(9).Text = ""
        F.pIncêndio.ComboBox1.SelectedIndex = 0
        Assert.True(F.pCompartimento.Open(ficheiro))
        IO.File.Delete(ficheiro)
        Assert.Equal("8", F.pCompartimento.TextBox1.Text)
        Assert.Equal(2.0, p_Aberturas(1).b2, 9)
        Assert.Equal("2", F.pCompartimento.Label23.Text)
        Assert.Equal("Gypsum plaster", p_Camadas(5).Material1)
        Assert.Equal(4, F.pIncêndio.ComboBox1.SelectedIndex)
        p_CalcCompartimento()
        Assert.Equal(1198.27, p_b, 1)
    End Sub

End Class
