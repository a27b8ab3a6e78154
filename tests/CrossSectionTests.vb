Imports App = Fidesc4.My.MyProject

''' <summary>
''' One test per cross-section screen of the main menu (options 1, 3, 5, 7 and 11, and the
''' bending and axial force screen with the heating time), each driving its screen as a user does
''' (series, section, steel, loads, Calculate) and comparing what Results shows with a hand
''' calculation to EN 1993-1-2 (carbon steel, γM,fi = γM0 = 1.0 from the settings, ky,θ from
''' table 3.1: 0.78 at 500 ºC, 0.47 at 600 ºC). Section IPE 300 in S275 (fy = 275 N/mm², tf =
''' 10.7 mm): A = 53.81 cm², Av,z = 25.68 cm², Wpl,y = 628.36 cm³, Wpl,z = 125.22 cm³, class 1.
''' A load using half the resistance at 20 ºC (μ0 = 0.5, ky,θ = 0.5) gives
''' θcr = 500 + 100·(0.78 − 0.5)/0.31 = 590.3 ºC.
''' </summary>
Public Class CrossSectionTests

    Private Shared Sub StartAnalysis()
        gamaM0 = 1.0
        gamaMfi = 1.0
        kfy_calc = 0
        HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
        profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
        profile.FireCondition = True
    End Sub

    ''' <summary>
    ''' Picks the profile series, section and steel grade on a screen's Combo1, Combo2 and Combo3.
    ''' </summary>
    Private Shared Sub ChooseSection(ByVal f As Object, ByVal series As String, ByVal section As String, ByVal steel As String)
        f.Combo1.SelectedItem = series
        f.Combo2.SelectedItem = section
        f.Combo3.SelectedItem = steel
    End Sub

    ''' <summary>
    ''' Fills the bending, shear and axial force screen (option 11), with the forces in kN, the moments in kN.m and the
    ''' steel temperature ("" for the critical temperature), and presses its Calculate.
    ''' </summary>
    Private Shared Sub BendingShearAxial(ByVal series As String, ByVal section As String, ByVal steel As String, ByVal tension As Boolean,
                                         ByVal N As String, ByVal MyfiEd As String, ByVal MzfiEd As String, ByVal Vy As String, ByVal Vz As String,
                                         ByVal temperature As String)
        StartAnalysis()
        Dim f = App.Forms.CS_BendingShearAxial
        f.LoadForm()
        ChooseSection(f, series, section, steel)
        If tension Then f.RadioButton5.Checked = True Else f.RadioButton6.Checked = True
        If temperature = "" Then f.RadioButton1.Checked = True Else f.RadioButton3.Checked = True
        f.TextBox1.Text = N
        f.TextBox2.Text = MyfiEd
        f.TextBox3.Text = MzfiEd
        f.TextBox6.Text = Vy
        f.TextBox7.Text = Vz
        f.TextBox4.Text = temperature
        f.Calculate()
    End Sub

    ''' <summary>
    ''' The critical temperature of a bi-axial bending check (option 10) for the moments in kN.m.
    ''' </summary>
    Private Shared Function BiAxialCriticalTemperature(ByVal series As String, ByVal section As String, ByVal steel As String,
                                                       ByVal MyfiEd As String, ByVal MzfiEd As String) As Double
        StartAnalysis()
        opção10 = True
        opção10b = True
        Dim f = App.Forms.CS_BiAxialBending
        f.LoadForm()
        ChooseSection(f, series, section, steel)
        f.RadioButton1.Checked = True
        f.txtMyFiEd.Text = MyfiEd
        f.txtMzFiEd.Text = MzfiEd

        f.Command3.PerformClick()
        opção10 = False
        opção10b = False
        Return Number(App.Forms.Results.lb_GeralCriticalTemperature.Text)
    End Function

    ''' <summary>Starts a timer that answers OK (or the given answer) to each message box or dialog a check opens; the
    ''' test stops it.</summary>
    Friend Shared Function StartMessageBoxCloser(Optional ByVal answer As System.Windows.Forms.DialogResult = System.Windows.Forms.DialogResult.OK) As System.Windows.Forms.Timer
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    For Each m In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(x) x.Modal).ToList()
                                        m.DialogResult = answer
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

    ''' <summary>
    ''' The number after the colon of a Results line such as "Critical temperature: 590.2 ºC".
    ''' </summary>
    Private Shared Function Number(ByVal text As String) As Double
        Return Val(text.Split(":"c)(1))
    End Function

    ''' <summary>
    ''' Nfi,Ed = 740 kN: μ0 = 740000/(5381·275) = 0.5001, θcr = 590.3 ºC (EN 1993-1-2, 4.2.4).
    ''' </summary>
    <Fact>
    Public Sub TensionCriticalTemperature()
        StartAnalysis()
        Dim f = App.Forms.CS_Tension
        f.LoadForm()
        ChooseSection(f, "IPE", "IPE 300", "S275")
        f.RadioButton1.Checked = True
        f.Text1.Text = "740"

        f.Calculate()

        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 589.5, 591.0)
    End Sub

    ''' <summary>
    ''' Shear along z at 600 ºC: Vfi,Rd = ky,θ·Av·fy/√3 = 0.47·2568·275/√3 = 191.6 kN
    ''' (EN 1993-1-2, 4.2.3.3; hw/tw = 39.2 below 72ε/η = 55.4, so no shear buckling).
    ''' </summary>
    <Fact>
    Public Sub ShearResistanceAt600()
        StartAnalysis()
        Dim f = App.Forms.CS_Shear
        f.LoadForm()
        ChooseSection(f, "IPE", "IPE 300", "S275")
        f.RadioButton1.Checked = True
        f.Option2.Checked = True
        f.Text2.Text = "600"

        f.Calculate()

        Assert.InRange(Number(App.Forms.Results.lb_kyApoioEsqValidateMsg.Text), 189.5, 193.5)
    End Sub

    ''' <summary>
    ''' Tension 50 kN with My,fi,Ed = 0.5·Wpl,y·fy = 86.4 kN.m: N stays below 0.25·Npl,fi and
    ''' 0.5·hw·tw·fy,θ, so My is not reduced (EN 1993-1-1, 6.2.9.1(4)) and θcr = 590.3 ºC.
    ''' </summary>
    <Fact>
    Public Sub BendingAndTensionCriticalTemperature()
        StartAnalysis()
        Dim f = App.Forms.CS_BendingAxial
        f.LoadForm()
        ChooseSection(f, "IPE", "IPE 300", "S275")
        f.RadioButton5.Checked = True
        f.RadioButton1.Checked = True
        f.TextBox1.Text = "50"
        f.TextBox2.Text = "86.4"
        f.TextBox3.Text = "0"

        f.Calculate()

        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 589.0, 591.0)
    End Sub

    ''' <summary>
    ''' The screen read back after heating, critical temperature option: tension 50 kN with
    ''' Mz,fi,Ed = 0.5·Wpl,z·fy = 17.22 kN.m; N is below hw·tw·fy,θ, so Mz is not reduced and
    ''' θcr = 590.3 ºC.
    ''' </summary>
    <Fact>
    Public Sub BendingAndTensionMinorAxisCriticalTemperature()
        StartAnalysis()
        Dim f = App.Forms.CS_BendingAxialTemp
        f.LoadForm()
        ChooseSection(f, "IPE", "IPE 300", "S275")
        f.RadioButton5.Checked = True
        f.RadioButton1.Checked = True
        f.TextBox1.Text = "50"
        f.TextBox2.Text = "0"
        f.TextBox3.Text = "17.22"

        f.Calculate()

        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 589.0, 591.0)
    End Sub

    ''' <summary>
    ''' Heating-time check on the screen read back after heating: Back on the exposure screen it
    ''' opens (I section, CHS, SHS) returns to that screen.
    ''' </summary>
    <Fact>
    Public Sub BendingAndAxialHeatingTimeBackFromExposure()
        Dim screens As Object() = {App.Forms.cExposiçãoIH, App.Forms.cExposiçãoC, App.Forms.cExposiçãoSR}
        Dim sections As String(,) = {{"IPE", "IPE 300", "S275"}, {"CHS", "CHS 168.3x6.3", "S275 H (EN 10210-1)"}, {"SHS", "SHS 150x150x8", "S275 H (EN 10210-1)"}}
        Dim f = App.Forms.CS_BendingAxialTemp
        ' As after choosing this check on the main menu.
        opção1 = False : opção6 = False : opção7 = False : opção8 = False : opção9_3 = False : opção12 = False
        For i As Integer = 0 To 2
            StartAnalysis()
            f.LoadForm()
            ChooseSection(f, sections(i, 0), sections(i, 1), sections(i, 2))
            f.RadioButton6.Checked = True
            f.RadioButton4.Checked = True
            f.TextBox1.Text = "50" : f.TextBox2.Text = "10" : f.TextBox3.Text = "0" : f.TextBox5.Text = "30"
            f.Calculate()
            Assert.True(screens(i).Visible)
            Assert.False(f.Visible)

            screens(i).GetType().GetMethod("Command2_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(screens(i), {Nothing, EventArgs.Empty})

            Assert.True(f.Visible, sections(i, 0))
        Next
        f.Hide()
        opção10 = False : opção10temp = False : calctemp = False
    End Sub

    ''' <summary>
    ''' Major axis, k1 = k2 = 1.0, Vfi,Ed = 50 kN (below 0.5·Vpl,fi = 95.8 kN at 600 ºC, so no
    ''' reduction for shear), θ = 600 ºC: Mfi,Rd = ky,θ·Wpl,y·fy = 0.47·628360·275 = 81.2 kN.m.
    ''' </summary>
    <Fact>
    Public Sub BendingAndShearResistanceAt600()
        StartAnalysis()
        Dim f = App.Forms.CS_BendingShear
        f.LoadForm()
        ChooseSection(f, "IPE", "IPE 300", "S275")
        f.RadioButton8.Checked = True
        f.Label30.Text = "1.0"
        f.Label31.Text = "1.0"
        f.RadioButton6.Checked = True
        f.TextBox2.Text = "50"
        f.TextBox3.Text = "60"
        f.Text2.Text = "600"

        f.Calculate()

        Assert.InRange(Number(App.Forms.Results.lb_kyApoioEsqValidateMsg.Text), 80.0, 82.5)
    End Sub

    ''' <summary>
    ''' HE 200 B in S355, minor axis, k1 = k2 = 1.0, Vfi,Ed = 300 kN and Mfi,Ed = 50 kN.m: the shear-reduced
    ''' moment gives the governing ratio μ0 = 0.462 (class 1, 4.2.3.3 with EN 1993-1-1, 6.2.8), θcr = 603.3 ºC.
    ''' </summary>
    <Fact>
    Public Sub BendingAndShearMinorAxisCriticalTemperature()
        StartAnalysis()
        Dim f = App.Forms.CS_BendingShear
        f.LoadForm()
        ChooseSection(f, "HE", "HE 200 B", "S355")
        f.RadioButton9.Checked = True
        f.Label30.Text = "1.0"
        f.Label31.Text = "1.0"
        f.RadioButton7.Checked = True
        f.TextBox2.Text = "300"
        f.TextBox3.Text = "50"

        f.Calculate()

        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 602.5, 604.0)
    End Sub

    ''' <summary>
    ''' Major axis, k1 = 0.7, k2 = 1.0, Vfi,Ed = 100 kN at 650 ºC (ky,θ = 0.35): Vpl,fi = 0.35·2568·275/√3 = 142.7 kN,
    ''' ρ = (2·100/142.7 − 1)² = 0.161, Mfi,Rd = (Wpl,y − ρ·Aw²/4tw)·ky,θ·fy/(k1·k2) =
    ''' (628360 − 0.161·137774)·0.35·275/0.7 = 83.35 kN.m, divided once by k1·k2.
    ''' </summary>
    <Fact>
    Public Sub BendingAndShearResistanceWithAdaptationFactor()
        StartAnalysis()
        Dim f = App.Forms.CS_BendingShear
        f.LoadForm()
        ChooseSection(f, "IPE", "IPE 300", "S275")
        f.RadioButton8.Checked = True
        f.Label30.Text = "0.7"
        f.Label31.Text = "1.0"
        f.RadioButton6.Checked = True
        f.TextBox2.Text = "100"
        f.TextBox3.Text = "80"
        f.Text2.Text = "650"

        f.Calculate()

        Assert.InRange(Number(App.Forms.Results.lb_kyApoioEsqValidateMsg.Text), 83.2, 83.5)
    End Sub

    ''' <summary>
    ''' One bending-and-shear object of IPE 300 in S275, major axis (EN 1993-1-2 shear): a call whose moment fails at
    ''' 20 ºC (1011), then one whose shear fails (1012), then Vfi,Ed = 50 kN with Mfi,Ed = 60 kN.m, which holds: ky,θ =
    ''' 60/(628360·275) = 0.347 gives θcr = 600 + 100·(0.47 − 0.347)/0.24 = 651 ºC, not the error of both failing.
    ''' </summary>
    <Fact>
    Public Sub BendingAndShearSafeCallAfterFailingCallsOnTheSameObject()
        StartAnalysis()
        ShearEC3_1_5 = False
        Dim p As New clsSection With {.fy20 = 275, .E = 210000}
        p.Open("IPE 300", dataFolder)
        Dim b As New clsBendigShear(p)
        Dim errors As New List(Of Integer)
        For Each load In {({50000.0, 1.0E+9}), ({1000000.0, 0.0})}
            Try
                b.CriticalTemperature(True, 1, 1, load(0), load(1))
            Catch
                errors.Add(Err.Number)
            End Try
        Next

        Assert.Equal({1011, 1012}, errors)
        Assert.InRange(b.CriticalTemperature(True, 1, 1, 50000, 60000000.0).tc, 649.0, 653.0)
    End Sub

    ''' <summary>
    ''' A welded monosymmetric I (h = 400, flanges 250x12 and 150x10, web 8 mm) in S275, class 3 about y (top flange
    ''' c/t = 121/12 = 10.1 above 10ε = 7.86): with ρ = 0.75 the web counts as 2 mm, and the moment resistance at 20 ºC
    ''' is fy times the elastic modulus of that section about its own centroid, as the same section with a 2 mm web gives:
    ''' 175.97 kN.m.
    ''' </summary>
    <Fact>
    Public Sub MonosymmetricSectionShearReducedElasticResistance()
        StartAnalysis()
        Dim sections As New List(Of clsSection)
        For Each tw In {8.0, 2.0}
            Dim p As New clsSection With {.UserDefined = True, .Type = clsSection.ProfileType.Iass, .Fabrication = clsSection.ProfileFabrication.Welded,
                .h = 400, .b1 = 250, .t1 = 12, .b2 = 150, .t2 = 10, .tw = tw, .r = 0, .ActualTipoAco = clsSection.enumTiposAco.Carbono, .fy20 = 275, .E = 210000}
            p.Calculate()
            sections.Add(p)
        Next
        MajorAxis = True
        Assert.Equal(3, CInt(sections(0).classeVMy()))

        Dim Mrd As Double = New clsBendigShear(sections(0)).Mrd_Iass(0.75, 1, 1, 20)
        MajorAxis = False

        Assert.InRange(Mrd / (sections(1).Wy * 275), 0.999, 1.001)
    End Sub

    ''' <summary>
    ''' Tension 50 kN, My,fi,Ed = 86.4 kN.m and Vz,fi,Ed = 20 kN: the shear is below half the
    ''' shear resistance, so neither it nor the axial force reduces My, and θcr = 590.3 ºC.
    ''' </summary>
    <Fact>
    Public Sub BendingShearAndTensionCriticalTemperature()
        BendingShearAxial("IPE", "IPE 300", "S275", True, "50", "86.4", "0", "0", "20", "")

        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 588.5, 591.5)
    End Sub

    ''' <summary>
    ''' HE 200 B in S355, tension 300 kN, My,fi,Ed = 60, Mz,fi,Ed = 20 kN.m, Vy,fi,Ed = 200, Vz,fi,Ed = 250 kN at
    ''' 550 ºC (ky,θ = 0.625): the interaction of EN 1993-1-1, 6.2.9 with the shear-reduced moments is below 1.
    ''' </summary>
    <Fact>
    Public Sub BendingShearAndTensionResistanceAt550()
        App.Forms.Results.lb_GeralCriticalTemperature.Text = ""

        BendingShearAxial("HE", "HE 200 B", "S355", True, "300", "60", "20", "200", "250", "550")

        Assert.Contains("550.0", App.Forms.Results.lb_GeralCriticalTemperature.Text)
        Assert.InRange(Val(App.Forms.Results.lb_kyApoioEsqValor.Text), 0.1, 0.99)
    End Sub

    ''' <summary>
    ''' HE 200 B in S355, compression 500 kN, My,fi,Ed = 50 kN.m and a shear force too small to count (Vz,fi,Ed = 100
    ''' kN) at 550 ºC: the verdict is that of bending and axial force alone, 50.0 < 114.7 kN.m as option 5 gives.
    ''' </summary>
    <Fact>
    Public Sub BendingShearAndCompressionWithoutShearEffectShowsTheVerdict()
        BendingShearAxial("HE", "HE 200 B", "S355", False, "500", "50", "0", "0", "100", "550")

        Assert.Contains("114.7", App.Forms.Results.lb_kyApoioEsqValor.Text)
    End Sub

    ''' <summary>
    ''' Compression 200 kN, My,fi,Ed = 80 kN.m, Mz = 0, Vy,fi,Ed = 150 kN at 550 ºC (ky,θ = 0.625): class 1 about y
    ''' (the web, class 4 in pure compression, counts only with Mz). ρ = (2·150/254.8 − 1)² = 0.031, My,V,Rd =
    ''' (628360 − 0.031·137774)·171.9 = 107.3 kN.m; n = 200/924.9 = 0.216, a = 0.403: MN,V,Rd = 107.3·(1 −
    ''' n)/(1 − 0.5a) = 105.3 kN.m, utilisation 80/105.3 = 0.760. A message box, had one opened, is closed.
    ''' </summary>
    <Fact>
    Public Sub BendingShearAndCompressionResistanceAt550()
        Dim closer = StartMessageBoxCloser()

        BendingShearAxial("IPE", "IPE 300", "S275", False, "200", "80", "0", "150", "0", "550")
        closer.Stop()

        Assert.InRange(Val(App.Forms.Results.lb_kyApoioEsqValor.Text), 0.755, 0.765)
    End Sub

    ''' <summary>
    ''' The same effects with Vy,fi,Ed = 220 kN, on the screen and as −220 kN to the check itself: the shear counts by
    ''' its size, ρ = (2·220/254.8 − 1)² = 0.528, My,V,Rd = (628360 − 0.528·137774)·171.9 = 95.5 kN.m, MN,V,Rd = 95.5·(1
    ''' − n)/(1 − 0.5a) = 93.7 kN.m, utilisation 80/93.7 = 0.854 both times. With or without the axial force, the
    ''' critical temperature and the check without it give for −220 kN what they give for +220 kN.
    ''' </summary>
    <Fact>
    Public Sub BendingShearAndCompressionWithANegativeShear()
        Dim closer = StartMessageBoxCloser()

        BendingShearAxial("IPE", "IPE 300", "S275", False, "200", "80", "0", "220", "0", "550")
        closer.Stop()
        Dim c = clsCrossSection.AxialForceEnum.Compression
        Dim cs As New clsCrossSection(profile)

        Assert.InRange(Val(App.Forms.Results.lb_kyApoioEsqValor.Text), 0.849, 0.859)
        Assert.InRange(cs.ReductionFactor(c, 200000, 80000000, 0, -220000, 0, 550).u0, 0.849, 0.859)
        Assert.Equal(cs.ReductionFactor(c, 0, 80000000, 0, 220000, 0, 550).u0, cs.ReductionFactor(c, 0, 80000000, 0, -220000, 0, 550).u0)
        For Each N In {200000.0, 0.0}
            Assert.Equal(cs.CriticalTemperature(c, N, 80000000, 0, 220000, 0).tc, cs.CriticalTemperature(c, N, 80000000, 0, -220000, 0).tc)
        Next
    End Sub

    ''' <summary>
    ''' The same effects, critical temperature: Results names the class the check used, class 1, with θcr = 584.0 ºC.
    ''' </summary>
    <Fact>
    Public Sub BendingShearAndCompressionCriticalTemperatureShowsTheClass()
        BendingShearAxial("IPE", "IPE 300", "S275", False, "200", "80", "0", "150", "0", "")

        Assert.Equal("IPE 300 (Class 1)", App.Forms.Results.lblProfileName.Text)
        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 583.5, 584.5)
    End Sub

    ''' <summary>
    ''' The report of a tension check, built by the Report button of Results, names the profile and the critical
    ''' temperature found, and no heating. The report window is closed by a timer, as a user would close it.
    ''' </summary>
    <Fact>
    Public Sub ReportOfATensionCheckNamesTheProfileAndTheResult()
        StartAnalysis()
        opçãoB = False : opção2 = False : opção3 = False : opção4 = False : opção6 = False : opção10 = False : opção12 = False
        opção1 = True
        Dim f = App.Forms.CS_Tension
        f.LoadForm()
        ChooseSection(f, "IPE", "IPE 300", "S275")
        f.RadioButton1.Checked = True
        f.Text1.Text = "740"
        f.Calculate()

        Dim closer As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    If App.Forms.Resultados_FO.Visible Then
                                        closer.Stop()
                                        App.Forms.Resultados_FO.Close()
                                    End If
                                End Sub
        closer.Start()
        App.Forms.Results.cmdReport.PerformClick()
        opção1 = False

        Assert.Contains("IPE 300", value)
        Assert.Contains("590.3", value)
        Assert.DoesNotContain("EXPOSURE", value)
    End Sub

    ''' <summary>
    ''' IPE 600 in S355 under compression is class 4 (web c/t = 514/12 = 42.8, above 42·0.85·√(235/355) = 29.0), so the
    ''' details pane of CrossSectionDetails shows the web's effective widths: a reduction factor below 1.
    ''' </summary>
    <Fact>
    Public Sub DetailsOfAClass4SectionShowTheEffectiveWeb()
        StartAnalysis()
        With profile
            .UserDefined = False
            .fy20 = 355
            .E = 210000
            .Open("IPE 600", dataFolder)
            .Calculate()
        End With
        classe = profile.ClasseCompr()
        Assert.Equal(4, classe)
        isClass4 = True
        profile.Class4_Properties(profile.SectionClass)
        opção12 = True

        Dim f = App.Forms.CrossSectionDetails
        f.Show()
        System.Windows.Forms.Application.DoEvents()
        GetType(System.Windows.Forms.Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Label5, {EventArgs.Empty})
        opção12 = False

        Assert.True(f.paneDetails.Visible)
        Assert.InRange(Val(f.txtNw_ro.Text), 0.01, 0.99)
        f.Close()
    End Sub

    ''' <summary>
    ''' RHS 200x100x6.3 in S355 H under a tension of 1000 kN with Mz,fi,Ed = 1 kN.m alone (option 5, critical
    ''' temperature), then Results' Section details, whose window is activated (raised here as the window system does).
    ''' N/A = 279 N/mm² is far above Mz/Wel,z = 8 N/mm², so the whole section is in tension and the web is not classified:
    ''' its lines read "in tension", not "Class n.a.", and the list starts at the top of its panel each time it is built
    ''' (Load, then the first activation): its heading at y = 20 and the flange's row one step of 20 below.
    ''' </summary>
    <Fact>
    Public Sub DetailsOfAHollowSectionInTensionSayInTensionFromTheTop()
        StartAnalysis()
        opção1 = False : opção3 = False : opção6 = False
        Dim f = App.Forms.CS_BendingAxial
        f.LoadForm()
        ChooseSection(f, "RHS", "RHS 200x100x6.3", "S355 H (EN 10210-1)")
        f.RadioButton5.Checked = True
        f.RadioButton1.Checked = True
        f.TextBox1.Text = "1000"
        f.TextBox2.Text = "0"
        f.TextBox3.Text = "1"
        f.Calculate()

        App.Forms.Results.cmdDetails.PerformClick()
        System.Windows.Forms.Application.DoEvents()
        GetType(System.Windows.Forms.Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App.Forms.CrossSectionDetails, {EventArgs.Empty})
        opção10 = False
        Dim details = App.Forms.CrossSectionDetails

        Assert.Equal("in tension", details.panelClassification20C.Controls("NMy_Flange").Text)
        Assert.InRange(details.panelClassification20C.Controls("N_Flange").Top, 40, 45)
        details.Close()
    End Sub

    ''' <summary>
    ''' Compression (option 14), HE 200 B in S275, class 1 (A = 78.08 cm²): Nfi,Ed = 0.5·7808·275 = 1073.6 kN gives
    ''' μ0 = 0.5 and θcr = 590.3 ºC.
    ''' </summary>
    <Fact>
    Public Sub CompressionCriticalTemperature()
        StartAnalysis()
        opção12 = True
        Dim f = App.Forms.CS_Compression
        f.LoadForm()
        ChooseSection(f, "HE", "HE 200 B", "S275")
        f.Option1.Checked = True
        f.Text1.Text = "1073.6"

        f.Command3.PerformClick()
        opção12 = False

        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 589.5, 591.0)
    End Sub

    ''' <summary>
    ''' Bi-axial bending (option 10) with the moment about y alone, HE 200 B in S275, class 1 (Wpl,y = 642.55 cm³):
    ''' My,fi,Ed = 0.5·642550·275 = 88.35 kN.m gives μ0 = 0.5 and θcr = 590.3 ºC.
    ''' </summary>
    <Fact>
    Public Sub BiAxialBendingCriticalTemperature()
        Assert.InRange(BiAxialCriticalTemperature("HE", "HE 200 B", "S275", "88.35", "0"), 589.5, 591.0)
    End Sub

    ''' <summary>
    ''' RHS 200x100x6.3 in S355 H bent about z: the compressed wall is the 200 mm side, c/t = (200 − 3·6.3)/6.3 =
    ''' 28.7 above 38ε = 26.3 (ε = 0.85·√(235/355)), so class 3; My,fi,Ed = 30, Mz,fi,Ed = 10 kN.m on the elastic
    ''' moduli (Wel,y = 182.89, Wel,z = 122.51 cm³) give 245.7 N/mm², μ0 = 245.7/355 = 0.692 and θcr = 528.4 ºC.
    ''' </summary>
    <Fact>
    Public Sub BiAxialBendingOfAHollowSectionCriticalTemperature()
        Assert.InRange(BiAxialCriticalTemperature("RHS", "RHS 200x100x6.3", "S355 H (EN 10210-1)", "30", "10"), 527.5, 529.5)
    End Sub

    ''' <summary>
    ''' The resistance window after the compression check of HE 200 B in S275 at its θcr = 590.3 ºC (ky,θ = 0.5):
    ''' Nfi,Rd = 0.5·7808·275 = 1073.6 kN and Mfi,y,Rd = 0.5·642550·275 = 88.35 kN.m.
    ''' </summary>
    <Fact>
    Public Sub ResistanceWindowAtTheCriticalTemperature()
        CompressionCriticalTemperature()
        Dim f = App.Forms.CSResistance
        f.Show()
        System.Windows.Forms.Application.DoEvents()

        Assert.InRange(Val(f.cclb_kyResistencia2.Text.Replace(",", "")), 1072.0, 1075.0)
        Assert.InRange(Val(f.cclb_kyResistencia5.Text.Replace(",", "")), 88.1, 88.6)
        f.Close()
    End Sub

    ''' <summary>
    ''' Results' Section details, then its Cross-sectional resistance, after the compression of HE 200 B in S275 at
    ''' 600 ºC: class 1, so the gross area, Nfi,Rd = 7808·0.47·275 = 1009.2 kN, as before the details window opened.
    ''' </summary>
    <Fact>
    Public Sub ResistanceWindowAfterTheSectionDetails()
        StartAnalysis()
        opção12 = True
        Dim f = App.Forms.CS_Compression
        f.LoadForm()
        ChooseSection(f, "HE", "HE 200 B", "S275")
        f.Option2.Checked = True
        f.Text2.Text = "600"
        f.Command3.PerformClick()

        App.Forms.Results.cmdDetails.PerformClick()
        System.Windows.Forms.Application.DoEvents()
        App.Forms.CrossSectionDetails.Close()
        App.Forms.Results.cmdResistance.PerformClick()
        System.Windows.Forms.Application.DoEvents()
        opção12 = False

        Assert.InRange(Val(App.Forms.CSResistance.cclb_kyResistencia2.Text.Replace(",", "")), 1008.5, 1010.0)
        App.Forms.CSResistance.Close()
    End Sub

    ''' <summary>
    ''' HE 200 B in S355 (class 1), compression 500 kN, Mz,fi,Ed = 20 kN.m with no My and Vy,fi,Ed = 300 kN, critical
    ''' temperature: Vy is above half Vpl,Rd = 2483·355/√3 = 508.9 kN, which reduces no moment as My is zero. The web
    ''' shear governs at ky,θ = 300/508.9 = 0.590, θcr = 500 + 100·(0.78 − 0.590)/0.31 = 561.4 ºC. The same in
    ''' resistance mode, My,fi,Ed = 30 kN.m with no Mz and Vz,fi,Ed = 700 kN at 500 ºC: Vz is above half Vpl,Rd =
    ''' 2·200·15·355/√3 = 1229.8 kN, which reduces no moment as Mz is zero; n = 500/(7808·355·0.78) = 0.231, a = 0.232,
    ''' MN,y,Rd = 642550·355·0.78·(1 − n)/(1 − 0.5a) = 154.7 kN.m, utilisation 30/154.7 = 0.194. A message box,
    ''' had one opened, is closed.
    ''' </summary>
    <Fact>
    Public Sub ShearWithoutTheMomentOfItsAxisCriticalTemperature()
        Dim closer = StartMessageBoxCloser()
        App.Forms.Results.lb_GeralCriticalTemperature.Text = ": 0"

        BendingShearAxial("HE", "HE 200 B", "S355", False, "500", "0", "20", "300", "0", "")
        Dim criticalTemperature As Double = Number(App.Forms.Results.lb_GeralCriticalTemperature.Text)
        App.Forms.Results.lb_kyApoioEsqValor.Text = ""
        BendingShearAxial("HE", "HE 200 B", "S355", False, "500", "30", "0", "0", "700", "500")
        closer.Stop()

        Assert.InRange(criticalTemperature, 560.5, 562.5)
        Assert.InRange(Val(App.Forms.Results.lb_kyApoioEsqValor.Text), 0.192, 0.196)
    End Sub

    ''' <summary>
    ''' CHS 219.1x8 in S355 H (class 1), compression 300 kN, Mz,fi,Ed = 60 kN.m with no My and Vz,fi,Ed = 300 kN,
    ''' critical temperature: Mz takes the reduction of its own shear, then M·(1 − n^1.7) (EN 1993-1-1, 6.2.8 and
    ''' 6.2.9.1). At 560.1 ºC, ky,θ = 0.594: Vpl,fi = (2·5306/π)·355·0.594/√3 = 411.0 kN, ρ = (600/411.0 − 1)² = 0.211,
    ''' Mz,V = (356680 − 0.211·3378²/(8·8))·355·0.594 = 67.2 kN.m, n = 300/(5306·355·0.594) = 0.268, MN,z = 67.2·(1 −
    ''' 0.268^1.7) = 60.05 kN.m, so θcr = 560.1 ºC (576.9 ºC with the z shear reduction left out).
    ''' </summary>
    <Fact>
    Public Sub CircularHollowSectionWithShearAlongZCriticalTemperature()
        BendingShearAxial("CHS", "CHS 219.1x8", "S355 H (EN 10210-1)", False, "300", "0", "60", "0", "300", "")

        Assert.InRange(Number(App.Forms.Results.lb_GeralCriticalTemperature.Text), 559.5, 560.7)
    End Sub

    ''' <summary>
    ''' A welded monosymmetric I (h = 300, flanges 200x15 and 150x12, web 10 mm) in S275, class 1, bent about y alone
    ''' with My,fi,Ed = 0.5·Wpl,y·fy: μ0 = 0.5 and θcr = 590.3 ºC (EN 1993-1-2, 4.2.4), as for a doubly symmetric I.
    ''' </summary>
    <Fact>
    Public Sub MonosymmetricSectionInBendingCriticalTemperature()
        StartAnalysis()
        Dim p As New clsSection
        p.UserDefined = True
        p.Type = clsSection.ProfileType.Iass
        p.Fabrication = clsSection.ProfileFabrication.Welded
        p.h = 300 : p.b1 = 200 : p.t1 = 15 : p.b2 = 150 : p.t2 = 12 : p.tw = 10 : p.r = 0
        p.ActualTipoAco = clsSection.enumTiposAco.Carbono
        p.fy20 = 275
        p.E = 210000
        p.Calculate()
        Dim cs As New clsCrossSection(p)

        Dim tc As Double = cs.CriticalTemperature(clsCrossSection.AxialForceEnum.Compression, 0, 0.5 * p.Wply * 275, 0, 0, 0).tc

        Assert.InRange(tc, 589.5, 591.0)
    End Sub

    ''' <summary>
    ''' The same monosymmetric I bent about both axes, My,fi,Ed = 0.25·Wpl,y·fy and Mz,fi,Ed = 0.25·Wpl,z·fy, at 600 ºC
    ''' (ky,θ = 0.47): the flanges are class 1 too, and the linear sum of the critical temperature check (μ0 = 0.5,
    ''' θcr = 590.3 ºC) gives 0.25/0.47 + 0.25/0.47 = 1.064 > 1, not verified; Mz counts as well as My.
    ''' </summary>
    <Fact>
    Public Sub MonosymmetricSectionInBiAxialBendingResistanceAt600()
        StartAnalysis()
        Dim p As New clsSection
        p.UserDefined = True
        p.Type = clsSection.ProfileType.Iass
        p.Fabrication = clsSection.ProfileFabrication.Welded
        p.h = 300 : p.b1 = 200 : p.t1 = 15 : p.b2 = 150 : p.t2 = 12 : p.tw = 10 : p.r = 0
        p.ActualTipoAco = clsSection.enumTiposAco.Carbono
        p.fy20 = 275
        p.E = 210000
        p.Calculate()

        Dim r = New clsCrossSection(p).ReductionFactor(clsCrossSection.AxialForceEnum.Compression, 0, 0.25 * p.Wply * 275, 0.25 * p.Wplz * 275, 0, 0, 600)

        Assert.InRange(r.u0, 1.05, 1.08)
        Assert.False(r.valid)
    End Sub

    ''' <summary>
    ''' Bi-axial bending of RHS 200x100x6.3 in S355 H with Mz,fi,Ed = −10 kN.m: the elastic check adds the stresses of
    ''' both moments whatever their signs, so θcr = 528.4 ºC as with +10 kN.m.
    ''' </summary>
    <Fact>
    Public Sub BiAxialBendingWithANegativeMomentCriticalTemperature()
        Assert.InRange(BiAxialCriticalTemperature("RHS", "RHS 200x100x6.3", "S355 H (EN 10210-1)", "30", "-10"), 527.5, 529.5)
    End Sub

End Class
