''' <summary>
''' Computes an elastic critical moment for a beam section, the C1, C2, C3 coefficients that feed
''' it, and a design moment for the same span and load case. CriticalMoment works out the load
''' height zg from the section in myProfile, plus a flange term zj for the Iass type. It then calls
''' ConstMcr, which writes C1, C2 and C3 into the public fields, and only afterwards reads them into
''' the closed-form Mcr expression. ConstMcr takes the coefficients from inline values interpolated
''' over kz and psi, or, for the two end-moment-plus-load diagrams, from text tables read from the
''' m_Database folder on every call. Moment_fi_Ed calls neither of the other methods.
''' </summary>
Public Class clsMcr
    Inherits clsGeneric
    ''' <summary>
    ''' Shared coefficient state. ConstMcr writes these and CriticalMoment reads them straight after
    ''' its ConstMcr call. They keep their values between calls, so a ConstMcr path that assigns
    ''' nothing (an unmatched psi band or table row) leaves the previous call's coefficient in
    ''' place.
    ''' </summary>
    Public C1, C2, C3 As Double
    ''' <summary>
    ''' Section read by CriticalMoment (t1, b1, t2, b2, h, E, Inz, Iw, It, zgg, zs, Type) and by the
    ''' EndMomentLoad branch of ConstMcr (flange t and b only); set once in the constructor.
    ''' </summary>
    Dim myProfile As clsSection
    ''' <summary>
    ''' Folder that ConstMcr joins with a backslash and a TableN.txt name to open the lookup tables,
    ''' so it should be given without a trailing separator.
    ''' </summary>
    Dim m_Database As String

    ''' <summary>
    ''' Selects how ConstMcr obtains C1, C2 and C3 and which formula Moment_fi_Ed applies. The
    ''' pin-ended cases use fixed pairs interpolated over kz, EndMomentLoad uses inline bands over
    ''' psi, and the two EndMoments cases with a transverse load read text tables keyed by psi and
    ''' by the load-to-moment ratio haux.
    ''' </summary>
    Public Enum BendingMomentDiagramEnum
        EndMomentLoad = 0
        PinEndsAndUniformLoad = 1
        EndMomentsAndUniformLoad = 2
        PinEndsAndOnePointLoad = 3
        EndMomentsAndPointLoad = 4
        PinEndsAndTwoPointLoad = 5
    End Enum
    ''' <summary>
    ''' Where the transverse load acts; CriticalMoment turns it into the offset zg. For the Iass
    ''' section type each of the four values has its own formula, while for other types ShearCentre
    ''' and Centroid both give zg = 0.
    ''' </summary>
    Public Enum PointOfLoadEnum
        UpperFlange = 0
        ShearCentre = 1
        LowerFlange = 2
        Centroid = 3
    End Enum
    ''' <summary>
    ''' Only stores the section and the table folder; nothing is checked or read here, so a wrong
    ''' folder first shows up as a file exception when ConstMcr opens a table.
    ''' </summary>
    Sub New(ByVal TheProfile As clsSection, ByVal dbLocation As String)
        myProfile = TheProfile
        m_Database = dbLocation
    End Sub
    ''' <summary>
    ''' Returns a record holding the inputs echoed back, the geometry terms zg (plus psi_f and zj
    ''' for Iass), the coefficients used and the critical moment in Mcr. psi and same are passed
    ''' ByRef straight through to ConstMcr. No unit conversion happens, so L, the section
    ''' properties, load and moment must share one consistent set of units.
    ''' </summary>
    Public Function CriticalMoment(ByVal L As Double, ByVal position_zg As PointOfLoadEnum, ByVal kz As Double, ByVal kw As Double, ByRef psi As Double, ByVal BendingMomentDiagram As BendingMomentDiagramEnum, ByVal load As Double, ByVal moment As Double, Optional ByRef same As Boolean = True) As DevolverValoresMcr
        Dim mcr As DevolverValoresMcr
        mcr.Mcr = 0
        mcr.kw = kw
        mcr.kz = kz
        mcr.position_zg = position_zg
        mcr.same = same
        mcr.moment = moment
        mcr.psi = psi
        mcr.loadvalue = load
        ' Ifc and Ift are the second moments of flange 1 (t1, b1) and flange 2 (t2, b2) about the
        ' web axis, each taken as a rectangle t·b³/12.
        Dim hflanges, Ifc, Ift As Double
        With myProfile
            ' Only the Iass type gets psi_f and zj; the Else branch below leaves zj out of the
            ' formula entirely.
            If .Type = clsSection.ProfileType.Iass Then
                Ifc = .t1 * (.b1 ^ 3) / 12
                Ift = .t2 * (.b2 ^ 3) / 12
                ' psi_f lies between -1 and 1: +1 when flange 2 contributes nothing, -1 when
                ' flange 1 contributes nothing, 0 for equal flanges. Example: t1 = 10, b1 = 200
                ' gives Ifc ≈ 6.667e6; t2 = 10, b2 = 100 gives Ift ≈ 8.333e5; psi_f = 5.833e6 /
                ' 7.5e6 ≈ 0.778. If both flanges have zero width or thickness this is 0/0, and
                ' psi_f, zj and Mcr become NaN.
                mcr.psi_f = (Ifc - Ift) / (Ifc + Ift)
                ' Distance between the flange mid-thickness lines; h = 400 with both thicknesses
                ' 10 gives 390, so the half used below is 195.
                hflanges = .h - .t1 / 2 - .t2 / 2
                ' The 0.8 factor applies only when flange 1 is the stiffer one (psi_f ≥ 0).
                ' Continuing the example: 0.8 × 0.778 × 195 ≈ 121.3; with psi_f = -0.778 zj would
                ' be -151.7, unscaled.
                If mcr.psi_f >= 0 Then
                    mcr.zj = 0.8 * mcr.psi_f * (hflanges / 2)
                Else
                    mcr.zj = mcr.psi_f * (hflanges / 2)
                End If
                ' The upper and lower formulas always differ by exactly h, because (h − zgg − zs)
                ' − (−(zgg + zs)) = h. Example: h = 400, zgg = 180, zs = 30 gives 190 for
                ' UpperFlange, -210 for LowerFlange, 0 for ShearCentre and 30 for Centroid.
                If position_zg = PointOfLoadEnum.UpperFlange Then
                    mcr.zg = .h - .zgg - .zs
                ElseIf position_zg = PointOfLoadEnum.LowerFlange Then
                    mcr.zg = -(.zgg + .zs)
                ElseIf position_zg = PointOfLoadEnum.ShearCentre Then
                    mcr.zg = 0
                Else
                    mcr.zg = .zs
                End If
                ' This call must come before the formula, because it is what sets the C1, C2 and
                ' C3 fields the formula reads; otherwise the formula would use coefficients left
                ' over from an earlier call or diagram.
                ConstMcr(L, kz, psi, BendingMomentDiagram, load, moment, same)
                ' Closed form: C1·π²·E·Inz/(kz·L)² × [√((kz/kw)²·Iw/Inz + (kz·L)²·G·It/(π²·E·Inz)
                ' + (C2·zg − C3·zj)²) − (C2·zg − C3·zj)]. G is taken as E/2.6, which is E/(2(1+ν))
                ' for ν = 0.3. A positive C2·zg − C3·zj lowers the result and a negative one
                ' raises it. kz·L = 0 or Inz = 0 gives an infinite or NaN Mcr rather than an
                ' exception, since every operand is Double.
                mcr.Mcr = C1 * Math.PI ^ 2 * .E * .Inz / (kz * L) ^ 2 * (((kz / kw) ^ 2 * .Iw / .Inz + (kz * L) ^ 2 * .E / 2.6 * .It / (Math.PI ^ 2 * .E * .Inz) + (C2 * mcr.zg - C3 * mcr.zj) ^ 2) ^ 0.5 - (C2 * mcr.zg - C3 * mcr.zj))
                ' The coefficients are copied into the record so the caller can see which values
                ' produced Mcr; the fields themselves stay set until the next ConstMcr call.
                mcr.C1 = C1
                mcr.C2 = C2
                mcr.C3 = C3
            Else
                ' For non-Iass types zg is ±h/2 for flange loading and 0 otherwise, so h = 300
                ' gives 150 and -150, and ShearCentre and Centroid coincide.
                If position_zg = PointOfLoadEnum.UpperFlange Then
                    mcr.zg = .h / 2
                ElseIf position_zg = PointOfLoadEnum.LowerFlange Then
                    mcr.zg = -.h / 2
                Else
                    mcr.zg = 0
                End If
                ConstMcr(L, kz, psi, BendingMomentDiagram, load, moment, same)
                ' Same closed form with the zj term removed, so only C2·zg shifts the square-root
                ' term; C3 does not enter this formula.
                mcr.Mcr = C1 * Math.PI ^ 2 * .E * .Inz / (kz * L) ^ 2 * (((kz / kw) ^ 2 * .Iw / .Inz + (kz * L) ^ 2 * .E / 2.6 * .It / (Math.PI ^ 2 * .E * .Inz) + (C2 * mcr.zg) ^ 2) ^ 0.5 - C2 * mcr.zg)
                mcr.C1 = C1
                mcr.C2 = C2
            End If
        End With
        Return mcr
    End Function
    ''' <summary>
    ''' Sets the shared C1, C2 and C3 fields for the chosen diagram and returns nothing; callers
    ''' read the fields afterwards. Every inline interpolation over kz uses kz = 1 and kz = 0.5 as
    ''' its end points. Only the EndMomentsAndUniformLoad and EndMomentsAndPointLoad cases touch the
    ''' file system, reading two text files per call.
    ''' </summary>
    Public Sub ConstMcr(ByVal L As Double, ByVal kz As Double, ByRef psi As Double, ByVal BendingMomentDiagram As BendingMomentDiagramEnum, ByVal load As Double, ByVal moment As Double, Optional ByRef same As Boolean = True)
        Dim C11_1, C12_1, C21_1, C22_1, Ifc, Ift, haux, kfc As Double
        Dim haux1, haux2, haux3, haux4, haux1_10, haux2_10, C11_10, C12_10 As Double
        Dim P2Table1, P2Table3, P1Table3, P1Table1 As String()
        Dim arrCount As Integer
        Dim Table1Temp(), Table3Temp() As String
        Dim TableHaux1Temp, TableHaux1_10Temp As String
        Dim Table1Text, Table3Text As String
        Dim lastRowFound1, lastRowFound2, lSearchRowAT1, lSearchRowAT3 As Integer
        Dim Table1Haux1Temp(), Table3Haux1Temp() As String
        Dim Table2Text, Table4Text, Table2HauxTemp, Table4HauxTemp As String
        Dim Table2Temp(), Table4Temp(), P1Table2(), P1Table4(), P2Table2(), P2Table4() As String
        Dim Table2Haux1Temp(), Table4Haux1Temp() As String
        Dim arrCount_2, arrCount_4, arrCount_5, arrCount_8 As Integer
        Dim Table5Text, Table7Text, Table5HauxTemp, Table7HauxTemp As String
        Dim Table5Temp(), Table7Temp(), P1Table5(), P1Table7(), P2Table5(), P2Table7() As String
        Dim Table5Haux1Temp(), Table7Haux1Temp() As String
        Dim lSearchRowAT5, lSearchRowAT7, lastRowFound_1, lastRowFound_2 As Integer
        Dim Table6Text, Table8Text, Table6HauxTemp, Table8HauxTemp As String
        Dim Table6Temp(), Table8Temp(), P1Table6(), P1Table8(), P2Table6(), P2Table8() As String
        Dim Table6Haux1Temp(), Table8Haux1Temp() As String

        ' Case Is = compares the enum value exactly; a value outside the six members matches no
        ' case and leaves C1, C2 and C3 as they were.
        Select Case BendingMomentDiagram
            Case Is = BendingMomentDiagramEnum.EndMomentLoad
                ' kfc is the same flange ratio as psi_f in CriticalMoment, but here it is computed
                ' for every section type. A non-Iass section with equal flanges gives kfc = 0 and
                ' so takes the kfc <= 0 branches below.
                Ifc = myProfile.t1 * (myProfile.b1 ^ 3) / 12
                Ift = myProfile.t2 * (myProfile.b2 ^ 3) / 12
                kfc = (Ifc - Ift) / (Ifc + Ift)
                ' psi is banded in steps of 0.25 from 1 down to -1. Each band includes its upper
                ' edge and excludes its lower edge, except the last, which includes -1. Inside a
                ' band, the values at the two psi edges are first interpolated over kz, and the
                ' result is then interpolated along psi between those edges. Example: psi = 0.6
                ' falls in the 0.75 to 0.5 band. A psi above 1 or below -1 matches no band.
                If psi <= 1 And psi > 0.75 Then
                    ' interpol is called throughout with the first abscissa, the query value, the
                    ' second abscissa, then the ordinates belonging to the first and second
                    ' abscissae; here the abscissae are kz = 1 and kz = 0.5.
                    C11_1 = interpol(1, kz, 0.5, 1, 1.05)
                    C12_1 = interpol(1, kz, 0.5, 1.14, 1.19)
                    C21_1 = interpol(1, kz, 0.5, 1, 1.019)
                    C22_1 = interpol(1, kz, 0.5, 1, 1.017)
                    C1 = interpol(1, psi, 0.75, C11_1, C12_1)
                    ' C2 is zero in every EndMomentLoad band, so the load height zg drops out of
                    ' Mcr for this diagram.
                    C2 = 0
                    C3 = interpol(1, psi, 0.75, C21_1, C22_1)
                ElseIf psi <= 0.75 And psi > 0.5 Then
                    ' Each band's lower-edge pair reappears as the next band's upper-edge pair
                    ' (1.14/1.19 ended the band above), so C1 and C3 join up at psi = 0.75, 0.5
                    ' and so on down to -0.75. When editing a value, change both copies of the
                    ' pair together.
                    C11_1 = interpol(1, kz, 0.5, 1.14, 1.19)
                    C12_1 = interpol(1, kz, 0.5, 1.31, 1.37)
                    C21_1 = interpol(1, kz, 0.5, 1, 1.017)
                    C22_1 = interpol(1, kz, 0.5, 1, 1)
                    C1 = interpol(0.75, psi, 0.5, C11_1, C12_1)
                    C2 = 0
                    C3 = interpol(0.75, psi, 0.5, C21_1, C22_1)
                ElseIf psi <= 0.5 And psi > 0.25 Then
                    C11_1 = interpol(1, kz, 0.5, 1.31, 1.37)
                    C12_1 = interpol(1, kz, 0.5, 1.52, 1.6)
                    C1 = interpol(0.5, psi, 0.25, C11_1, C12_1)
                    C2 = 0
                    ' From psi = 0.5 down to 0, C3 is fixed at 1 rather than interpolated, which
                    ' matches the 1/1 pair that ended the previous band.
                    C3 = 1
                ElseIf psi <= 0.25 And psi > 0 Then
                    C11_1 = interpol(1, kz, 0.5, 1.52, 1.6)
                    C12_1 = interpol(1, kz, 0.5, 1.77, 1.86)
                    C1 = interpol(0.25, psi, 0, C11_1, C12_1)
                    C2 = 0
                    C3 = 1
                ElseIf psi <= 0.25 And psi > 0 Then
                    C11_1 = interpol(1, kz, 0.5, 1.52, 1.6)
                    C12_1 = interpol(1, kz, 0.5, 1.77, 1.86)
                    C1 = interpol(0.25, psi, 0, C11_1, C12_1)
                    C2 = 0
                    C3 = 1
                ElseIf psi <= 0 And psi > -0.25 Then
                    C11_1 = interpol(1, kz, 0.5, 1.77, 1.86)
                    C12_1 = interpol(1, kz, 0.5, 2.06, 2.15)
                    C1 = interpol(0, psi, -0.25, C11_1, C12_1)
                    C2 = 0
                    If kfc <= 0 Then
                        C3 = 1
                    Else
                        C21_1 = interpol(1, kz, 0.5, 1, 1)
                        C22_1 = interpol(1, kz, 0.5, 0.85, 0.65)
                        C3 = interpol(0, psi, -0.25, C21_1, C22_1)
                    End If
                ElseIf psi <= -0.25 And psi > -0.5 Then
                    C11_1 = interpol(1, kz, 0.5, 2.06, 2.15)
                    C12_1 = interpol(1, kz, 0.5, 2.35, 2.42)
                    C1 = interpol(-0.25, psi, -0.5, C11_1, C12_1)
                    C2 = 0
                    If kfc <= 0 Then
                        C21_1 = interpol(1, kz, 0.5, 1, 1)
                        C22_1 = interpol(1, kz, 0.5, 1, 0.95)
                        C3 = interpol(-0.25, psi, -0.5, C21_1, C22_1)
                    Else
                        C21_1 = interpol(1, kz, 0.5, 0.85, 0.65)
                        ' The psi = -0.5 ordinates for kfc > 0 depend on kfc: with kfc = 0.5 they
                        ' are 1.3 − 0.6 = 0.7 at kz = 1 and 0.77 − 0.5 = 0.27 at kz = 0.5. The
                        ' same expressions start the next band.
                        C22_1 = interpol(1, kz, 0.5, 1.3 - 1.2 * kfc, 0.77 - kfc)
                        C3 = interpol(-0.25, psi, -0.5, C21_1, C22_1)
                    End If
                ElseIf psi <= -0.5 And psi > -0.75 Then
                    C11_1 = interpol(1, kz, 0.5, 2.35, 2.42)
                    C12_1 = interpol(1, kz, 0.5, 2.6, 2.45)
                    C1 = interpol(-0.5, psi, -0.75, C11_1, C12_1)
                    C2 = 0
                    If kfc <= 0 Then
                        C21_1 = interpol(1, kz, 0.5, 1, 0.95)
                        C22_1 = interpol(1, kz, 0.5, 1, 0.85)
                        C3 = interpol(-0.5, psi, -0.75, C21_1, C22_1)
                    Else
                        C21_1 = interpol(1, kz, 0.5, 1.3 - 1.2 * kfc, 0.77 - kfc)
                        C22_1 = interpol(1, kz, 0.5, 0.55 - kfc, 0.35 - kfc)
                        C3 = interpol(-0.5, psi, -0.75, C21_1, C22_1)
                    End If
                ElseIf psi <= -0.75 And psi >= -1 Then
                    ' The last band uses the pair 2.6/2.45 at both psi edges, so between -0.75 and
                    ' -1 C1 varies only with kz.
                    C11_1 = interpol(1, kz, 0.5, 2.6, 2.45)
                    C12_1 = interpol(1, kz, 0.5, 2.6, 2.45)
                    C1 = interpol(-0.75, psi, -1, C11_1, C12_1)
                    C2 = 0
                    If kfc <= 0 Then
                        C21_1 = interpol(1, kz, 0.5, 1, 0.85)
                        ' With kfc <= 0 the psi = -1 ordinates are -kfc and 0.125 − 0.7·kfc; for
                        ' kfc = -0.4 these are 0.4 and 0.405.
                        C22_1 = interpol(1, kz, 0.5, -kfc, 0.125 - 0.7 * kfc)
                        C3 = interpol(-0.75, psi, -1, C21_1, C22_1)
                    Else
                        C21_1 = interpol(1, kz, 0.5, 0.55 - kfc, 0.35 - kfc)
                        C22_1 = interpol(1, kz, 0.5, -kfc, -0.235 - 0.7 * kfc)
                        C3 = interpol(-0.75, psi, -1, C21_1, C22_1)
                    End If
                End If
            ' Pin-ended diagrams ignore psi, L, load, moment and same; the three coefficients
            ' depend only on kz.
            Case Is = BendingMomentDiagramEnum.PinEndsAndUniformLoad
                C1 = interpol(1, kz, 0.5, 1.12, 0.97)
                C2 = interpol(1, kz, 0.5, 0.45, 0.36)
                C3 = interpol(1, kz, 0.5, 0.525, 0.478)
            Case Is = BendingMomentDiagramEnum.EndMomentsAndUniformLoad
                ' haux is the simply supported mid-span moment qL²/8 divided by the end moment,
                ' negated when same is False. Example: load 10, L 6, moment 45 gives 360/360 = 1,
                ' or -1 when same is False. A zero moment gives infinity or NaN. NaN fails haux >
                ' 0 and goes to the negative-side tables. Neither value falls between two table
                ' keys, so C1 and C2 keep their earlier values.
                If same Then
                    haux = load * (L) ^ 2 / (8 * moment)
                Else
                    haux = -(load * (L) ^ 2 / (8 * moment))
                End If
                ' Positive haux reads Table1 for C1 and Table3 for C2; zero or negative haux uses
                ' Table2 and Table4. C3 ends up 0 on both sides.
                If haux > 0 Then
                    '--------------------Table1 & Table3-----------------
                    Table1Text = m_Database & "\Table1.txt"
                    Table3Text = m_Database & "\Table3.txt"
                    ' Both files are read in full on every call, so edits to the tables take
                    ' effect on the next call. A missing file throws out of ConstMcr before any
                    ' coefficient is assigned in this case.
                    TableHaux1Temp = System.IO.File.ReadAllText(Table1Text)
                    TableHaux1_10Temp = System.IO.File.ReadAllText(Table3Text)
                    ' Lines become table rows and single spaces separate columns, so values must
                    ' be separated by exactly one space; a doubled space gives an empty token that
                    ' shifts every later column index. The first line carries the psi value
                    ' heading each column, and the first token of each line is that row's haux
                    ' key.
                    Table1Temp = TableHaux1Temp.Split(vbNewLine)
                    Table3Temp = TableHaux1_10Temp.Split(vbNewLine)
                    ReDim P2Table1(0)
                    ReDim P2Table3(0)
                    ' Two-column working copy with one row per file line; it receives, for every
                    ' row, the two psi columns that will be interpolated between.
                    Dim Table1(Table1Temp.Count, 1) As String
                    Dim Table3(Table3Temp.Count, 1) As String

                    '-------looking for the 1st parent index for psi-------
                    arrCount = 0 'array count
                    ReDim P1Table1(0)
                    ' Header row; the positions of its tokens are the column numbers searched
                    ' against psi.
                    P1Table1 = Table1Temp(0).Split(" ")
                    ReDim P1Table3(0)
                    P1Table3 = Table3Temp(0).Split(" ")

                    ' Despite its name, lastRowFound1 ends up holding the chosen left column
                    ' index; the psi interpolation later reads the header at that index and the
                    ' next one.
                    lastRowFound1 = 0
                    lastRowFound2 = 0
                    ' psi = -1 uses column 1 on both sides and psi = 1 uses the last column on
                    ' both sides, so the header must run from -1 in column 1 up to 1 in the last
                    ' column. psi = 1 needs its own branch because the general search requires the
                    ' next header value to be strictly greater than psi, which the last column can
                    ' never satisfy.
                    If psi = -1 Then
                        For lSearchRowAT1 = 0 To Table1Temp.Count - 1
                            lastRowFound1 = 1
                            P2Table1 = Table1Temp(lSearchRowAT1).Split(" ")
                            Table1(lSearchRowAT1, 0) = P2Table1(1)
                            Table1(lSearchRowAT1, 1) = P2Table1(1)
                        Next
                    ElseIf psi = 1 Then
                        For lSearchRowAT1 = 0 To Table1Temp.Count - 1
                            lastRowFound1 = P1Table1.Length - 1
                            P2Table1 = Table1Temp(lSearchRowAT1).Split(" ")
                            Table1(lSearchRowAT1, 0) = P2Table1(P1Table1.Length - 1)
                            Table1(lSearchRowAT1, 1) = P2Table1(P1Table1.Length - 1)
                        Next
                    Else
                        ' General case: take the first adjacent header pair with header(i) ≤ psi <
                        ' header(i+1) and copy those two columns from every line. Example: with
                        ' -1, -0.5, 0, 0.5, 1 in columns 1 to 5, psi = -0.3 selects columns 2 and
                        ' 3. Because column 1 is -1 and psi > -1 here, column 0 (the key column)
                        ' cannot be chosen.
                        For lSearchRowAT1 = 0 To P1Table1.Length - 2
                            If Val(P1Table1(lSearchRowAT1)) <= psi And Val(P1Table1(lSearchRowAT1 + 1)) > psi Then
                                For lSearchRowAT3 = 0 To Table1Temp.Count - 1
                                    lastRowFound1 = lSearchRowAT1
                                    P2Table1 = Table1Temp(lSearchRowAT3).Split(" ")
                                    Table1(lSearchRowAT3, 0) = P2Table1(lSearchRowAT1)
                                    Table1(lSearchRowAT3, 1) = P2Table1(lSearchRowAT1 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If
                    ' The first token of every line, header line included, is collected as the
                    ' haux key list searched below; in Table1 these keys must ascend.
                    ReDim Table1Haux1Temp(0)
                    ReDim Table1Haux1Temp(Table1Temp.Count - 1)
                    For lSearchRowAT1 = 0 To Table1Temp.Count - 1
                        P2Table1 = Table1Temp(lSearchRowAT1).Split(" ")
                        Table1Haux1Temp(lSearchRowAT1) = P2Table1(0)
                    Next
                    '----check K=1, if K=1 get haux1 from the last table----
                    If psi = 1 Then
                        For lSearchRowAT1 = 0 To Table1Temp.Length - 2
                            ' Finds the row pair with key(i) ≤ haux < key(i+1). A haux below the
                            ' first key or at or above the last matches nothing, and C1 then keeps
                            ' its value from an earlier call.
                            If Val(Table1Haux1Temp(lSearchRowAT1)) <= haux And Val(Table1Haux1Temp(lSearchRowAT1 + 1)) > haux Then
                                haux1_10 = Val(Table1(lSearchRowAT1, 0))
                                haux2_10 = Val(Table1(lSearchRowAT1 + 1, 0))
                                haux1 = Val(Table1Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table1Haux1Temp(lSearchRowAT1 + 1))
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        ' Two-step lookup: interpolate along psi within row i and within row i+1,
                        ' then along haux between those two results. Example: psi = -0.3 between
                        ' headers -0.5 and 0, with haux = 1.2 between keys 1 and 1.5, reads four
                        ' table values, produces two psi-interpolated values and gives one C1.
                        For lSearchRowAT1 = 0 To Table1Temp.Length - 2
                            If Val(Table1Haux1Temp(lSearchRowAT1)) <= haux And Val(Table1Haux1Temp(lSearchRowAT1 + 1)) > haux Then
                                haux1_10 = Val(Table1(lSearchRowAT1, 0))
                                haux2_10 = Val(Table1(lSearchRowAT1, 1))
                                haux3 = Val(Table1(lSearchRowAT1 + 1, 0))
                                haux4 = Val(Table1(lSearchRowAT1 + 1, 1))

                                ' The header values at the chosen column and the next one are the
                                ' psi abscissae. For psi = -1 they are header(1) and header(2),
                                ' while both ordinates are the column-1 value.
                                C11_10 = Val(P1Table1(lastRowFound1))
                                C12_10 = Val(P1Table1(lastRowFound1 + 1))

                                haux1 = Val(Table1Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table1Haux1Temp(lSearchRowAT1 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If

                    ' Table3 goes through the same steps as Table1 but yields C2. Its column index
                    ' is kept in lastRowFound2, so Table3 may have a different psi header from
                    ' Table1.
                    If psi = -1 Then
                        For lSearchRowAT1 = 0 To Table3Temp.Count - 1
                            lastRowFound2 = 1
                            P2Table3 = Table3Temp(lSearchRowAT1).Split(" ")
                            Table3(lSearchRowAT1, 0) = P2Table3(1)
                            Table3(lSearchRowAT1, 1) = P2Table3(1)
                        Next
                    ElseIf psi = 1 Then
                        ' Table3's own header length decides its last column for psi = 1.
                        For lSearchRowAT3 = 0 To Table3Temp.Count - 1
                            lastRowFound2 = P1Table3.Length - 1
                            P2Table3 = Table3Temp(lSearchRowAT3).Split(" ")
                            Table3(lSearchRowAT3, 0) = P2Table3(P1Table3.Length - 1)
                            Table3(lSearchRowAT3, 1) = P2Table3(P1Table3.Length - 1)
                        Next
                    Else
                        For lSearchRowAT3 = 0 To P1Table3.Length - 2
                            If Val(P1Table3(lSearchRowAT3)) <= psi And Val(P1Table3(lSearchRowAT3 + 1)) > psi Then
                                For lSearchRowAT1 = 0 To Table3Temp.Count - 1
                                    lastRowFound2 = lSearchRowAT3
                                    P2Table3 = Table3Temp(lSearchRowAT1).Split(" ")
                                    Table3(lSearchRowAT1, 0) = P2Table3(lSearchRowAT3)
                                    Table3(lSearchRowAT1, 1) = P2Table3(lSearchRowAT3 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If
                    ReDim Table3Haux1Temp(0)
                    ReDim Table3Haux1Temp(Table3Temp.Count - 1)
                    For lSearchRowAT1 = 0 To Table3Temp.Count - 1
                        P2Table3 = Table3Temp(lSearchRowAT1).Split(" ")
                        Table3Haux1Temp(lSearchRowAT1) = P2Table3(0)
                    Next

                    '----check K=1, if K=1 get haux1 from the last table----
                    If psi = 1 Then
                        For lSearchRowAT1 = 0 To Table3Temp.Length - 2
                            ' Table3 keys ascend as well, matching the Table1 test on this
                            ' positive-haux side.
                            If Val(Table3Haux1Temp(lSearchRowAT1)) <= haux And Val(Table3Haux1Temp(lSearchRowAT1 + 1)) > haux Then
                                haux1_10 = Val(Table3(lSearchRowAT1, 0))
                                haux2_10 = Val(Table3(lSearchRowAT1 + 1, 0))
                                haux1 = Val(Table3Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table3Haux1Temp(lSearchRowAT1 + 1))
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        For lSearchRowAT1 = 0 To Table3Temp.Length - 2
                            If Val(Table3Haux1Temp(lSearchRowAT1)) <= haux And Val(Table3Haux1Temp(lSearchRowAT1 + 1)) > haux Then
                                haux1_10 = Val(Table3(lSearchRowAT1, 0))
                                haux2_10 = Val(Table3(lSearchRowAT1, 1))
                                haux3 = Val(Table3(lSearchRowAT1 + 1, 0))
                                haux4 = Val(Table3(lSearchRowAT1 + 1, 1))

                                C11_10 = Val(P1Table3(lastRowFound2))
                                C12_10 = Val(P1Table3(lastRowFound2 + 1))

                                haux1 = Val(Table3Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table3Haux1Temp(lSearchRowAT1 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If
                    ' C3 is zeroed for this diagram, so the zj term vanishes from the Iass formula
                    ' in CriticalMoment.
                    C3 = 0
                Else
                    '--------------------Table2 & Table4-----------------
                    'this is when haux is -ve, C1 is lookup in table2, C2 is looked up in table4, 'C3=0--------
                    Table2Text = m_Database & "\Table2.txt"
                    Table4Text = m_Database & "\Table4.txt"
                    ' Same parsing and psi column search as Table1 and Table3; only the haux row
                    ' test changes below.
                    Table2HauxTemp = System.IO.File.ReadAllText(Table2Text)
                    Table4HauxTemp = System.IO.File.ReadAllText(Table4Text)
                    Table2Temp = Table2HauxTemp.Split(vbNewLine)
                    Table4Temp = Table4HauxTemp.Split(vbNewLine)
                    ReDim P2Table2(0)
                    ReDim P2Table4(0)
                    Dim Table2(Table2Temp.Count, 1) As String
                    Dim Table4(Table4Temp.Count, 1) As String

                    '-------looking for the 1st parent index for psi-------
                    arrCount_2 = 0 'array count
                    ReDim P1Table2(0)
                    P1Table2 = Table2Temp(0).Split(" ")
                    ReDim P1Table4(0)
                    P1Table4 = Table4Temp(0).Split(" ")

                    lastRowFound1 = 0
                    lastRowFound2 = 0
                    If psi = -1 Then
                        For lSearchRowAT1 = 0 To Table2Temp.Count - 1
                            lastRowFound1 = 1
                            P2Table2 = Table2Temp(lSearchRowAT1).Split(" ")
                            Table2(lSearchRowAT1, 0) = P2Table2(1)
                            Table2(lSearchRowAT1, 1) = P2Table2(1)
                        Next
                    ElseIf psi = 1 Then
                        For lSearchRowAT1 = 0 To Table2Temp.Count - 1
                            lastRowFound1 = P1Table2.Length - 1
                            P2Table2 = Table2Temp(lSearchRowAT1).Split(" ")
                            Table2(lSearchRowAT1, 0) = P2Table2(P1Table2.Length - 1)
                            Table2(lSearchRowAT1, 1) = P2Table2(P1Table2.Length - 1)
                        Next
                    Else
                        For lSearchRowAT1 = 0 To P1Table2.Length - 2
                            ' Psi headers ascend in every table, including those whose haux keys
                            ' descend; only the key test is reversed on this side.
                            If Val(P1Table2(lSearchRowAT1)) <= psi And Val(P1Table2(lSearchRowAT1 + 1)) > psi Then
                                For lSearchRowAT3 = 0 To Table2Temp.Count - 1
                                    lastRowFound1 = lSearchRowAT1
                                    P2Table2 = Table2Temp(lSearchRowAT3).Split(" ")
                                    Table2(lSearchRowAT3, 0) = P2Table2(lSearchRowAT1)
                                    Table2(lSearchRowAT3, 1) = P2Table2(lSearchRowAT1 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If
                    ReDim Table2Haux1Temp(0)
                    ReDim Table2Haux1Temp(Table2Temp.Count - 1)
                    For lSearchRowAT1 = 0 To Table2Temp.Count - 1
                        P2Table2 = Table2Temp(lSearchRowAT1).Split(" ")
                        Table2Haux1Temp(lSearchRowAT1) = P2Table2(0)
                    Next
                    '----check K=1, if K=1 get haux1 from the last table----


                    If psi = 1 Then
                        For lSearchRowAT1 = 0 To Table2Temp.Length - 2
                            ' Table2 keys descend, so the pair is found with key(i) ≥ haux >
                            ' key(i+1). Example: keys 0, -0.5, -1 and haux = -0.7 select the rows
                            ' keyed -0.5 and -1. haux = 0 also arrives here and matches a row
                            ' keyed 0 that is followed by a negative key.
                            If Val(Table2Haux1Temp(lSearchRowAT1)) >= haux And Val(Table2Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table2(lSearchRowAT1, 0))
                                haux2_10 = Val(Table2(lSearchRowAT1 + 1, 0))
                                haux1 = Val(Table2Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table2Haux1Temp(lSearchRowAT1 + 1))
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        For lSearchRowAT1 = 0 To Table2Temp.Length - 2
                            If Val(Table2Haux1Temp(lSearchRowAT1)) >= haux And Val(Table2Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table2(lSearchRowAT1, 0))
                                haux2_10 = Val(Table2(lSearchRowAT1, 1))
                                haux3 = Val(Table2(lSearchRowAT1 + 1, 0))
                                haux4 = Val(Table2(lSearchRowAT1 + 1, 1))

                                C11_10 = Val(P1Table2(lastRowFound1))
                                C12_10 = Val(P1Table2(lastRowFound1 + 1))

                                haux1 = Val(Table2Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table2Haux1Temp(lSearchRowAT1 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If

                    If psi = -1 Then
                        For lSearchRowAT1 = 0 To Table4Temp.Count - 1
                            lastRowFound2 = 1
                            P2Table4 = Table4Temp(lSearchRowAT1).Split(" ")
                            Table4(lSearchRowAT1, 0) = P2Table4(1)
                            Table4(lSearchRowAT1, 1) = P2Table4(1)
                        Next
                    ElseIf psi = 1 Then
                        For lSearchRowAT3 = 0 To Table4Temp.Count - 1
                            lastRowFound2 = P1Table4.Length - 1
                            P2Table4 = Table4Temp(lSearchRowAT3).Split(" ")
                            Table4(lSearchRowAT3, 0) = P2Table4(P1Table4.Length - 1)
                            Table4(lSearchRowAT3, 1) = P2Table4(P1Table4.Length - 1)
                        Next
                    Else
                        For lSearchRowAT3 = 0 To P1Table4.Length - 2
                            If Val(P1Table4(lSearchRowAT3)) <= psi And Val(P1Table4(lSearchRowAT3 + 1)) > psi Then
                                For lSearchRowAT1 = 0 To Table4Temp.Count - 1
                                    lastRowFound2 = lSearchRowAT3
                                    P2Table4 = Table4Temp(lSearchRowAT1).Split(" ")
                                    Table4(lSearchRowAT1, 0) = P2Table4(lSearchRowAT3)
                                    Table4(lSearchRowAT1, 1) = P2Table4(lSearchRowAT3 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If

                    ReDim Table4Haux1Temp(0)
                    ReDim Table4Haux1Temp(Table4Temp.Count - 1)
                    For lSearchRowAT1 = 0 To Table4Temp.Count - 1
                        P2Table4 = Table4Temp(lSearchRowAT1).Split(" ")
                        Table4Haux1Temp(lSearchRowAT1) = P2Table4(0)
                    Next

                    '----check K=1, if K=1 get haux1 from the last table----
                    If psi = 1 Then
                        For lSearchRowAT1 = 0 To Table4Temp.Length - 2
                            ' Table4 uses the same descending key test as Table2, yielding C2.
                            If Val(Table4Haux1Temp(lSearchRowAT1)) >= haux And Val(Table4Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table4(lSearchRowAT1, 0))
                                haux2_10 = Val(Table4(lSearchRowAT1 + 1, 0))
                                haux1 = Val(Table4Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table4Haux1Temp(lSearchRowAT1 + 1))
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        For lSearchRowAT1 = 0 To Table4Temp.Length - 2
                            If Val(Table4Haux1Temp(lSearchRowAT1)) >= haux And Val(Table4Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table4(lSearchRowAT1, 0))
                                haux2_10 = Val(Table4(lSearchRowAT1, 1))
                                haux3 = Val(Table4(lSearchRowAT1 + 1, 0))
                                haux4 = Val(Table4(lSearchRowAT1 + 1, 1))

                                C11_10 = Val(P1Table4(lastRowFound2))
                                C12_10 = Val(P1Table4(lastRowFound2 + 1))

                                haux1 = Val(Table4Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table4Haux1Temp(lSearchRowAT1 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If
                    C3 = 0
                End If
            Case Is = BendingMomentDiagramEnum.PinEndsAndOnePointLoad
                C1 = interpol(1, kz, 0.5, 1.35, 1.05)
                C2 = interpol(1, kz, 0.5, 0.59, 0.48)
                C3 = interpol(1, kz, 0.5, 0.411, 0.338)
            ' haux here is the mid-span moment of a central point load, PL/4, divided by the end
            ' moment, negated when same is False. Example: load 20, L 6, moment 30 gives 120/120 =
            ' 1.
            Case Is = BendingMomentDiagramEnum.EndMomentsAndPointLoad
                If same Then
                    haux = load * L / (4 * moment)
                Else
                    haux = -(load * L / (4 * moment))
                End If
                ' Tables 5 and 7 (positive haux, ascending keys) and Tables 6 and 8 (zero or
                ' negative haux, descending keys) use the same file layout and two-step lookup as
                ' Tables 1 to 4.
                If haux > 0 Then
                    '--------------------Table5 & Table7-----------------
                    '----this is when haux is +ve, C1 is lookup in table5, C2 is looked up in table7, C3=0--------
                    Table5Text = m_Database & "\Table5.txt"
                    Table7Text = m_Database & "\Table7.txt"
                    Table5HauxTemp = System.IO.File.ReadAllText(Table5Text)
                    Table7HauxTemp = System.IO.File.ReadAllText(Table7Text)
                    Table5Temp = Table5HauxTemp.Split(vbNewLine)
                    Table7Temp = Table7HauxTemp.Split(vbNewLine)
                    ReDim P2Table5(0)
                    ReDim P2Table7(0)
                    Dim Table5(Table5Temp.Count, 1) As String
                    Dim Table7(Table7Temp.Count, 1) As String

                    '-------looking for the 1st parent index for psi-------
                    arrCount_4 = 0 'array count
                    ReDim P1Table5(0)
                    P1Table5 = Table5Temp(0).Split(" ")
                    ReDim P1Table7(0)
                    P1Table7 = Table7Temp(0).Split(" ")

                    ' In this block the names swap roles: lSearchRowAT5 and lSearchRowAT7 hold the
                    ' chosen psi column, while lastRowFound_1 and lastRowFound_2 are the row loop
                    ' counters.
                    lSearchRowAT5 = 0
                    lSearchRowAT7 = 0
                    If psi = -1 Then
                        For lastRowFound_1 = 0 To Table5Temp.Count - 1
                            lSearchRowAT5 = 1
                            P2Table5 = Table5Temp(lastRowFound_1).Split(" ")
                            Table5(lastRowFound_1, 0) = P2Table5(1)
                            Table5(lastRowFound_1, 1) = P2Table5(1)
                        Next
                    ElseIf psi = 1 Then
                        For lastRowFound_1 = 0 To Table5Temp.Count - 1
                            lSearchRowAT5 = P1Table5.Length - 1
                            P2Table5 = Table5Temp(lastRowFound_1).Split(" ")
                            Table5(lastRowFound_1, 0) = P2Table5(P1Table5.Length - 1)
                            Table5(lastRowFound_1, 1) = P2Table5(P1Table5.Length - 1)
                        Next
                    Else
                        For arrCount_4 = 0 To P1Table5.Length - 2
                            If Val(P1Table5(arrCount_4)) <= psi And Val(P1Table5(arrCount_4 + 1)) > psi Then
                                For lastRowFound_1 = 0 To Table5Temp.Count - 1
                                    lSearchRowAT5 = arrCount_4
                                    P2Table5 = Table5Temp(lastRowFound_1).Split(" ")
                                    Table5(lastRowFound_1, 0) = P2Table5(arrCount_4)
                                    Table5(lastRowFound_1, 1) = P2Table5(arrCount_4 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If
                    ReDim Table5Haux1Temp(0)
                    ReDim Table5Haux1Temp(Table5Temp.Count - 1)
                    For lastRowFound_1 = 0 To Table5Temp.Count - 1
                        P2Table5 = Table5Temp(lastRowFound_1).Split(" ")
                        Table5Haux1Temp(lastRowFound_1) = P2Table5(0)
                    Next
                    '----check K=1, if K=1 get haux1 from the last table----
                    If psi = 1 Then
                        For lastRowFound_1 = 0 To Table5Temp.Length - 2
                            ' Ascending key test, as with Table1.
                            If Val(Table5Haux1Temp(lastRowFound_1)) <= haux And Val(Table5Haux1Temp(lastRowFound_1 + 1)) > haux Then

                                haux1_10 = Val(Table5(lastRowFound_1, 0))
                                haux2_10 = Val(Table5(lastRowFound_1 + 1, 0))
                                haux1 = Val(Table5Haux1Temp(lastRowFound_1))
                                haux2 = Val(Table5Haux1Temp(lastRowFound_1 + 1))
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        For lastRowFound_1 = 0 To Table5Temp.Length - 2
                            If Val(Table5Haux1Temp(lastRowFound_1)) <= haux And Val(Table5Haux1Temp(lastRowFound_1 + 1)) > haux Then

                                haux1_10 = Val(Table5(lastRowFound_1, 0))
                                haux2_10 = Val(Table5(lastRowFound_1, 1))
                                haux3 = Val(Table5(lastRowFound_1 + 1, 0))
                                haux4 = Val(Table5(lastRowFound_1 + 1, 1))

                                ' The psi abscissae come from the Table5 header at lSearchRowAT5
                                ' and the next column.
                                C11_10 = Val(P1Table5(lSearchRowAT5))
                                C12_10 = Val(P1Table5(lSearchRowAT5 + 1))

                                haux1 = Val(Table5Haux1Temp(lastRowFound_1))
                                haux2 = Val(Table5Haux1Temp(lastRowFound_1 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If
                    '------------------------------------------------------------------------------

                    If psi = -1 Then
                        ' Table7 repeats the Table5 steps for C2, using its own column index
                        ' lSearchRowAT7.
                        For lastRowFound_2 = 0 To Table7Temp.Count - 1
                            lSearchRowAT7 = 1
                            P2Table7 = Table7Temp(lastRowFound_2).Split(" ")
                            Table7(lastRowFound_2, 0) = P2Table7(1)
                            Table7(lastRowFound_2, 1) = P2Table7(1)
                        Next
                    ElseIf psi = 1 Then
                        For lastRowFound_2 = 0 To Table7Temp.Count - 1
                            lSearchRowAT7 = P1Table7.Length - 1
                            P2Table7 = Table7Temp(lastRowFound_2).Split(" ")
                            Table7(lastRowFound_2, 0) = P2Table7(P1Table7.Length - 1)
                            Table7(lastRowFound_2, 1) = P2Table7(P1Table7.Length - 1)
                        Next
                    Else
                        For arrCount_5 = 0 To P1Table7.Length - 2
                            If Val(P1Table7(arrCount_5)) <= psi And Val(P1Table7(arrCount_5 + 1)) > psi Then
                                For lastRowFound_2 = 0 To Table7Temp.Count - 1
                                    lSearchRowAT7 = arrCount_5
                                    P2Table7 = Table7Temp(lastRowFound_2).Split(" ")
                                    Table7(lastRowFound_2, 0) = P2Table7(arrCount_5)
                                    Table7(lastRowFound_2, 1) = P2Table7(arrCount_5 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If

                    ReDim Table7Haux1Temp(0)
                    ReDim Table7Haux1Temp(Table7Temp.Count - 1)

                    For lastRowFound_2 = 0 To Table7Temp.Count - 1
                        P2Table7 = Table7Temp(lastRowFound_2).Split(" ")
                        Table7Haux1Temp(lastRowFound_2) = P2Table7(0)
                    Next

                    '----check K=1, if K=1 get haux1 from the last table----
                    If psi = 1 Then
                        For lastRowFound_2 = 0 To Table7Temp.Length - 2
                            If Val(Table7Haux1Temp(lastRowFound_2)) <= haux And Val(Table7Haux1Temp(lastRowFound_2 + 1)) > haux Then
                                haux1_10 = Val(Table7(lastRowFound_2, 0))
                                haux2_10 = Val(Table7(lastRowFound_2 + 1, 0))
                                haux1 = Val(Table7Haux1Temp(lastRowFound_2))
                                haux2 = Val(Table7Haux1Temp(lastRowFound_2 + 1))
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        For lastRowFound_2 = 0 To Table7Temp.Length - 2
                            If Val(Table7Haux1Temp(lastRowFound_2)) <= haux And Val(Table7Haux1Temp(lastRowFound_2 + 1)) > haux Then
                                haux1_10 = Val(Table7(lastRowFound_2, 0))
                                haux2_10 = Val(Table7(lastRowFound_2, 1))
                                haux3 = Val(Table7(lastRowFound_2 + 1, 0))
                                haux4 = Val(Table7(lastRowFound_2 + 1, 1))

                                C11_10 = Val(P1Table7(lSearchRowAT7))
                                C12_10 = Val(P1Table7(lSearchRowAT7 + 1))

                                haux1 = Val(Table7Haux1Temp(lastRowFound_2))
                                haux2 = Val(Table7Haux1Temp(lastRowFound_2 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If
                    C3 = 0
                Else
                    '--------------------Table6 & Table8-----------------
                    'this is when haux is -ve, C1 is lookup in table6, C2 is looked up in table8, 'C3=0--------
                    Table6Text = m_Database & "\Table6.txt"
                    Table8Text = m_Database & "\Table8.txt"
                    ' As on the Table2/Table4 side, these files must list haux keys in descending
                    ' order. lastRowFound1 and lastRowFound2 are reused here as column indices.
                    Table6HauxTemp = System.IO.File.ReadAllText(Table6Text)
                    Table8HauxTemp = System.IO.File.ReadAllText(Table8Text)
                    Table6Temp = Table6HauxTemp.Split(vbNewLine)
                    Table8Temp = Table8HauxTemp.Split(vbNewLine)
                    ReDim P2Table6(0)
                    ReDim P2Table8(0)
                    Dim Table6(Table6Temp.Count, 1) As String
                    Dim Table8(Table8Temp.Count, 1) As String

                    '-------looking for the 1st parent index for psi-------
                    arrCount_8 = 0 'array count
                    ReDim P1Table6(0)
                    P1Table6 = Table6Temp(0).Split(" ")
                    ReDim P1Table8(0)
                    P1Table8 = Table8Temp(0).Split(" ")

                    lastRowFound1 = 0
                    lastRowFound2 = 0
                    If psi = -1 Then
                        For lSearchRowAT1 = 0 To Table6Temp.Count - 1
                            lastRowFound1 = 1
                            P2Table6 = Table6Temp(lSearchRowAT1).Split(" ")
                            Table6(lSearchRowAT1, 0) = P2Table6(1)
                            Table6(lSearchRowAT1, 1) = P2Table6(1)
                        Next
                    ElseIf psi = 1 Then
                        For lSearchRowAT1 = 0 To Table6Temp.Count - 1
                            lastRowFound1 = P1Table6.Length - 1
                            P2Table6 = Table6Temp(lSearchRowAT1).Split(" ")
                            Table6(lSearchRowAT1, 0) = P2Table6(P1Table6.Length - 1)
                            Table6(lSearchRowAT1, 1) = P2Table6(P1Table6.Length - 1)
                        Next
                    Else
                        For lSearchRowAT1 = 0 To P1Table6.Length - 2
                            If Val(P1Table6(lSearchRowAT1)) <= psi And Val(P1Table6(lSearchRowAT1 + 1)) > psi Then
                                For lSearchRowAT3 = 0 To Table6Temp.Count - 1
                                    lastRowFound1 = lSearchRowAT1
                                    P2Table6 = Table6Temp(lSearchRowAT3).Split(" ")
                                    Table6(lSearchRowAT3, 0) = P2Table6(lSearchRowAT1)
                                    Table6(lSearchRowAT3, 1) = P2Table6(lSearchRowAT1 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If
                    ReDim Table6Haux1Temp(0)
                    ReDim Table6Haux1Temp(Table6Temp.Count - 1)
                    For lSearchRowAT1 = 0 To Table6Temp.Count - 1
                        P2Table6 = Table6Temp(lSearchRowAT1).Split(" ")
                        Table6Haux1Temp(lSearchRowAT1) = P2Table6(0)
                    Next
                    '----check K=1, if K=1 get haux1 from the last table----


                    If psi = 1 Then
                        For lSearchRowAT1 = 0 To Table6Temp.Length - 2
                            ' Descending key test, the same as for Table2: key(i) ≥ haux >
                            ' key(i+1).
                            If Val(Table6Haux1Temp(lSearchRowAT1)) >= haux And Val(Table6Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table6(lSearchRowAT1, 0))
                                haux2_10 = Val(Table6(lSearchRowAT1 + 1, 0))
                                haux1 = Val(Table6Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table6Haux1Temp(lSearchRowAT1 + 1))
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        For lSearchRowAT1 = 0 To Table6Temp.Length - 2
                            If Val(Table6Haux1Temp(lSearchRowAT1)) >= haux And Val(Table6Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table6(lSearchRowAT1, 0))
                                haux2_10 = Val(Table6(lSearchRowAT1, 1))
                                haux3 = Val(Table6(lSearchRowAT1 + 1, 0))
                                haux4 = Val(Table6(lSearchRowAT1 + 1, 1))

                                C11_10 = Val(P1Table6(lastRowFound1))
                                C12_10 = Val(P1Table6(lastRowFound1 + 1))

                                haux1 = Val(Table6Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table6Haux1Temp(lSearchRowAT1 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C1 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If

                    ' Table8 gives C2 through the same steps; its column index goes into
                    ' lastRowFound2 so that Table6's index in lastRowFound1 is left intact.
                    If psi = -1 Then
                        For lSearchRowAT1 = 0 To Table8Temp.Count - 1
                            lastRowFound2 = 1
                            P2Table8 = Table8Temp(lSearchRowAT1).Split(" ")
                            Table8(lSearchRowAT1, 0) = P2Table8(1)
                            Table8(lSearchRowAT1, 1) = P2Table8(1)
                        Next
                    ElseIf psi = 1 Then
                        For lSearchRowAT1 = 0 To Table8Temp.Count - 1
                            lastRowFound2 = P1Table8.Length - 1
                            P2Table8 = Table8Temp(lSearchRowAT1).Split(" ")
                            Table8(lSearchRowAT1, 0) = P2Table8(P1Table8.Length - 1)
                            Table8(lSearchRowAT1, 1) = P2Table8(P1Table8.Length - 1)
                        Next
                    Else
                        For lSearchRowAT1 = 0 To P1Table8.Length - 2
                            If Val(P1Table8(lSearchRowAT1)) <= psi And Val(P1Table8(lSearchRowAT1 + 1)) > psi Then
                                For lSearchRowAT3 = 0 To Table8Temp.Count - 1
                                    lastRowFound2 = lSearchRowAT1
                                    P2Table8 = Table8Temp(lSearchRowAT3).Split(" ")
                                    Table8(lSearchRowAT3, 0) = P2Table8(lSearchRowAT1)
                                    Table8(lSearchRowAT3, 1) = P2Table8(lSearchRowAT1 + 1)
                                Next
                                Exit For
                            End If
                        Next
                    End If

                    ReDim Table8Haux1Temp(0)
                    ReDim Table8Haux1Temp(Table8Temp.Count - 1)
                    For lSearchRowAT1 = 0 To Table8Temp.Count - 1
                        P2Table8 = Table8Temp(lSearchRowAT1).Split(" ")
                        Table8Haux1Temp(lSearchRowAT1) = P2Table8(0)
                    Next

                    '----check K=1, if K=1 get haux1 from the last table----
                    If psi = 1 Then
                        For lSearchRowAT1 = 0 To Table8Temp.Length - 2
                            If Val(Table8Haux1Temp(lSearchRowAT1)) >= haux And Val(Table8Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table8(lSearchRowAT1, 0))
                                haux2_10 = Val(Table8(lSearchRowAT1 + 1, 0))
                                haux1 = Val(Table8Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table8Haux1Temp(lSearchRowAT1 + 1))
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    Else
                        For lSearchRowAT1 = 0 To Table8Temp.Length - 2
                            If Val(Table8Haux1Temp(lSearchRowAT1)) >= haux And Val(Table8Haux1Temp(lSearchRowAT1 + 1)) < haux Then
                                haux1_10 = Val(Table8(lSearchRowAT1, 0))
                                haux2_10 = Val(Table8(lSearchRowAT1, 1))
                                haux3 = Val(Table8(lSearchRowAT1 + 1, 0))
                                haux4 = Val(Table8(lSearchRowAT1 + 1, 1))

                                C11_10 = Val(P1Table8(lastRowFound2))
                                C12_10 = Val(P1Table8(lastRowFound2 + 1))

                                haux1 = Val(Table8Haux1Temp(lSearchRowAT1))
                                haux2 = Val(Table8Haux1Temp(lSearchRowAT1 + 1))
                                haux1_10 = interpol(C11_10, psi, C12_10, haux1_10, haux2_10)
                                haux2_10 = interpol(C11_10, psi, C12_10, haux3, haux4)
                                C2 = interpol(haux1, haux, haux2, haux1_10, haux2_10)
                                Exit For
                            End If
                        Next
                    End If
                    C3 = 0
                End If
            ' Two-point-load pins use kz-only interpolation, like the other pin-ended cases.
            Case Is = BendingMomentDiagramEnum.PinEndsAndTwoPointLoad
                C1 = interpol(1, kz, 0.5, 1.04, 0.95)
                C2 = interpol(1, kz, 0.5, 0.42, 0.31)
                C3 = interpol(1, kz, 0.5, 0.562, 0.539)
        End Select
    End Sub
    ''' <summary>
    ''' Calculates the design bending moment
    ''' </summary>
    ''' <param name="L">length</param>
    ''' <param name="BendingMomentDiagram">Bending Moment enumeration</param>
    Public Function Moment_fi_Ed(ByVal L As Double, ByRef psi As Double, ByVal BendingMomentDiagram As BendingMomentDiagramEnum, ByVal load As Double, ByVal moment As Double, Optional ByRef same As Boolean = True) As Double
        ' Puts the governing design moment in MfiEd and a span moment in momLT_MQ, then returns
        ' MfiEd. EndMomentLoad has no branch, so for that diagram the function returns whatever
        ' MfiEd already held and leaves momLT_MQ unchanged.
        Moment_fi_Ed = 0
        Dim moment_head, moment_x, load_x, Lx, moment_fi As Double
        If BendingMomentDiagram = BendingMomentDiagramEnum.PinEndsAndUniformLoad Then
            ' Simply supported uniform load, qL²/8: q = 10, L = 6 gives 45. Both outputs get the
            ' unrounded value here, whereas the end-moment branches pass MfiEd through FormatarNum
            ' with 0.
            MfiEd = (load * (L ^ 2)) / 8
            momLT_MQ = (load * (L ^ 2)) / 8
        ElseIf BendingMomentDiagram = BendingMomentDiagramEnum.PinEndsAndOnePointLoad Or BendingMomentDiagram = BendingMomentDiagramEnum.PinEndsAndTwoPointLoad Then
            ' PinEndsAndTwoPointLoad shares the central point-load formula PL/4; P = 20, L = 6
            ' gives 30.
            MfiEd = (load * L) / 4
            momLT_MQ = (load * L) / 4
        ElseIf BendingMomentDiagram = BendingMomentDiagramEnum.EndMomentsAndUniformLoad Then
            ' moment_head is the end moment at the start of the span, with its sign flipped when
            ' same is False; moment_x, psi times it, is the far-end moment.
            moment_head = moment
            If Not same Then
                moment_head = -moment_head
            End If
            moment_x = moment_head * psi
            ' load_x is the shear at the start of the span under q and the two end moments, and Lx
            ' = load_x/q is where that shear reaches zero, the position of the extreme span
            ' moment. A zero load makes Lx infinite or NaN; either way moment_fi becomes 0 and
            ' MfiEd falls back to the end moments.
            load_x = (((moment_x - moment_head) / L) + (load * L / 2))
            Lx = load_x / load
            If Lx >= 0 And Lx <= L Then
                ' Moment at zero shear: moment_head + load_x²/(2q). Example: moment 45, psi 1,
                ' same True, q 10, L 6 gives load_x = 30, Lx = 3 and moment_fi = 45 + 900/20 = 90.
                moment_fi = moment_head + (load_x ^ 2) / (2 * load)
            Else
                moment_fi = 0
            End If

            ' When the zero-shear point lies outside the span, only |moment_head| is used. Inside
            ' the span, the largest magnitude of the span moment and both end moments is taken, so
            ' the example above gives 90 before FormatarNum.
            If Lx < 0 Or Lx > L Then
                MfiEd = FormatarNum(Math.Abs(moment_head), 0)
            Else
                MfiEd = FormatarNum(Math.Max(Math.Max(Math.Abs(moment_fi), Math.Abs(moment_head)), Math.Abs(moment_x)), 0)
            End If

            ' momLT_MQ receives the signed span moment, which is 0 when the zero-shear point falls
            ' outside the span.
            momLT_MQ = moment_fi

        ElseIf BendingMomentDiagram = BendingMomentDiagramEnum.EndMomentsAndPointLoad Then
            moment_head = moment
            If Not same Then
                moment_head = -moment_head
            End If
            moment_x = moment_head * psi
            ' Moment under a central point load: moment_head plus the start shear ((moment_x −
            ' moment_head)/L + P/2) times L/2. Example: moment 30, psi 0, same True, P 20, L 6
            ' gives a shear of 5, moment_fi = 30 + 15 = 45, and MfiEd is the largest of 45, 30 and
            ' 0.
            moment_fi = moment_head + ((moment_x - moment_head) / L + load / 2) * (L / 2)
            MfiEd = FormatarNum(Math.Max(Math.Max(Math.Abs(moment_fi), Math.Abs(moment_head)), Math.Abs(moment_x)), 0)
            momLT_MQ = moment_fi
        End If
        ' MfiEd is not a local of this method, so the returned value also stays available after
        ' the call.
        Moment_fi_Ed = MfiEd
    End Function

End Class
