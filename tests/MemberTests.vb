Imports App = Fidesc4.My.MyProject

''' <summary>
''' One test per member check of the main menu (options 2, 4 and 6), each driving its screen as a
''' user does and comparing the result on Results with a hand calculation to EN 1993-1-2 (carbon
''' steel, γM,fi = γM0 = 1.0 as InitialMenu reads them from the settings, ky,θ from table 3.1).
''' Section data: HE 200 B (A = 78.08 cm², Iy = 5696 cm⁴, Iz = 2003 cm⁴, Wpl,y = 642.5 cm³,
''' Wpl,z = 305.8 cm³) and IPE 300 (Wpl,y = 628.4 cm³), S275 (fy = 275 N/mm²), E = 210000 N/mm².
''' </summary>
Public Class MemberTests

    Private Shared Sub StartAnalysis()
        opçãoB = False
        gamaM0 = 1.0
        gamaMfi = 1.0
        profile.FireCondition = True
    End Sub

    Private Shared Sub ChooseSection(ByVal series As System.Windows.Forms.ComboBox, ByVal section As System.Windows.Forms.ComboBox, ByVal steel As System.Windows.Forms.ComboBox, ByVal s As String, ByVal name As String)
        series.SelectedItem = s
        section.SelectedItem = name
        steel.SelectedItem = "S275"
    End Sub

    ''' <summary>
    ''' A compression member (option 2) of HE 200 B, both buckling length ratios 1 and Ly = Lz, at 500 ºC.
    ''' </summary>
    Private Shared Sub CompressionMemberAt500(ByVal steel As String, ByVal length As String)
        StartAnalysis()
        opção2 = True
        Dim f = App.Forms.RM_Compression
        f.LoadForm()
        ChooseSection(f.Combo1, f.Combo2, f.Combo3, "HE", "HE 200 B")
        f.Combo3.SelectedItem = steel
        f.TextBox2.Text = length
        f.TextBox4.Text = length
        f.Option3.Checked = True
        f.Text4.Text = "1"
        f.TextBox1.Text = "1"
        f.Option2.Checked = True
        f.Text2.Text = "500"

        f.Calcular()
    End Sub

    ''' <summary>
    ''' HE 200 B, Ly = Lz = 4000 mm, ly,fi/Ly = lz,fi/Lz = 1, θ = 500 ºC (ky,θ = 0.78, kE,θ = 0.60):
    ''' λz = √(A·fy/Ncr,z) = 0.910, λz,θ = 0.910·√(0.78/0.60) = 1.037, α = 0.65·√(235/275) = 0.601,
    ''' φ = 1.350, χz,fi = 0.452 (governs; χy,fi = 0.669),
    ''' Nb,fi,θ,Rd = 0.452 · 7808 · 0.78 · 275 = 756.8 kN.
    ''' </summary>
    <Fact>
    Public Sub CompressionMemberBucklingResistanceAt500()
        CompressionMemberAt500("S275", "4000")

        Dim text As String = App.Forms.Results.lb_kyApoioEsqValidateMsg.Text
        Assert.InRange(Val(text.Split(":"c)(1)), 749.0, 764.0)
    End Sub

    ''' <summary>
    ''' Results opens with the member's result in view: HE 200 B in S355, Ly = Lz = 3000 mm, both ratios 1, 500 ºC:
    ''' λz,θ = 0.883, φ = 1.124, χz,fi = 0.550, Nb,fi,θ,Rd = 0.550 · 7808 · 0.78 · 355 = 1188.5 kN, on a line inside
    ''' the visible part of the results panel.
    ''' </summary>
    <Fact>
    Public Sub CompressionMemberResultIsInView()
        CompressionMemberAt500("S355", "3000")

        Dim line = App.Forms.Results.lb_kyApoioEsqValidateMsg
        Assert.Contains("1188.5 kN", line.Text)
        Assert.InRange(line.Bottom, 0, App.Forms.Results.FlowLayoutPanel1.ClientSize.Height)
    End Sub

    ''' <summary>
    ''' IPE 300, major axis, no lateral-torsional buckling, k1 = 0.7 and k2 = 1.0 set through
    ''' AdaptationFactors, Mfi,Ed = 100 kN.m: Mfi,0,Rd = Wpl,y·fy/(k1·k2) = 628400·275/0.7 =
    ''' 246.9 kN.m, μ0 = 0.4051, and between 600 ºC (ky = 0.47) and 700 ºC (ky = 0.23) of table
    ''' 3.1: θcr = 600 + 100·(0.47 − 0.4051)/0.24 = 627.1 ºC.
    ''' </summary>
    <Fact>
    Public Sub BendingMemberCriticalTemperatureWithoutLTB()
        StartAnalysis()
        opção4 = True
        Dim f = App.Forms.RM_Bending
        f.LoadForm()
        ChooseSection(f.Combo1, f.Combo2, f.Combo3, "IPE", "IPE 300")
        f.optMajorAxis.Checked = True
        f.optNO_LTB.Checked = True

        f.Button2.PerformClick()
        App.Forms.AdaptationFactors.ValorK1_07.Checked = True
        App.Forms.AdaptationFactors.RadioButton5.Checked = True
        App.Forms.AdaptationFactors.Command3.PerformClick()
        Assert.Equal("0.7", f.lblK1.Text)

        f.optCriticalTemperatureFunctionLoads.Checked = True
        f.Text1.Text = "100"
        f.Calcular(False)

        Assert.InRange(CTemperature, 626.5, 627.6)
        Assert.Contains("627.", App.Forms.Results.lb_GeralCriticalTemperature.Text)
    End Sub

    ''' <summary>
    ''' HE 200 B, Ly = Lz = 4000 mm, both ratios 1, Nfi,Ed = 300 kN, end moments on y M1 = 50 kN.m,
    ''' M2 = 0 (ψ = 0, βM,y = 1.8), uniform load q = 2 kN/m on z (Mz,fi,Ed = 4 kN.m, βM,z = 1.3),
    ''' θ = 500 ºC: χy,fi = 0.669, χz,fi = 0.452, μy = −1.4·0.615 + 1.082 = 0.221, ky = 0.941,
    ''' μz = −1.44·1.037 + 0.633 = −0.861, kz = 1.341; eq. 4.21a:
    ''' (300e3/(0.452·7808·275) + 0.941·50e6/(642500·275) + 1.341·4e6/(305800·275)) / 0.78 = 0.820.
    ''' </summary>
    <Fact>
    Public Sub BendingAndCompressionMemberResistanceRatioAt500()
        StartAnalysis()
        opção6 = True
        Dim f = App.Forms.RM_BendingCompression
        f.LoadForm()
        ChooseSection(f.Combo1, f.Combo2, f.Combo3, "HE", "HE 200 B")
        f.TextBox4.Text = "4000"
        f.TextBox5.Text = "4000"
        f.Option3.Checked = True
        f.txtBuckY.Text = "1"
        f.txtBuckZ.Text = "1"
        f.TextBox3.Text = "300"

        ' The y diagram through EndMoments and the z diagram through MomentsLateralLoads, as Loads
        ' opens them for each axis.
        App.Forms.Loads.Label1.Text = "y,fi,Ed"
        App.Forms.EndMoments.Show()
        App.Forms.EndMoments.TextBox1.Text = "50"
        App.Forms.EndMoments.TextBox2.Text = "0"
        App.Forms.EndMoments.Button2.PerformClick()
        App.Forms.Loads.Label1.Text = "z,fi,Ed"
        App.Forms.MomentsLateralLoads.Show()
        App.Forms.MomentsLateralLoads.RadioButton2.Checked = True
        App.Forms.MomentsLateralLoads.TextBox3.Text = "4000"
        App.Forms.MomentsLateralLoads.TextBox2.Text = "2"
        App.Forms.MomentsLateralLoads.Button2.PerformClick()

        f.RadioButton7.Checked = True
        f.Text2.Text = "500"
        f.Calcular(False)

        Dim text As String = App.Forms.Results.lb_kyElementoValor.Text
        Assert.InRange(Val(text.Split(":"c)(1)), 0.811, 0.828)
    End Sub

    ''' <summary>
    ''' The bending and compression member: HE 200 B, Ly = Lz = 3000 mm, y only, Nfi,Ed = 300 kN, end moments 50 and
    ''' 0 kN.m on y.
    ''' </summary>
    Private Shared Function HE200BUnderCompressionAndEndMoments() As RM_BendingCompression
        StartAnalysis()
        opção6 = True
        Dim f = App.Forms.RM_BendingCompression
        f.LoadForm()
        ChooseSection(f.Combo1, f.Combo2, f.Combo3, "HE", "HE 200 B")
        f.TextBox4.Text = "3000"
        f.TextBox5.Text = "3000"
        f.Option1.Checked = True
        f.txtBuckY.Text = "1"
        f.TextBox3.Text = "300"
        App.Forms.Loads.Label1.Text = "y,fi,Ed"
        App.Forms.EndMoments.Show()
        App.Forms.EndMoments.TextBox1.Text = "50"
        App.Forms.EndMoments.TextBox2.Text = "0"
        App.Forms.EndMoments.Button2.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' HE 200 B, Ly = Lz = 3000 mm, y only, Nfi,Ed = 300 kN, end moments 50 and 0 kN.m on y: a critical temperature
    ''' run after a resistance run no longer shows the resistance run's verdict, and a resistance run leaves no
    ''' critical temperature in the lines its report reads.
    ''' </summary>
    <Fact>
    Public Sub BendingAndCompressionMemberRunsDropTheOtherRunsLines()
        Dim f = HE200BUnderCompressionAndEndMoments()

        f.RadioButton7.Checked = True
        f.Text2.Text = "500"
        f.Calcular(False)
        f.RadioButton5.Checked = True
        f.Calcular(False)
        Assert.False(App.Forms.Results.lb_kyElementoValidateMsg.Visible)

        f.RadioButton7.Checked = True
        f.Text2.Text = "500"
        f.Calcular(False)
        Assert.Equal("", App.Forms.Results.cclb_CTElementoValor.Text)
    End Sub

    ''' <summary>
    ''' HE 200 B, Ly = Lz = 3000 mm, y only, Nfi,Ed = 300 kN, end moments 50 and 0 kN.m on y, no lateral-torsional
    ''' buckling: the critical temperature comes from the flexural formula alone, so Results names eq. 4.21a, not 4.21b.
    ''' </summary>
    <Fact>
    Public Sub BendingAndCompressionMemberCriticalTemperatureWithoutLTBNames421a()
        Dim f = HE200BUnderCompressionAndEndMoments()

        f.RadioButton5.Checked = True
        f.Calcular(False)

        Assert.Contains("(4.21a)", App.Forms.Results.lb_kyElementoValor.Text)
    End Sub

    ''' <summary>
    ''' HD 260x54.1 (A = 68.97 cm², Iz = 2788 cm⁴, Wel,y = 654.1 cm³) in S235, class 3 under Nfi,Ed = 300 kN,
    ''' Ly = Lz = 4000 mm, both ratios 1, end moments 40 and 0 kN.m on y (βM,LT = 1.8), lateral-torsional buckling
    ''' with Mcr = 700 kN.m and no factor f, θ = 500 ºC (ky,θ = 0.78, kE,θ = 0.60): λz,θ = 0.764, χz,fi = 0.573,
    ''' λLT,θ = √(654140·235/700e6)·√1.3 = 0.534, φLT = 0.816, χLT,fi = 0.698, μLT = 0.056, kLT = 0.977;
    ''' eq. 4.21d: 300e3/(0.573·6897·0.78·235) + 0.977·40e6/(0.698·654140·0.78·235) = 0.881.
    ''' </summary>
    <Fact>
    Public Sub BendingAndCompressionMemberClass3WithLTBResistanceRatioAt500()
        StartAnalysis()
        opção6 = True
        Global.Fidesc4.My.MySettings.Default.HowToCalculateLTB = 1
        Dim f = App.Forms.RM_BendingCompression
        f.LoadForm()
        ChooseSection(f.Combo1, f.Combo2, f.Combo3, "HD", "HD 260x54.1")
        f.Combo3.SelectedItem = "S235"
        f.TextBox4.Text = "4000"
        f.TextBox5.Text = "4000"
        f.Option3.Checked = True
        f.txtBuckY.Text = "1"
        f.txtBuckZ.Text = "1"
        f.TextBox3.Text = "300"
        App.Forms.Loads.Label1.Text = "y,fi,Ed"
        App.Forms.EndMoments.Show()
        App.Forms.EndMoments.TextBox1.Text = "40"
        App.Forms.EndMoments.TextBox2.Text = "0"
        App.Forms.EndMoments.Button2.PerformClick()

        ' Lateral-torsional buckling over the whole length under the same end moments, Mcr typed in.
        f.RadioButton1.Checked = True
        f.rbtn_factorfNo.Checked = True
        BendingDiagrams_LT = BendingDiagramsEnum.EndMoments
        psi_LT = 0 : M1_LT = 40 : load_LT = 0 : same_LT = True
        f.txtMcr.Text = "700"
        f.RadioButton7.Checked = True
        f.Text2.Text = "500"
        f.Calcular(False)
        f.optNO_LTB.Checked = True

        Dim text As String = App.Forms.Results.lb_kyElementoValor.Text
        Assert.InRange(Val(text.Split(":"c)(1)), 0.875, 0.888)
    End Sub

End Class
