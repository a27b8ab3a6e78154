Imports System.IO

Public Class CoreTests

    ' The program reads its catalogues from mdlGlobal.dataFolder (joined with "\" like the program
    ' does), so the shipped files in src/data are copied there first.
    Private Shared Sub CopyShippedData()
        Dim folder As String = Path.GetDirectoryName(GetType(CoreTests).Assembly.Location)
        While Not Directory.Exists(Path.Combine(folder, "src", "data"))
            folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Directory.CreateDirectory(mdlGlobal.dataFolder)
        For Each f As String In Directory.GetFiles(Path.Combine(folder, "src", "data"))
            File.Copy(f, mdlGlobal.dataFolder & "\" & Path.GetFileName(f), True)
        Next
    End Sub

    Private Shared Function OpenSection(name As String, fy As Double) As clsSection
        CopyShippedData()
        Dim sect As New clsSection
        sect.ActualTipoAco = clsSection.enumTiposAco.Carbono
        sect.fy20 = fy
        sect.Open(name, mdlGlobal.dataFolder)
        Return sect
    End Function

    <Fact>
    Public Sub HE260A_FromCatalogue_HasItsClassAndShearArea()
        Dim sect = OpenSection("HE 260 A", 235)

        ' Catalogue values in mm units after ConvertUnits: A = 86.82 cm2.
        Assert.Equal(8682, sect.A, 0)
        ' Fire epsilon = 0.85 * sqrt(235/235) = 0.85. Flange c = 260/2 - 7.5/2 - 24 = 102.25,
        ' c/tf = 8.18, above 9 * 0.85 = 7.65 and within 10 * 0.85 = 8.5: class 2. Web 177/7.5 = 23.6 is class 1.
        Assert.Equal(2S, sect.ClasseCompr())
        ' Rolled shear area A - 2 b tf + (tw + 2 r) tf = 8682 - 6500 + 55.5 * 12.5 = 2875.75 mm2.
        Assert.Equal(2875.75, sect.Av(True, 1.0), 1)
    End Sub

    <Fact>
    Public Sub CriticalTemperature_AxialCompression_MatchesEN1993_1_2()
        Dim sect = OpenSection("HE 260 A", 235)
        sect.UserDefined = False
        sect.E = 210000.0
        mdlGlobal.gamaMfi = 1.0
        mdlGlobal.kfy_calc = 0
        Dim xs = New clsCrossSection(sect)

        Dim tc As Double = xs.CriticalTemperature(clsCrossSection.AxialForceEnum.Compression, 1000000.0, 0, 0, 0, 0, True).tc

        ' Hand calculation (EN 1993-1-2, 4.2.3.2 and Table 3.1, class 2 section):
        ' ky,theta = Nfi,Ed * gamaM,fi / (A fy) = 1 000 000 / (8682 * 235) = 0.49013;
        ' between 500 ºC (0.78) and 600 ºC (0.47): theta = 600 - (0.49013 - 0.47) / 0.31 * 100 = 593.5 ºC.
        Assert.InRange(tc, 593.3, 593.7)
    End Sub

    <Fact>
    Public Sub Classification_Class1_IAndClass4_CHS()
        ' HE 140 B, S235, fire: web 92/7 = 13.1 <= 33 * 0.85; flange (70 - 3.5 - 12)/12 = 4.54 <= 9 * 0.85.
        Dim heb = OpenSection("HE 140 B", 235)
        heb.Type = clsSection.ProfileType.I
        Assert.Equal(1S, heb.ClasseCompr())

        ' CHS 508x10, S355, fire: epsilon^2 = (0.85 * sqrt(235/355))^2 = 0.478; d/t = 50.8 > 90 * 0.478 = 43.0.
        Dim chs = OpenSection("CHS 508x10", 355)
        chs.Type = clsSection.ProfileType.CHS
        Assert.Equal(4S, chs.ClasseCompr())
    End Sub

    <Fact>
    Public Sub ReductionFactors_TabulatedAndInterpolated()
        mdlGlobal.profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
        mdlGlobal.HowToEvaluateCriticalTemperature = mdlGlobal.HowToEvaluateCriticalTemperatureEnum.Interpolation

        ' EN 1993-1-2 Table 3.1: ky at 500 ºC = 0.78, at 600 ºC = 0.47; kE at 600 ºC = 0.31, at 700 ºC = 0.13.
        Assert.Equal(0.78, mdlGlobal.kfy(500), 6)
        Assert.Equal(0.625, mdlGlobal.kfy(550), 6)
        Assert.Equal(0.31, mdlGlobal.kE(600), 6)
        Assert.Equal(0.22, mdlGlobal.kE(650), 6)
    End Sub

    <Fact>
    Public Sub StainlessClass4ReductionFactors_FollowTheGradeTables()
        Dim g As New clsGeneric()
        g.Profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelHot1

        ' EN 1993-1-2 Table C.1 (kp0.2,θ for class 4), grade 1.4301: 1.00 at 20 ºC, 0.82 at 100 ºC;
        ' at 60 ºC 1 - 0.18 · 40/80 = 0.91.
        g.Profile.selected_steel = "Grade 1.4301"
        Assert.Equal(0.91, g.kfy(60, True), 6)
        ' Grade 1.4401/1.4404: 0.40 at 800 ºC, 0.19 at 900 ºC; at 850 ºC 0.40 - 0.21 · 0.5 = 0.295.
        g.Profile.selected_steel = "Grade 1.4401/1.4404"
        Assert.Equal(0.295, g.kfy(850, True), 6)
    End Sub

    <Fact>
    Public Sub UserDefinedAsymmetricI_PlasticModulusAboutZ()
        ' IPE 300 entered as a rolled asymmetric I with equal flanges: h = 300, b1 = b2 = 150,
        ' tw = 7.1, t1 = t2 = 10.7, r = 15. Each fillet (0.2146 r²) sits tw/2 + 0.2234 r from the web axis:
        ' Wpl,z = b²tf/2 + (h - 2tf)tw²/4 + 4·0.2146 r²·(tw/2 + 0.2234 r) = 125.22 cm³, the catalogue value.
        Dim sect As New clsSection
        sect.UserDefined = True
        sect.Type = clsSection.ProfileType.Iass
        sect.Fabrication = clsSection.ProfileFabrication.Rolled
        sect.h = 300 : sect.b1 = 150 : sect.b2 = 150 : sect.tw = 7.1 : sect.t1 = 10.7 : sect.t2 = 10.7 : sect.r = 15
        sect.Calculate()
        Assert.InRange(sect.Wplz, 125100, 125350)
    End Sub

    <Fact>
    Public Sub RHS_AxialForceAndMinorAxisBending_DepthWallsAreCompressed()
        ' RHS 200x100x6.3, S355, fire: epsilon = 0.85 * sqrt(235/355) = 0.692. About z the 200 mm walls
        ' are the compressed parts: c/t = (200 - 3 * 6.3)/6.3 = 28.7, above 38 epsilon = 26.3 and within
        ' 42 epsilon = 29.0; the 100 mm walls in bending, 12.9, are class 1. N = 100 kN: class 3.
        Dim rhs = OpenSection("RHS 200x100x6.3", 355)
        rhs.Type = clsSection.ProfileType.RHS_or_SHS
        Assert.Equal(3S, rhs.classeNMz(100000))
    End Sub

    ''' <summary>
    ''' Class 4 stainless steel between 20 and 100 ºC: EN 1993-1-2 Table C.1 gives k0.2p,θ of grade 1.4301 as 1.00 at
    ''' 20 ºC and 0.82 at 100 ºC, so at 60 ºC the factor is 0.91, not above 1.
    ''' </summary>
    <Fact>
    Public Sub StainlessClass4YieldFactor_Between20And100()
        Dim keptKind = mdlGlobal.profile.ActualTipoAco
        Dim keptSteel As String = mdlGlobal.profile.selected_steel
        Try
            mdlGlobal.profile.ActualTipoAco = clsSection.enumTiposAco.InoxidavelCold
            mdlGlobal.profile.selected_steel = "Grade 1.4301"
            Assert.Equal(0.91, mdlGlobal.kfy(60, True), 6)
        Finally
            mdlGlobal.profile.ActualTipoAco = keptKind
            mdlGlobal.profile.selected_steel = keptSteel
        End Try
    End Sub

End Class
