Imports System.Reflection

''' <summary>
''' Fire resistance time through the program's heating routines (_Curvas), checked against a
''' step-by-step hand calculation to EN 1993-1-2, 4.2.5.1 (unprotected) and 4.2.5.2 (protected),
''' written out below with its own formulas. Profile: HE 140 B (h = b = 140, tw = 7, tf = 12,
''' r = 12 mm), heated on four sides. One EN time step (5 s) is the accepted difference.
''' </summary>
Public Class FireTests

    ''' <summary>
    ''' Half-width, in seconds, of each InRange check on a critical time: the program's time t
    ''' passes when manual - 5 ≤ t ≤ manual + 5.
    ''' </summary>
    Private Const Passo As Double = 5

#Region "Hand calculation, EN 1993-1-2"

    ' 3.4.1.2, specific heat of carbon steel [J/kgK].
    Private Shared Function Ca(ByVal t As Double) As Double
        ' The branches are tested in order, so each later If only sees t at or above the previous
        ' bound. At 20 ºC this gives 425 + 15.46 - 0.676 + 0.018 = 439.8 J/kgK.
        If t < 600 Then Return 425 + 0.773 * t - 0.00169 * t ^ 2 + 0.00000222 * t ^ 3
        ' The middle branches make the peak near 735 ºC. At 734.9 ºC this branch gives 666 +
        ' 13002/3.1 = 4860 J/kgK; at 735 ºC the next one gives 545 + 17820/4 = 5000 J/kgK.
        If t < 735 Then Return 666 + 13002 / (738 - t)
        If t < 900 Then Return 545 + 17820 / (t - 731)
        Return 650
    End Function

    ' EN 1991-1-2, 3.2.1 and 3.2.3 (t in seconds).
    Private Shared Function Iso(ByVal s As Double) As Double
        ' s is converted to minutes by /60. At s = 60 the gas is at 20 + 345·log10(9) = 349.2 ºC;
        ' at s = 0 it is at 20 ºC.
        Return 20 + 345 * Math.Log10(8 * s / 60 + 1)
    End Function

    Private Shared Function Hidrocarbonetos(ByVal s As Double) As Double
        ' At s = 0 the bracket is 1 - 0.325 - 0.675 = 0, giving 20 ºC. As s grows both
        ' exponentials vanish and the gas tends to 1100 ºC.
        Return 20 + 1080 * (1 - 0.325 * Math.Exp(-0.167 * s / 60) - 0.675 * Math.Exp(-2.5 * s / 60))
    End Function

    ' Net heat flux, EN 1991-1-2 3.1: convection plus radiation, em = 0.7, ef = 1.
    Private Shared Function Hnet(ByVal gas As Double, ByVal aco As Double, ByVal alfa As Double) As Double
        ' 5.67e-8 is the Stefan–Boltzmann constant, and +273 turns ºC into K. The result is
        ' negative once the steel is hotter than the gas, so the same expression also cools the
        ' steel.
        Return alfa * (gas - aco) + 0.0000000567 * 0.7 * ((gas + 273) ^ 4 - (aco + 273) ^ 4)
    End Function

    ' 4.2.5.1: first time [s] the unprotected steel exceeds tcr, 1 s steps.
    Private Shared Function TempoSemProteccao(ByVal gas As Func(Of Double, Double), ByVal alfa As Double, ByVal kshAmV As Double, ByVal tcr As Double) As Double
        ' This is an explicit march with Δt = 1 s, so Δt drops out of the increment. 7850 kg/m³ is
        ' the steel density, and the steel starts at 20 ºC.
        Dim t As Double = 0, a As Double = 20
        Do
            a += kshAmV / (Ca(a) * 7850) * Hnet(gas(t), a, alfa)
            t += 1
        Loop Until a > tcr
        ' t counts the step in which the crossing happened: steel that first passes tcr during the
        ' 300th step returns 300.
        Return t
    End Function

    ' 4.2.5.2: first time [s] the protected steel exceeds tcr, 1 s steps; the steel is held for
    ' atraso seconds once it reaches 100 ºC (moisture delay).
    Private Shared Function TempoComProteccao(ByVal lambda As Double, ByVal rho As Double, ByVal cp As Double, ByVal dp As Double,
                                              ByVal ApV As Double, ByVal tcr As Double, Optional ByVal atraso As Double = 0) As Double
        Dim t As Double = 0, a As Double = 20
        Do
            Dim g0 As Double = Iso(t), g1 As Double = Iso(t + 1)
            ' φ compares the protection's heat capacity with the steel's. It is recomputed every
            ' step because Ca(a) changes with the steel temperature.
            Dim phi As Double = cp * rho * dp * ApV / (Ca(a) * 7850)
            ' The conduction term uses the gas at Iso(t). The storage term uses the gas rise over
            ' this second, Iso(t + 1) - Iso(t).
            Dim d As Double = lambda * ApV / (dp * Ca(a) * 7850) * (g0 - a) / (1 + phi / 3) - (Math.Exp(phi / 10) - 1) * (g1 - g0)
            ' The storage term can make the increment negative; such an increment is clipped to
            ' zero, so the steel never cools.
            If d < 0 Then d = 0
            ' While the hold lasts, the increment is discarded but t still advances. So atraso =
            ' 384 (6.4 min) adds about 384 s to the time returned.
            If a >= 100 And atraso > 0 Then
                d = 0
                atraso -= 1
            End If
            a += d
            t += 1
        Loop Until a > tcr
        Return t
    End Function

#End Region

#Region "Program state"

    ''' <summary>
    ''' Gives the tests the same default form instances (My.Forms) that the program's modules use,
    ''' so a control set here is the one the calculation reads.
    ''' </summary>
    Private Shared ReadOnly Property F As Global.Fidesc4.My.MyProject.MyForms
        Get
            Return Global.Fidesc4.My.MyProject.Forms
        End Get
    End Property

    ' Runs a private handler of a form (a button's Click, or Calcular with no arguments).
    Private Shared Sub Invocar(ByVal form As Object, ByVal metodo As String, Optional ByVal semArgumentos As Boolean = False)
        ' Only non-public instance methods are searched. A misspelled name leaves m as Nothing,
        ' and Invoke then throws NullReferenceException.
        Dim m As MethodInfo = form.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Event handlers receive sender = Nothing and EventArgs.Empty. With semArgumentos the
        ' method is invoked with no arguments, as Calcular needs.
        m.Invoke(form, If(semArgumentos, Nothing, New Object() {Nothing, EventArgs.Empty}))
    End Sub

    ' HE 140 B, carbon steel, ISO 834, unprotected, four sides, no moisture delay.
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
        ' These flags are shared module state, so each test begins with Preparar. Otherwise a test
        ' that set protecção, espCalcular or calcTempoAtraso would carry it into the next one.
        opção3 = False : opção5 = False : opção7 = False : opção8 = False : opção8_1 = False
        calctemp = False : calctempo = True
        protecção = False : revInterpol = False : espCalcular = False : espCalcular_allFire = False
        calcTempoAtraso = False : esp_prot = 0 : defMassividade = False : message = ""
        _Curvas.TmaxAço = 0 : _Curvas.TmaxComp = 0 : _Curvas.notTmax = False
        ' Curvas.Option1 is the ISO 834 choice that the hand Iso curve is compared with. Later
        ' tests switch to Option3 (hydrocarbon) or Option5 (user table).
        F.cExposiçãoIH.Option1.Checked = True
        F.cExposiçãoIH.Option4.Checked = True
        F.Curvas.Option1.Checked = True
        ' 25 W/m²K is the convection coefficient EN 1991-1-2 gives for the standard curve. The
        ' same alfa is passed to the hand calculation.
        alfaconv = 25
    End Sub

    ' Section factors of HE 140 B: Am/V = P/A and the box value 2(b + h)/A [1/m].
    Private Shared Function AmV() As Double
        ' Dimensions are in mm, so P/A is in 1/mm; multiplying by 1000 gives 1/m.
        Return profile.P / profile.Aorig * 1000
    End Function

    Private Shared Function Caixa() As Double
        Return 2 * (profile.b + profile.h) / profile.Aorig * 1000
    End Function

#End Region

    <Fact>
    Public Sub Iso834SemProteccao_TempoCritico_ComoCalculoManual()
        Preparar()
        Dim t As Double = _Curvas.temposprot(550)
        Assert.False(_Curvas.notTmax)
        Dim manual As Double = TempoSemProteccao(AddressOf Iso, 25, 0.9 * Caixa(), 550)
        Assert.InRange(t, manual - Passo, manual + Passo)
        ' The graph gets gas and steel samples one second apart.
        Assert.Equal(Iso(60), _Curvas.y_curva(60), 6)
    End Sub

    <Fact>
    Public Sub HidrocarbonetosSemProteccao_TempoCritico_ComoCalculoManual()
        Preparar()
        ' Option3 selects the hydrocarbon curve. alfaconv = 50 is the coefficient EN 1991-1-2
        ' gives for that curve, and the same 50 goes to the hand calculation.
        F.Curvas.Option3.Checked = True
        alfaconv = 50
        Dim t As Double = _Curvas.temposprot(600)
        Dim manual As Double = TempoSemProteccao(AddressOf Hidrocarbonetos, 50, 0.9 * Caixa(), 600)
        Assert.InRange(t, manual - Passo, manual + Passo)
    End Sub

    <Fact>
    Public Sub CurvaDoUtilizador_FicheiroThermalAberto_TempoCritico()
        Preparar()
        ' A ".thermal" file as xlTT saves it: ISO 834 tabulated every minute up to 60 min.
        Dim ficheiro As String = IO.Path.Combine(IO.Path.GetTempPath(), "fire_test.thermal")
        Dim linhas As New List(Of String) From {"#user-defined curve 1.0", "alphac=35"}
        For m As Integer = 0 To 60
            ' InvariantCulture writes "." as the decimal separator whatever the machine's culture.
            ' Each row reads minute;temperature;.
            linhas.Add(m & ";" & Iso(m * 60).ToString(Globalization.CultureInfo.InvariantCulture) & ";")
        Next
        IO.File.WriteAllLines(ficheiro, linhas)

        ' Open must succeed and move the alphac=35 header into TextBox1.
        Assert.True(F.xlTT.Open(ficheiro))
        Assert.Equal("35", F.xlTT.TextBox1.Text)
        Dim grelha As System.Windows.Forms.DataGridView = F.xlTT.DataGridView1
        ' Row 0 holds times in minutes and row 1 holds gas temperatures, with 61 columns for
        ' minutes 0 to 60. Val always reads "." as the decimal point.
        mTemperatura = New Double(1, 60) {}
        For i As Integer = 0 To 60
            mTemperatura(0, i) = Val(grelha.Rows(i).Cells(0).Value)
            mTemperatura(1, i) = Val(grelha.Rows(i).Cells(1).Value)
        Next
        Assert.Equal(60.0, mTemperatura(0, 60))

        F.Curvas.Option5.Checked = True
        alfaconv = 35
        Dim t As Double = _Curvas.temposprot(550)
        ' User-defined curve: no 0.9 in the shadow factor; the gas is the table interpolated.
        Dim tabela As Func(Of Double, Double) = Function(s) _Curvas.tetauserdef(s)
        Dim manual As Double = TempoSemProteccao(tabela, 35, Caixa(), 550)
        Assert.InRange(t, manual - Passo, manual + Passo)
    End Sub

    <Fact>
    Public Sub CurvaDoUtilizador_VirgulaDecimal_LidaComoPonto()
        Preparar()
        Dim x As xlTT = F.xlTT
        x.TextBox1.Text = "25"
        x.DataGridView1.Rows.Clear()
        x.DataGridView1.Rows.Add("0", "20")
        ' "12,5" uses a decimal comma. The assertion requires it to be stored as 12.5 in
        ' mTemperatura(0, 1), the time of the second row.
        x.DataGridView1.Rows.Add("12,5", "800")
        CancelarDialogo(x, "OK_Button_Click")
        Assert.Equal(12.5, mTemperatura(0, 1), 9)
    End Sub

    <Fact>
    Public Sub FactorDeSombra_09ParaCurvasNominais_1ParaCurvaDoUtilizador()
        Preparar()
        _Curvas.temperaturasprot(60)
        ' After a nominal-curve run, ksh_mass holds 0.9·box value and massividade holds the bare
        ' P/A.
        Assert.Equal(0.9 * Caixa(), ksh_mass, 6)
        Assert.Equal(AmV(), massividade, 6)

        ' This two-point table (times 0 and 10, temperatures 20 and 800) exists only so that
        ' Option5 has a curve. With it, ksh_mass must be the box value without the 0.9.
        mTemperatura = New Double(1, 1) {{0, 10}, {20, 800}}
        F.Curvas.Option5.Checked = True
        _Curvas.temperaturasprot(60)
        Assert.Equal(Caixa(), ksh_mass, 6)
    End Sub

    <Fact>
    Public Sub ProteccaoConstante_Revestimento_TempoCritico_ComoCalculoManual()
        Preparar()
        protecção = True
        Dim r As Revestimento = F.Revestimento
        r.Combo1.SelectedIndex = 0          ' sprayed mineral fibre: 300 kg/m³, 1 %, 0.12 W/mK, 1200 J/kgK
        r.RadioButton1.Checked = True
        r.Text1.Text = "20"
        Invocar(r, "Command3_Click")
        F.Curvas.Hide()
        Assert.Equal("", message)
        Assert.Equal(0.02, esp_prot, 9)
        Assert.Equal(0.12, condtprot, 9)
        Assert.Equal(300.0, densprot, 9)
        Assert.Equal(1200.0, caloreprot, 9)
        Assert.Equal(1.0, teorHumidade, 9)

        Dim t As Double = _Curvas.tempoprot(550)
        Assert.False(_Curvas.notTmax)
        ' Protected steel uses Ap/V = P/A with no shadow factor. There is no moisture delay,
        ' because calcTempoAtraso is False.
        Dim manual As Double = TempoComProteccao(0.12, 300, 1200, 0.02, AmV(), 550)
        Assert.InRange(t, manual - Passo, manual + Passo)
    End Sub

    <Fact>
    Public Sub ProteccaoConstante_EspessuraParaUmTempo_PrimeiroMilimetroQueChega()
        Preparar()
        protecção = True
        condtprot = 0.12 : densprot = 300 : caloreprot = 1200 : teorHumidade = 1
        espCalcular = True
        espTempoResist = 60 * 60
        CTemperature = 550
        _Curvas.tempoprot(550)
        Assert.Equal("", message)
        Dim mm As Integer = 1
        ' Counts up from 1 mm until the hand-calculated time first exceeds 3600 s; for example, if
        ' 1 mm gives ≤ 3600 s, 2 mm is tried next. The result must equal the program's esp_prot in
        ' m × 1000.
        Do While TempoComProteccao(0.12, 300, 1200, mm / 1000, AmV(), 550) <= espTempoResist
            mm += 1
        Loop
        Assert.Equal(CDbl(mm), Math.Round(esp_prot * 1000, 6))
        ' The unprotected profile fails long before 60 min, so protection is required.
        Assert.True(mm > 1)
    End Sub

    ' Sprayed mineral fibre with 1 % moisture typed into revTemperatura's table, one row of temperature, conductivity,
    ' specific heat and unit mass (.prot rows) each, then Next.
    Private Shared Sub TabelaRevTemperatura(ByVal ParamArray linhas As String()())
        Preparar()
        protecção = True
        Dim rv As revTemperatura = F.revTemperatura
        rv.TextBox1.Text = "Sprayed mineral fibre"
        rv.TextBox2.Text = "1"
        rv.DataGridView1.Rows.Clear()
        For Each linha As String() In linhas
            rv.DataGridView1.Rows.Add(linha)
        Next
        Invocar(rv, "Command3_Click")
        F.dlgEspessura.Hide()
    End Sub

    <Fact>
    Public Sub ProteccaoVariavel_TabelaRevTemperatura_IgualAConstante()
        ' Identical properties at 20 and 1200 ºC make the interpolated table constant. So the time
        ' must match the constant-protection hand calculation.
        TabelaRevTemperatura({"20", "0.12", "1200", "300"}, {"1200", "0.12", "1200", "300"})
        ' revTemp rows differ from the grid's column order: row 1 is density, row 2 conductivity
        ' and row 3 specific heat.
        Assert.Equal(300.0, revTemp(1, 0), 9)
        Assert.Equal(0.12, revTemp(2, 0), 9)
        Assert.Equal(1200.0, revTemp(3, 0), 9)

        revInterpol = True
        esp_prot = 0.02
        Dim t As Double = _Curvas.tempoprot(550)
        Dim manual As Double = TempoComProteccao(0.12, 300, 1200, 0.02, AmV(), 550)
        Assert.InRange(t, manual - Passo, manual + Passo)
    End Sub

    <Fact>
    Public Sub ProteccaoVariavel_ValoresEscritosComoDizemOsCabecalhos()
        Preparar()
        protecção = True
        ' Each value typed in the column whose header names it: density 500, conductivity 0.1, specific heat 1000.
        Dim rv As revTemperatura = F.revTemperatura
        rv.TextBox1.Text = "Board"
        rv.TextBox2.Text = "0"
        Dim grelha As System.Windows.Forms.DataGridView = rv.DataGridView1
        ' Finds a column by its header prefix, so each value lands where its header says, whatever
        ' the column order. First throws if no header matches.
        Dim coluna = Function(nome As String) grelha.Columns.Cast(Of System.Windows.Forms.DataGridViewColumn)().First(Function(c) c.HeaderText.StartsWith(nome)).Index
        grelha.Rows.Clear()
        For Each temperatura As String In {"20", "1200"}
            Dim linha(3) As Object
            linha(coluna("Temperature")) = temperatura
            linha(coluna("Density")) = "500"
            linha(coluna("Thermal conductivity")) = "0.1"
            linha(coluna("Specific heat")) = "1000"
            grelha.Rows.Add(linha)
        Next
        Invocar(rv, "Command3_Click")
        F.dlgEspessura.Hide()
        Assert.Equal(500.0, revTemp(1, 0), 9)
        Assert.Equal(0.1, revTemp(2, 0), 9)
        Assert.Equal(1000.0, revTemp(3, 0), 9)
    End Sub

    <Fact>
    Public Sub ProteccaoVariavel_VirgulaDecimal_LidaComoPonto()
        ' The first row uses decimal commas and the second uses points. revTemp(2, 1) checks that
        ' the second row still reads correctly.
        TabelaRevTemperatura({"20", "0,12", "1200,5", "300"}, {"1200", "0.12", "1200", "300"})
        Assert.Equal(0.12, revTemp(2, 0), 9)
        Assert.Equal(1200.5, revTemp(3, 0), 9)
        Assert.Equal(0.12, revTemp(2, 1), 9)
    End Sub

    <Fact>
    Public Sub ProteccaoVariavel_TabelaVazia_NaoSegueComATabelaAnterior()
        Preparar()
        protecção = True
        ' A valid earlier table is left in revTemp, so the test shows that an empty grid does not
        ' fall back on it.
        revTemp = New Double(4, 1) {{20, 1200}, {300, 300}, {0.12, 0.12}, {1200, 1200}, {1, 1}}
        Dim rv As revTemperatura = F.revTemperatura
        rv.TextBox1.Text = "Board"
        rv.TextBox2.Text = "0"
        rv.DataGridView1.Rows.Clear()
        ' The dialog is hidden first so that Visible afterwards reflects only this click. The
        ' thickness dialog must not open for an empty table.
        F.dlgEspessura.Hide()
        CancelarDialogo(rv, "Command3_Click")
        Assert.False(F.dlgEspessura.Visible)
    End Sub

    ' Answers Cancel to the file dialog or message box that the given click of a form opens.
    Private Shared Sub CancelarDialogo(ByVal rv As Object, ByVal metodo As String)
        ' The closer answers Cancel to the dialog opened during the invoke, and it is disposed
        ' afterwards.
        Dim t = CrossSectionTests.StartMessageBoxCloser(System.Windows.Forms.DialogResult.Cancel)
        Invocar(rv, metodo)
        t.Dispose()
    End Sub

    <Fact>
    Public Sub RevTemperatura_CancelarAbrir_NaoReabreOFicheiroAnterior()
        Dim rv As revTemperatura = F.revTemperatura
        Dim ficheiro As String = IO.Path.Combine(IO.Path.GetTempPath(), "fire_test_open.prot")
        IO.File.WriteAllLines(ficheiro, {"Board", "20;0.1;1000;500;0;"})
        ' The earlier file name stays in the dialog. If a cancelled Open reloaded it, it would
        ' overwrite the edited name and row that are checked below.
        rv.OpenFileDialog1.FileName = ficheiro
        rv.TextBox1.Text = "Edited"
        rv.DataGridView1.Rows.Clear()
        rv.DataGridView1.Rows.Add("20", "0.2", "900", "400")
        CancelarDialogo(rv, "Open_Click")
        Assert.Equal("Edited", rv.TextBox1.Text)
        Assert.Equal("0.2", rv.DataGridView1.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub RevTemperatura_CancelarGuardar_NaoEscreveNoFicheiroAnterior()
        Dim rv As revTemperatura = F.revTemperatura
        Dim ficheiro As String = IO.Path.Combine(IO.Path.GetTempPath(), "fire_test_save.prot")
        IO.File.WriteAllLines(ficheiro, {"Board", "20;0.1;1000;500;0;"})
        rv.SaveFileDialog1.FileName = ficheiro
        rv.TextBox1.Text = "Edited"
        CancelarDialogo(rv, "Save_Click")
        Assert.Equal("Board", IO.File.ReadAllLines(ficheiro)(0))
    End Sub

    <Fact>
    Public Sub AtrasoPorHumidade_AdiaOTempoCritico()
        Preparar()
        protecção = True
        ' Gypsum boards, 20 mm: tv = p ρ dp² / (5 λ) = 20·800·0.02²/(5·0.2) = 6.4 min.
        condtprot = 0.2 : densprot = 800 : caloreprot = 1700 : teorHumidade = 20
        esp_prot = 0.02
        Dim semAtraso As Double = _Curvas.tempoprot(550)
        calcTempoAtraso = True
        Dim comAtraso As Double = _Curvas.tempoprot(550)
        Assert.Equal(6.4, tv, 9)
        ' 6.4 min × 60 = 384 s of hold at 100 ºC in the hand calculation.
        Dim manual As Double = TempoComProteccao(0.2, 800, 1700, 0.02, AmV(), 550, 6.4 * 60)
        Assert.InRange(comAtraso, manual - Passo, manual + Passo)
        ' The delay must push the critical time more than a minute past the undelayed one.
        Assert.True(comAtraso > semAtraso + 60)
    End Sub

    <Fact>
    Public Sub TemperaturaCriticaNaoAtingida_MostraResOutras()
        Preparar()
        ' The hydrocarbon curve tends to 1100 ºC, so 1150 ºC is never reached within 360 min.
        F.Curvas.Option3.Checked = True
        alfaconv = 50
        CTemperature = 1150
        Invocar(F.Curvas, "Calcular", True)
        Dim res As resOutras = F.resOutras
        Assert.True(res.Visible)
        Assert.False(normal)
        Assert.Equal(FormatarNum(_Curvas.TmaxAço, 1) & " ºC", res.Label13.Text)
        Assert.Equal(FormatarNum(1150, 1) & " ºC", res.Label26.Text)
        ' The hottest steel temperature reached lies above 1000 ºC but below the unreachable 1150
        ' ºC.
        Assert.True(_Curvas.TmaxAço < 1150 And _Curvas.TmaxAço > 1000)
        Assert.NotEqual("", res.Label9.Text)
        res.Hide()
    End Sub

    <Fact>
    Public Sub RelatorioResNormal_FactorComSombraComASuaLegenda()
        Preparar()
        CTemperature = 550
        Invocar(F.Curvas, "Calcular", True)
        ' value is cleared before the report writes into it. The check then looks for the RTF
        ' paragraph mark and the lowered-text control word.
        value = ""
        r_resNormal(False)
        F.resNormal.Hide()
        Assert.Contains("\par Shadow effect k\dn3", value)
    End Sub

End Class
