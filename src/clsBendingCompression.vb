''' <summary>
''' Checks a steel member under axial compression plus bending in fire. It can either search for the
''' critical temperature (CriticalTemperature) or compute the utilisation at a given temperature
''' (ReductionFactor). Both entry points first derive equivalent moment factors from BetaM and
''' BetaMlt_new and peak design moments from MfiEd and MfiEd_LT. They then pick the class 1/2 or
''' class 3/4 routine from the section class of the bent axes. Those routines share state through
''' members such as chi, ky, kzz, isClass4, tNM and u0, which each call overwrites. Room-temperature
''' resistance overruns raise error 1017 in CheckFailure, and interactions already above kfy(20) at
''' 20 degrees raise error 1016.
''' </summary>
Public Class clsBendingCompression
    Inherits clsGeneric

    ''' <summary>
    ''' Chooses which flexural buckling reduction the axial term uses: chi_y for MajorAxis, chi_z
    ''' for MinorAxis, and the smaller of the two for MajorAndMinorAxis. The class 3 routines also
    ''' read it to decide whether the section is class 4.
    ''' </summary>
    Enum AxisEnum
        MajorAxis
        MinorAxis
        MajorAndMinorAxis
    End Enum

    ''' <summary>
    ''' Shape of the bending diagram for one axis. BetaM maps NoMoments to 0 and EndMoments to 1.8 -
    ''' 0.7*psi. The two lateral-load-only shapes map to the constants 1.4 (point load) and 1.3
    ''' (uniform load). The combined shapes interpolate between the end-moment value and those
    ''' constants. Any value past the point-load combination falls into the uniform-load branches,
    ''' which are written as Case Else.
    ''' </summary>
    Enum BendingDiagramsEnum
        NoMoments
        EndMoments
        MomentsDueToInPlaneLateralLoads_PointLoad
        MomentsDueToInPlaneLateralLoads_UniformLoad
        MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad
        MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad
    End Enum

    ''' <summary>
    ''' Translator for user messages; T.T substitutes its extra arguments into the %0 placeholder of
    ''' the template string.
    ''' </summary>
    Dim T As New clsTranslation
    Sub New(ByVal TheProfile As clsSection)

        'Get handles
        Profile = TheProfile

        ' The section calculation runs first because every later step reads section properties
        ' such as A, Iny, Wply and the class functions from Profile.
        Profile.Calculate()

        ' A kfy_calc of zero selects interpolation for turning a utilisation into a critical
        ' temperature; any other value selects the closed expression.
        If kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.Expression
        End If

    End Sub


    'COMPUTE THE CRITICAL TEMPERATURE
    Public Function CriticalTemperature(ByVal Axis As AxisEnum, ByVal Ned As Double, ByVal Ly As Double, ByVal Lz As Double, ByVal lfiy As Double, ByVal lfiz As Double, ByVal BendingDiagrams_y As BendingDiagramsEnum, ByVal M1y As Double, ByVal M2y As Double, ByVal load_y As Double, ByVal BendingDiagrams_z As BendingDiagramsEnum, ByVal M1z As Double, ByVal M2z As Double, ByVal load_z As Double, ByVal LTB As Boolean, ByVal Mcr As Double, ByVal BendingDiagrams_LT As BendingDiagramsEnum, ByVal load_LT As Double, ByVal psi_LT As Double, ByVal M1_LT As Double, ByVal same_LT As Boolean) As DevolverResultadosTC

        CriticalTemperature.tc = 0

        ' Only the betaM field of the returned structure is kept; MQ, Mmax and deltaM are
        ' intermediate values. Each axis uses its own length and diagram.
        betaM_y = BetaM(Ly, BendingDiagrams_y, M1y, M2y, load_y).betaM
        betaM_z = BetaM(Lz, BendingDiagrams_z, M1z, M2z, load_z).betaM
        ' The lateral-torsional factor is computed only when LTB is requested. The y-axis factor
        ' is passed in so that a NoMoments LT diagram falls back to it.
        If LTB Then betaM_lt = BetaMlt_new(Ly, Lz, BendingDiagrams_LT, M1y, M2y, load_LT, psi_LT, M1_LT, same_LT, betaM_y)

        Dim Medy As Double, Medz As Double, Medlt As Double
        ' Medy and Medz are peak moment magnitudes, so they are never negative, and the later
        ' comparisons against resistances need no Math.Abs.
        Medy = MfiEd(Ly, BendingDiagrams_y, M1y, M2y, load_y)
        Medz = MfiEd(Lz, BendingDiagrams_z, M1z, M2z, load_z)
        ' Ly is passed as the member length and Lz as the lateral-torsional segment length; when
        ' the two are equal, MfiEd_LT simply returns Medy.
        Medlt = MfiEd_LT(Ly, Lz, BendingDiagrams_LT, M1y, M2y, load_LT, psi_LT, M1_LT, same_LT, Medy)

        Dim lbyfiy As Double, lbzfiz As Double
        ' Buckling lengths are the member lengths scaled by the given factors, e.g. Ly = 4000 with
        ' lfiy = 0.7 gives 2800. The class routines square these in the Euler loads, so a zero
        ' length makes the Double critical load infinite and the slenderness 0.
        lbyfiy = Ly * lfiy
        lbzfiz = Lz * lfiz

        ' The flags mark which axes carry bending. y NoMoments with z EndMoments gives only
        ' momdef_z True. Moments on both axes give both True. y with moments and z NoMoments gives
        ' only momdef_y True.
        If BendingDiagrams_y = BendingDiagramsEnum.NoMoments Then
            momdef_y = False
            momdef_z = Not (BendingDiagrams_z = BendingDiagramsEnum.NoMoments)
        Else
            momdef_y = True
            If BendingDiagrams_z = BendingDiagramsEnum.NoMoments Then
                momdef_z = False
            Else
                momdef_y = True
                momdef_z = True
            End If
        End If

        ' The section counts as class 4 only if an axis that carries bending is class 4 under Ned.
        ' When neither axis carries bending, all three terms are False, so isClass4 is False and
        ' the class 1/2 routine is chosen whatever the axial class.
        If (momdef_y And Not momdef_z And Profile.classeNMy(Ned) = 4) Or (Not momdef_y And momdef_z And Profile.classeNMz(Ned) = 4) Or (momdef_y And momdef_z And (Profile.classeNMy(Ned) = 4 Or Profile.classeNMz(Ned) = 4)) Then
            isClass4 = True
            ' The class 4 properties are requested before the class 3 routine runs, since that
            ' routine reads Wy, Wz and Wyorig from the profile.
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' Class 3 or 4 on a bent axis sends the check to the elastic-modulus routine using Wy and
        ' Wz; otherwise the plastic moduli Wply and Wplz are used.
        If (momdef_y And Not momdef_z And Profile.classeNMy(Ned) >= 3) Or (Not momdef_y And momdef_z And Profile.classeNMz(Ned) >= 3) Or (momdef_y And momdef_z And (Profile.classeNMy(Ned) >= 3 Or Profile.classeNMz(Ned) >= 3)) Then

            ' lbyfiy and lbzfiz are passed into the parameters named lfiy and lfiz, so inside the
            ' class routines those names hold buckling lengths, not factors.
            CriticalTemperature = NMclasse3(Axis, Ned, Medy, Medz, lbyfiy, lbzfiz, betaM_y, betaM_z, LTB, Mcr, betaM_lt, Medlt)

        Else

            CriticalTemperature = NMclasse12(Axis, Ned, Medy, Medz, lbyfiy, lbzfiz, betaM_y, betaM_z, LTB, Mcr, betaM_lt, Medlt)

        End If

        Return CriticalTemperature

    End Function

    'COMPUTE THE REDUCTION FACTOR FOR A GIVEN TEMPERATURE
    Public Function ReductionFactor(ByVal Axis As AxisEnum, ByVal Ned As Double, ByVal Ly As Double, ByVal Lz As Double, ByVal lfiy As Double, ByVal lfiz As Double, ByVal BendingDiagrams_y As BendingDiagramsEnum, ByVal M1y As Double, ByVal M2y As Double, ByVal load_y As Double, ByVal BendingDiagrams_z As BendingDiagramsEnum, ByVal M1z As Double, ByVal M2z As Double, ByVal load_z As Double, ByVal temperature As Double, ByVal LTB As Boolean, ByVal Mcr As Double, ByVal BendingDiagrams_LT As BendingDiagramsEnum, ByVal load_LT As Double, ByVal psi_LT As Double, ByVal M1_LT As Double, ByVal same_LT As Boolean) As DevolverResultados

        ' The preparation below mirrors CriticalTemperature step for step. Only the final call
        ' differs: it passes the fixed temperature to a single-point check instead of a
        ' temperature search.
        ReductionFactor.u0 = 0
        ReductionFactor.message = ""

        betaM_y = BetaM(Ly, BendingDiagrams_y, M1y, M2y, load_y).betaM
        betaM_z = BetaM(Lz, BendingDiagrams_z, M1z, M2z, load_z).betaM
        If LTB Then betaM_lt = BetaMlt_new(Ly, Lz, BendingDiagrams_LT, M1y, M2y, load_LT, psi_LT, M1_LT, same_LT, betaM_y)

        Dim Medy As Double, Medz As Double, Medlt As Double
        Medy = MfiEd(Ly, BendingDiagrams_y, M1y, M2y, load_y)
        Medz = MfiEd(Lz, BendingDiagrams_z, M1z, M2z, load_z)
        Medlt = MfiEd_LT(Ly, Lz, BendingDiagrams_LT, M1y, M2y, load_LT, psi_LT, M1_LT, same_LT, Medy)

        Dim lbyfiy As Double, lbzfiz As Double
        lbyfiy = Ly * lfiy
        lbzfiz = Lz * lfiz

        If BendingDiagrams_y = BendingDiagramsEnum.NoMoments Then
            momdef_y = False
            momdef_z = Not (BendingDiagrams_z = BendingDiagramsEnum.NoMoments)
        Else
            momdef_y = True
            If BendingDiagrams_z = BendingDiagramsEnum.NoMoments Then
                momdef_z = False
            Else
                momdef_y = True
                momdef_z = True
            End If
        End If

        If (momdef_y And Not momdef_z And Profile.classeNMy(Ned) = 4) Or (Not momdef_y And momdef_z And Profile.classeNMz(Ned) = 4) Or (momdef_y And momdef_z And (Profile.classeNMy(Ned) = 4 Or Profile.classeNMz(Ned) = 4)) Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        If (momdef_y And Not momdef_z And Profile.classeNMy(Ned) >= 3) Or (Not momdef_y And momdef_z And Profile.classeNMz(Ned) >= 3) Or (momdef_y And momdef_z And (Profile.classeNMy(Ned) >= 3 Or Profile.classeNMz(Ned) >= 3)) Then

            ' The class routines fill u0 together with valid, message and message2. valid is True
            ' when the governing utilisation is at most 1.
            ReductionFactor = ReductionFactorNMclasse3(Axis, Ned, Medy, Medz, lbyfiy, lbzfiz, betaM_y, betaM_z, temperature, LTB, Mcr, betaM_lt, Medlt)

        Else

            ReductionFactor = ReductionFactorNMclasse12(Axis, Ned, Medy, Medz, lbyfiy, lbzfiz, betaM_y, betaM_z, temperature, LTB, Mcr, betaM_lt, Medlt)

        End If

        Return ReductionFactor

    End Function

    'COMPUTE BETAM
    Public Function BetaM(ByVal L As Double, ByVal BendingDiagrams As BendingDiagramsEnum, ByVal M1 As Double, ByVal M2 As Double, ByVal load As Double) As DevolverResultadosBetaM

        ' Returns the equivalent uniform moment factor for one axis together with MQ (moment from
        ' the lateral load alone), Mmax (largest moment magnitude) and deltaM (moment range used
        ' in the interpolation). Fields a branch does not set keep their defaults; the first four
        ' diagrams set only betaM.
        BetaM.betaM = 0

        Dim Mmax As Double, psi As Double
        Dim deltaM1 As Double, deltaM2 As Double
        Dim beta_L0 As Double, beta_Lc As Double, zdeltaM As Double, xo As Double

        Select Case BendingDiagrams

            Case BendingDiagramsEnum.NoMoments
                BetaM.betaM = 0

            ' psi is the end moment ratio, smaller over larger by magnitude, keeping its sign, and
            ' a zero end gives psi = 0. M1 = 100, M2 = -50 gives psi = -0.5 and betaM = 1.8 + 0.35
            ' = 2.15. Equal end moments of 100 give psi = 1 and betaM = 1.1.
            Case BendingDiagramsEnum.EndMoments
                If M1 = 0 Or M2 = 0 Then
                    psi = 0
                Else
                    If Math.Abs(M1) > Math.Abs(M2) Then
                        psi = M2 / M1
                    Else
                        psi = M1 / M2
                    End If
                End If
                BetaM.betaM = 1.8 - 0.7 * psi

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
                BetaM.betaM = 1.4

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
                BetaM.betaM = 1.3

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad

                ' MQ is the midspan moment of a central point load on a simply supported span.
                ' Mmax works out to the mean end moment plus MQ: M1 = 10, M2 = 30, load = 8, L = 4
                ' give MQ = 8 and Mmax = 10 + (5 + 4) * 2 = 28.
                BetaM.MQ = load * L / 4
                Mmax = M1 + ((M2 - M1) / L + load / 2) * (L / 2)

                BetaM.Mmax = Math.Max(Math.Max(Math.Abs(Mmax), Math.Abs(M1)), Math.Abs(M2))

                ' Math.Sign returns 0 for a zero moment, so the explicit non-zero tests keep
                ' diagrams with a zero end in the same-sign branch.
                If Math.Sign(M1) <> Math.Sign(M2) And M1 <> 0 And M2 <> 0 Then

                    ' deltaM1 is the end moment with the larger magnitude and deltaM2 the other
                    ' one. On equal magnitudes M1 is taken as the larger.
                    If Math.Max(Math.Abs(M1), Math.Abs(M2)) = Math.Abs(M1) Then
                        deltaM1 = M1
                        deltaM2 = M2
                    Else
                        deltaM1 = M2
                        deltaM2 = M1
                    End If

                    ' With end moments of opposite sign, the range spans from the dominant end to
                    ' whichever of midspan or the other end lies further on the opposite side. If
                    ' midspan has the dominant end's sign, the range is just the sum of both end
                    ' magnitudes.
                    If Math.Sign(Mmax) <> Math.Sign(deltaM1) Then
                        BetaM.deltaM = Math.Abs(deltaM1) + Math.Max(Math.Abs(Mmax), Math.Abs(deltaM2))
                    Else
                        BetaM.deltaM = Math.Abs(deltaM1) + Math.Abs(deltaM2)
                    End If

                Else

                    ' With same-sign ends, a midspan moment of the opposite sign widens the range
                    ' to |dominant end| + |midspan|; otherwise the range is the largest magnitude
                    ' of the three.
                    If Math.Max(Math.Abs(M1), Math.Abs(M2)) = Math.Abs(M1) Then
                        deltaM1 = M1
                        deltaM2 = M2
                    Else
                        deltaM1 = M2
                        deltaM2 = M1
                    End If

                    If Math.Sign(Mmax) <> Math.Sign(deltaM1) Then
                        BetaM.deltaM = Math.Abs(deltaM1) + Math.Abs(Mmax)
                    Else
                        BetaM.deltaM = Math.Max(Math.Max(Math.Abs(M1), Math.Abs(M2)), Math.Abs(Mmax))
                    End If

                End If

                If M1 = 0 Or M2 = 0 Then
                    psi = 0
                Else
                    If Math.Abs(M1) > Math.Abs(M2) Then
                        psi = M2 / M1
                    Else
                        psi = M1 / M2
                    End If
                End If

                ' Linear interpolation between the end-moment factor and the point-load factor
                ' 1.4, weighted by MQ / deltaM. In the example above, midspan 28 has the sign of
                ' 30, so deltaM = 30. Then psi = 10 / 30, beta_L0 = 1.5667 and betaM = 1.5667 + 8
                ' / 30 * (1.4 - 1.5667) = 1.522.
                beta_L0 = 1.8 - 0.7 * psi
                beta_Lc = 1.4
                BetaM.betaM = beta_L0 + BetaM.MQ / BetaM.deltaM * (beta_Lc - beta_L0)


            Case Else

                ' In the uniform-load branch, MQ is the simply supported midspan moment load * L^2
                ' / 8.
                BetaM.MQ = load * L ^ 2 / 8

                ' With no load the diagram is linear, so there is no interior extreme. xo is not
                ' computed and stays 0, which is why the later xo tests are guarded by a non-zero
                ' load.
                If load = 0 Then
                    BetaM.Mmax = 0
                Else
                    ' zdeltaM is the shear at the left end, i.e. the slope of the moment diagram
                    ' there, and xo is where the shear vanishes. M1 = M2 = 0, load = 10, L = 4
                    ' give zdeltaM = 20, xo = 2 and Mmax = 400 / 20 = 20, equal to MQ.
                    zdeltaM = (M2 - M1) / L + load * L / 2
                    xo = zdeltaM / load
                    ' Only a zero-shear point inside the span yields an interior extreme. Outside
                    ' it the extremes sit at the ends, and Mmax is set to 0 so the end moments
                    ' govern.
                    If xo >= 0 And xo <= L Then
                        Mmax = M1 + (zdeltaM) ^ 2 / (2 * load)
                    Else
                        Mmax = 0
                    End If
                    BetaM.Mmax = Math.Max(Math.Max(Math.Abs(Mmax), Math.Abs(M1)), Math.Abs(M2))
                End If

                If Math.Sign(M1) <> Math.Sign(M2) And M1 <> 0 And M2 <> 0 Then

                    If Math.Max(Math.Abs(M1), Math.Abs(M2)) = Math.Abs(M1) Then
                        deltaM1 = M1
                        deltaM2 = M2
                    Else
                        deltaM1 = M2
                        deltaM2 = M1
                    End If

                    If Math.Sign(Mmax) <> Math.Sign(deltaM1) Then
                        BetaM.deltaM = Math.Abs(deltaM1) + Math.Max(Math.Abs(Mmax), Math.Abs(deltaM2))
                    Else
                        BetaM.deltaM = Math.Abs(deltaM1) + Math.Abs(deltaM2)
                    End If

                    ' When the zero-shear point lies at or beyond an end, the range reverts to the
                    ' end moments alone. It is their sum for opposite signs here, and the larger
                    ' magnitude in the same-sign branch below.
                    If Not load = 0 And (xo <= 0 Or xo >= L) Then
                        BetaM.deltaM = Math.Abs(M1) + Math.Abs(M2)
                    End If
                Else

                    If Math.Max(Math.Abs(M1), Math.Abs(M2)) = Math.Abs(M1) Then
                        deltaM1 = M1
                        deltaM2 = M2
                    Else
                        deltaM1 = M2
                        deltaM2 = M1
                    End If

                    If Math.Sign(Mmax) <> Math.Sign(deltaM1) Then
                        BetaM.deltaM = Math.Abs(deltaM1) + Math.Abs(Mmax)
                    Else
                        BetaM.deltaM = Math.Max(Math.Max(Math.Abs(M1), Math.Abs(M2)), Math.Abs(Mmax))
                    End If

                    If Not load = 0 And (xo <= 0 Or xo >= L) Then
                        BetaM.deltaM = Math.Max(Math.Abs(M1), Math.Abs(M2))
                    End If

                End If

                If M1 = 0 Or M2 = 0 Then
                    psi = 0
                Else
                    If Math.Abs(M1) > Math.Abs(M2) Then
                        psi = M2 / M1
                    Else
                        psi = M1 / M2
                    End If
                End If

                ' Worked case: M1 = 20, M2 = -10, load = 10, L = 4 give xo = 1.25 and Mmax =
                ' 27.81, which has the sign of the dominant end, so deltaM = 20 + 10 = 30. With MQ
                ' = 20 and psi = -0.5, beta_L0 = 2.15 and betaM = 2.15 + 20 / 30 * (1.3 - 2.15) =
                ' 1.583.
                beta_L0 = 1.8 - 0.7 * psi
                beta_Lc = 1.3
                BetaM.betaM = beta_L0 + BetaM.MQ / BetaM.deltaM * (beta_Lc - beta_L0)

        End Select

        Return BetaM

    End Function

    'COMPUTE BETAMLT
    Public Function BetaMlt(ByVal L As Double, ByVal L_lt As Double, ByVal BendingDiagrams As BendingDiagramsEnum, ByVal M1 As Double, ByVal M2 As Double, ByVal load As Double) As Double

        ' Equivalent moment factor for lateral-torsional buckling over a segment of length L_lt
        ' inside a member of length L. The constant cases match BetaM; the combined cases
        ' re-derive the moment diagram on the segment.
        BetaMlt = 0


        Dim MfiEd As Double
        Dim zdeltaM As Double, xo As Double, deltaMo As Double
        Dim deltaM1 As Double, deltaM As Double
        Dim MA As Double, MB As Double, QL_lt As Double
        Dim psi As Double, beta_L0 As Double, beta_Lc As Double
        Dim Mmax As Double

        Select Case BendingDiagrams

            Case BendingDiagramsEnum.NoMoments
                BetaMlt = 0

            Case BendingDiagramsEnum.EndMoments
                If M1 = 0 Or M2 = 0 Then
                    psi = 0
                Else
                    If Math.Abs(M1) > Math.Abs(M2) Then
                        psi = M2 / M1
                    Else
                        psi = M1 / M2
                    End If
                End If
                BetaMlt = 1.8 - 0.7 * psi

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
                BetaMlt = 1.4

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
                BetaMlt = 1.3

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad

                deltaM = 0
                MA = M1
                MB = M2

                ' MA and MB are the moments at the ends of a segment of length L_lt centred on
                ' midspan, where the point load sits. MB subtracts the load's effect over the half
                ' segment past the load. With L_lt = L they reduce to M1 and M2.
                MA = (load / 2 + (M2 - M1) / L) * (L - L_lt) / 2 + M1
                MB = (load / 2 + (M2 - M1) / L) * (L + L_lt) / 2 + M1 - load * L_lt / 2

                If MA = 0 Or MB = 0 Then
                    psi = 0
                Else
                    If Math.Abs(MA) > Math.Abs(MB) Then
                        psi = MB / MA
                    Else
                        psi = MA / MB
                    End If
                End If

                ' Mmax is the moment at the segment midpoint: the mean of MA and MB plus load *
                ' L_lt / 4, which is also QL_lt.
                Mmax = MA + ((MB - MA) / L_lt + load / 2) * L_lt / 2
                QL_lt = load * L_lt / 4
                deltaM = Mmax

                MfiEd = Math.Max(Math.Max(Math.Abs(Mmax), Math.Abs(MA)), Math.Abs(MB))

                ' Unlike BetaM, the range here is measured from MB rather than from the end with
                ' the larger magnitude.
                If Math.Sign(MA) <> Math.Sign(MB) And MA <> 0 And MB <> 0 Then

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Max(Math.Abs(deltaM), Math.Abs(MA))
                    Else
                        deltaM1 = Math.Abs(MA) + Math.Abs(MB)
                    End If

                Else

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Abs(deltaM)
                    Else
                        deltaM1 = Math.Max(Math.Max(Math.Abs(MA), Math.Abs(MB)), Math.Abs(deltaM))
                    End If

                End If

                ' psi for beta_L0 is taken again from the member end moments M1 and M2, replacing
                ' the segment ratio computed from MA and MB above.
                If M1 = 0 Or M2 = 0 Then
                    psi = 0
                Else
                    If Math.Abs(M1) > Math.Abs(M2) Then
                        psi = M2 / M1
                    Else
                        psi = M1 / M2
                    End If
                End If

                beta_L0 = 1.8 - 0.7 * psi
                beta_Lc = 1.4
                BetaMlt = beta_L0 + QL_lt / deltaM1 * (beta_Lc - beta_L0)


            Case Else

                ' In the uniform-load branch the segment ends take the member end moments M1 and
                ' M2 directly, and the diagram is evaluated over L_lt.
                deltaM = 0
                zdeltaM = 0
                deltaMo = 0
                MA = M1
                MB = M2

                If MA = 0 Or MB = 0 Then
                    psi = 0
                Else
                    If Math.Abs(MA) > Math.Abs(MB) Then
                        psi = MB / MA
                    Else
                        psi = MA / MB
                    End If
                End If

                QL_lt = load * L_lt ^ 2 / 8

                zdeltaM = (MB - MA) / L_lt + load * L_lt / 2
                ' A zero load makes xo infinite, or NaN when the shear is also zero. Both fail the
                ' range test, so deltaMo becomes 0.
                xo = zdeltaM / load

                If xo >= 0 And xo <= L_lt Then
                    deltaMo = MA + (zdeltaM) ^ 2 / (2 * load)
                Else
                    deltaMo = 0
                End If

                deltaM = deltaMo
                MfiEd = Math.Max(Math.Max(Math.Abs(deltaMo), Math.Abs(MA)), Math.Abs(MB))

                If Math.Sign(MA) <> Math.Sign(MB) And MA <> 0 And MB <> 0 Then

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Max(Math.Abs(deltaM), Math.Abs(MA))
                        ' A zero-shear point at or outside a segment end drops the interior
                        ' extreme from the opposite-sign range.
                        If xo <= 0 Or xo >= L_lt Then
                            deltaM1 = Math.Abs(MA) + Math.Abs(MB)
                        End If
                    Else
                        deltaM1 = Math.Abs(MA) + Math.Abs(MB)
                    End If

                Else

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Abs(deltaM)
                    Else
                        deltaM1 = Math.Max(Math.Max(Math.Abs(MA), Math.Abs(MB)), Math.Abs(deltaM))
                    End If

                End If

                If M1 = 0 Or M2 = 0 Then
                    psi = 0
                Else
                    If Math.Abs(M1) > Math.Abs(M2) Then
                        psi = M2 / M1
                    Else
                        psi = M1 / M2
                    End If
                End If

                beta_L0 = 1.8 - 0.7 * psi
                beta_Lc = 1.3
                BetaMlt = beta_L0 + QL_lt / deltaM1 * (beta_Lc - beta_L0)

        End Select

        Return BetaMlt

    End Function


    Public Function BetaMlt_new(ByVal L As Double, ByVal L_lt As Double, ByVal BendingDiagrams_LT As BendingDiagramsEnum, ByVal M1_y As Double, ByVal M2_y As Double, ByVal load_LT As Double, ByVal psi_LT As Double, ByVal M1_LT As Double, ByVal same_LT As Boolean, ByVal Beta_y As Double) As Double

        ' This is the factor both entry points use. Unlike BetaMlt, the end-moment and
        ' uniform-load cases take the ratio psi_LT and the moment M1_LT from the caller, and
        ' NoMoments returns the y-axis factor Beta_y instead of 0.
        BetaMlt_new = 0

        Dim MfiEd As Double
        Dim zdeltaM As Double, xo As Double, deltaMo As Double
        Dim deltaM1 As Double, deltaM As Double
        Dim MA As Double, MB As Double, QL_lt As Double
        Dim psi As Double, beta_L0 As Double, beta_Lc As Double
        Dim Mmax As Double

        Select Case BendingDiagrams_LT

            Case BendingDiagramsEnum.NoMoments
                BetaMlt_new = Beta_y

            Case BendingDiagramsEnum.EndMoments
                ' psi_LT = -1 gives 2.5, and psi_LT = 1 gives 1.1.
                BetaMlt_new = 1.8 - 0.7 * psi_LT

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
                BetaMlt_new = 1.4

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
                BetaMlt_new = 1.3

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad

                deltaM = 0
                MA = M1_y
                MB = M2_y

                ' Same centred-segment moments as in BetaMlt. Here the segment ratio psi from MA
                ' and MB is the one kept for beta_L0.
                MA = (load_LT / 2 + (M2_y - M1_y) / L) * (L - L_lt) / 2 + M1_y
                MB = (load_LT / 2 + (M2_y - M1_y) / L) * (L + L_lt) / 2 + M1_y - load_LT * L_lt / 2

                If MA = 0 Or MB = 0 Then
                    psi = 0
                Else
                    If Math.Abs(MA) > Math.Abs(MB) Then
                        psi = MB / MA
                    Else
                        psi = MA / MB
                    End If
                End If

                Mmax = MA + ((MB - MA) / L_lt + load_LT / 2) * L_lt / 2
                QL_lt = load_LT * L_lt / 4
                deltaM = Mmax

                MfiEd = Math.Max(Math.Max(Math.Abs(Mmax), Math.Abs(MA)), Math.Abs(MB))

                If Math.Sign(MA) <> Math.Sign(MB) And MA <> 0 And MB <> 0 Then

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Max(Math.Abs(deltaM), Math.Abs(MA))
                    Else
                        deltaM1 = Math.Abs(MA) + Math.Abs(MB)
                    End If

                Else

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Abs(deltaM)
                    Else
                        deltaM1 = Math.Max(Math.Max(Math.Abs(MA), Math.Abs(MB)), Math.Abs(deltaM))
                    End If

                End If

                beta_L0 = 1.8 - 0.7 * psi
                beta_Lc = 1.4
                BetaMlt_new = beta_L0 + QL_lt / deltaM1 * (beta_Lc - beta_L0)


            Case Else

                deltaM = 0
                zdeltaM = 0
                deltaMo = 0
                MA = M1_LT

                ' A False same_LT flips the sign of M1_LT, and MB follows as psi_LT times MA.
                ' M1_LT = 50, psi_LT = 0.5 and same_LT False give MA = -50 and MB = -25.
                If Not same_LT Then MA = MA * -1

                MB = psi_LT * MA

                QL_lt = load_LT * L_lt ^ 2 / 8

                ' Zero-shear location and extreme on the segment, as in BetaM. A load_LT of 0
                ' gives an infinite or NaN xo, which fails the range test and leaves deltaMo at 0.
                zdeltaM = (MB - MA) / L_lt + load_LT * L_lt / 2
                xo = zdeltaM / load_LT

                If xo >= 0 And xo <= L_lt Then
                    deltaMo = MA + (zdeltaM) ^ 2 / (2 * load_LT)
                Else
                    deltaMo = 0
                End If

                deltaM = deltaMo
                MfiEd = Math.Max(Math.Max(Math.Abs(deltaMo), Math.Abs(MA)), Math.Abs(MB))

                If Math.Sign(MA) <> Math.Sign(MB) And MA <> 0 And MB <> 0 Then

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Max(Math.Abs(deltaM), Math.Abs(MA))
                        If xo <= 0 Or xo >= L_lt Then
                            deltaM1 = Math.Abs(MA) + Math.Abs(MB)
                        End If
                    Else
                        deltaM1 = Math.Abs(MA) + Math.Abs(MB)
                    End If

                Else

                    If Math.Sign(MB) <> Math.Sign(deltaM) Then
                        deltaM1 = Math.Abs(MB) + Math.Abs(deltaM)
                    Else
                        deltaM1 = Math.Max(Math.Max(Math.Abs(MA), Math.Abs(MB)), Math.Abs(deltaM))
                    End If

                End If

                ' Worked case: M1_LT = 0, psi_LT = 0, load_LT = 10, L_lt = 4 give MA = MB = 0, xo
                ' = 2 and deltaMo = 20 = QL_lt. Both end signs are 0, so the same-sign branch
                ' gives deltaM1 = 0 + 20 = 20. The result is 1.8 + 20 / 20 * (1.3 - 1.8) = 1.3,
                ' the pure uniform-load value.
                beta_L0 = 1.8 - 0.7 * psi_LT
                beta_Lc = 1.3
                BetaMlt_new = beta_L0 + QL_lt / deltaM1 * (beta_Lc - beta_L0)

        End Select

        Return BetaMlt_new

    End Function

    Function MfiEd_LT(ByVal L As Double, ByVal L_lt As Double, ByVal BendingDiagrams_LT As BendingDiagramsEnum, ByVal M1_y As Double, ByVal M2_y As Double, ByVal load_LT As Double, ByVal psi_LT As Double, ByVal M1_LT As Double, ByVal same_LT As Boolean, ByVal MfiEd_y As Double) As Double

        ' Peak moment magnitude over the lateral-torsional segment, using the same segment
        ' geometry as BetaMlt_new. NoMoments and the lateral-load-only shapes reuse the y-axis
        ' peak MfiEd_y.
        Dim MfiEd As Double

        Dim Mmax As Double, psi As Double
        Dim zdeltaM As Double, xo As Double, deltaMo As Double
        Dim deltaM As Double
        Dim MA As Double, MB As Double, QL_lt As Double

        Select Case BendingDiagrams_LT

            Case BendingDiagramsEnum.NoMoments
                MfiEd = MfiEd_y

            Case BendingDiagramsEnum.EndMoments
                ' M1_LT = 80 with psi_LT = -0.5 gives max(80, 40) = 80.
                MfiEd = Math.Max(Math.Abs(M1_LT), Math.Abs(psi_LT * M1_LT))

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
                MfiEd = MfiEd_y

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
                MfiEd = MfiEd_y

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad

                deltaM = 0
                MA = M1_y
                MB = M2_y

                ' Moments at the ends of the segment centred on midspan, as in BetaMlt_new.
                MA = (load_LT / 2 + (M2_y - M1_y) / L) * (L - L_lt) / 2 + M1_y
                MB = (load_LT / 2 + (M2_y - M1_y) / L) * (L + L_lt) / 2 + M1_y - load_LT * L_lt / 2

                If MA = 0 Or MB = 0 Then
                    psi = 0
                Else
                    If Math.Abs(MA) > Math.Abs(MB) Then
                        psi = MB / MA
                    Else
                        psi = MA / MB
                    End If
                End If

                Mmax = MA + ((MB - MA) / L_lt + load_LT / 2) * L_lt / 2
                QL_lt = load_LT * L_lt / 4
                deltaM = Mmax

                MfiEd = Math.Max(Math.Max(Math.Abs(Mmax), Math.Abs(MA)), Math.Abs(MB))

            Case Else

                deltaM = 0
                zdeltaM = 0
                deltaMo = 0
                MA = M1_LT

                ' Same sign convention as BetaMlt_new: same_LT False negates the given end moment
                ' before psi_LT scales the other end.
                If Not same_LT Then MA = MA * -1

                MB = psi_LT * MA

                QL_lt = load_LT * L_lt ^ 2 / 8

                zdeltaM = (MB - MA) / L_lt + load_LT * L_lt / 2
                xo = zdeltaM / load_LT

                If xo >= 0 And xo <= L_lt Then
                    deltaMo = MA + (zdeltaM) ^ 2 / (2 * load_LT)
                Else
                    deltaMo = 0
                End If

                deltaM = deltaMo
                MfiEd = Math.Max(Math.Max(Math.Abs(deltaMo), Math.Abs(MA)), Math.Abs(MB))

        End Select

        ' When the segment length equals the member length, the y-axis peak wins whatever the
        ' branch above computed. psi_LT and M1_LT therefore only matter for a segment of a
        ' different length.
        If L = L_lt Then
            MfiEd_LT = MfiEd_y
        Else
            MfiEd_LT = MfiEd
        End If

        Return MfiEd_LT

    End Function

    'COMPUTE MFIED
    Public Function MfiEd(ByVal L As Double, ByVal BendingDiagrams As BendingDiagramsEnum, ByVal M1 As Double, ByVal M2 As Double, ByVal load As Double) As Double

        ' Largest moment modulus along the member for one axis, and 0 for NoMoments. The
        ' lateral-load-only cases return the modulus of load*L/4 and load*L²/8.
        MfiEd = 0

        Dim Mmax As Double
        Dim zdeltaM As Double, xo As Double

        Select Case BendingDiagrams

            Case BendingDiagramsEnum.NoMoments
                MfiEd = 0

            Case BendingDiagramsEnum.EndMoments
                MfiEd = Math.Max(Math.Abs(M1), Math.Abs(M2))

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
                MfiEd = Math.Abs(load * L / 4)

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
                MfiEd = Math.Abs(load * L ^ 2 / 8)

            Case BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad

                ' With a point load at midspan, the largest moment is at an end or at midspan. M1
                ' = 10, M2 = 30, load = 8, L = 4 give a midspan moment of 28 and a result of 30.
                Mmax = M1 + ((M2 - M1) / L + load / 2) * (L / 2)
                MfiEd = Math.Max(Math.Max(Math.Abs(Mmax), Math.Abs(M1)), Math.Abs(M2))

            Case Else

                ' With a uniform load, the interior extreme sits at the zero-shear point xo. A
                ' zero load gives an infinite xo, or NaN when M1 = M2; in both cases the
                ' comparisons below leave the result at max(|M1|, |M2|).
                zdeltaM = (M2 - M1) / L + load * L / 2
                xo = zdeltaM / load

                If xo >= 0 And xo <= L Then
                    Mmax = M1 + (zdeltaM) ^ 2 / (2 * load)
                Else
                    Mmax = 0
                End If

                ' An xo exactly at an end keeps the computed extreme, which then equals that end
                ' moment, so the result is unchanged.
                If xo < 0 Or xo > L Then
                    MfiEd = Math.Max(Math.Abs(M1), Math.Abs(M2))
                Else
                    MfiEd = Math.Max(Math.Max(Math.Abs(Mmax), Math.Abs(M1)), Math.Abs(M2))
                End If
        End Select

        Return MfiEd

    End Function

    Function NMclasse12(ByVal Axis As AxisEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal lfiy As Double, ByVal lfiz As Double, ByVal betaMy As Double, ByVal betaMz As Double, ByVal LTB As Boolean, ByVal Mcr As Double, ByVal betaMlt As Double, ByVal Medlt As Double) As DevolverResultadosTC

        ' Class 1/2 critical temperature: finds the temperature at which the plastic interaction
        ' (4.21a) reaches the steel's strength reduction. With LTB, it repeats the search with the
        ' lateral-torsional form (4.21b) and keeps the lower temperature. Results are also left in
        ' tNM, tNM_LTB and u0.
        NMclasse12.tc = 0
        NMclasse12.message = ""

        Dim alpha_cr As Double
        Dim failureN As Boolean, failureMy As Boolean, failureMz As Boolean

        ' The imperfection factor scales with steel grade: fy20 = 355 * MPa_units gives 0.65 *
        ' sqrt(235 / 355) = 0.529. The same factor serves flexural and lateral-torsional buckling.
        alpha_cr = 0.65 * Math.Sqrt(235 * MPa_units / Profile.fy20)

        failureN = False : failureMy = False : failureMz = False

        ' The Euler loads use the buckling lengths passed in as lfiy and lfiz. lambda_y and
        ' lambda_z are the room-temperature non-dimensional slendernesses sqrt(A * fy20 / Ncr).
        Ncry = Math.PI ^ 2 * Profile.E * Profile.Iny / lfiy ^ 2
        Ncrz = Math.PI ^ 2 * Profile.E * Profile.Inz / lfiz ^ 2

        lambda_z = Math.Sqrt(Profile.A * Profile.fy20 / Ncrz)
        lambda_y = Math.Sqrt(Profile.A * Profile.fy20 / Ncry)

        Dim Temp As Double, Tm As Double, n As Integer
        Dim uNM As Double, Tcr As Double
        Dim Nfiy As Double, Mply As Double, Mplz As Double

        Temp = 20
        Tm = Temp + 1

        ' The buckling curve has no plateau, so any positive slenderness reduces chi. lambda = 1
        ' with alpha_cr = 0.529 gives fi = 1.2645 and chi = 1 / (1.2645 + 0.774) = 0.491.
        fi_z = 0.5 * (1 + alpha_cr * lambda_z + lambda_z ^ 2)
        fi_y = 0.5 * (1 + alpha_cr * lambda_y + lambda_y ^ 2)

        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_z ^ 2))
        chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_y ^ 2))

        Select Case Axis
            Case AxisEnum.MajorAxis
                chi = chi_y
            Case AxisEnum.MinorAxis
                chi = chi_z
            Case Else
                chi = Math.Min(chi_z, chi_y)
        End Select

        'IF NED > AXIAL RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Nfiy = chi * Profile.A * kfy(20, False) * Profile.fy20 / gamaM0

        'IF MYED > MAJOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mply = Profile.Wply * kfy(20, False) * Profile.fy20 / gamaM0

        'IF MZED > MINOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mplz = Profile.Wplz * kfy(20, False) * Profile.fy20 / gamaM0

        ' factorF comes from CalcFactorF only when LTB is checked and considerFactorF is set.
        ' Otherwise it is 1, leaving chi_lt changed only by its cap at 1.
        If LTB And considerFactorF Then
            CalcFactorF()
        Else
            factorF = 1
        End If

        If LTB Then
            ' With LTB, the y-axis resistance becomes the lateral-torsional buckling resistance,
            ' so the room-temperature check of Medy uses chi_lt * Wply.
            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wply / Mcr)
            fi_lt = 0.5 * (1 + alpha_cr * lambda_lt + lambda_lt ^ 2)
            chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_lt ^ 2)))
            Mply = chi_lt * Profile.Wply * Profile.fy20 * kfy(20, False) / gamaM0
        End If

        ' Resistances are built with gamaM0 and then rescaled by gamaM0 / gamaMfi, so each
        ' comparison is in effect made with the fire partial factor.
        If Ned > Nfiy * gamaM0 / gamaMfi Then
            failureN = True
        End If

        If Not Medy = 0 And Medy > Mply * gamaM0 / gamaMfi Then
            failureMy = True
        End If

        If Not Medz = 0 And Medz > Mplz * gamaM0 / gamaMfi Then
            failureMz = True
        End If

        ' CheckFailure either raises error 1017 listing every exceeded resistance or returns True.
        ' An overrun therefore reaches the caller as an exception, not as tc = 0.
        If Not CheckFailure(failureN, failureMy, failureMz, Nfiy * gamaM0 / gamaMfi, Mply * gamaM0 / gamaMfi, Mplz * gamaM0 / gamaMfi, LTB) Then
            Exit Function
        End If

        ' Fixed-point search. Tm starts one degree off so the loop runs at least once. Each pass
        ' evaluates the interaction at Temp and converts it with tempcrit to a new temperature.
        ' The loop stops once two successive estimates differ by at most 0.001.
        Do While Math.Abs(Tm - Temp) > 0.001

            'AXIS RESISTANCE
            lambda_zt = lambda_z * Math.Sqrt(kfy(Temp, False) / kE(Temp))
            ' Both slendernesses scale with sqrt(kfy / kE), the ratio of the strength and
            ' stiffness reductions at the current temperature.
            lambda_yt = lambda_y * Math.Sqrt(kfy(Temp, False) / kE(Temp))

            fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
            fi_y = 0.5 * (1 + alpha_cr * lambda_yt + lambda_yt ^ 2)

            chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))
            chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_yt ^ 2))

            Select Case Axis
                Case AxisEnum.MajorAxis
                    chi = chi_y
                Case AxisEnum.MinorAxis
                    chi = chi_z
                Case Else
                    chi = Math.Min(chi_z, chi_y)
            End Select

            ' The test uses the room-temperature slenderness. Above 1.1 the term is frozen at 1.1
            ' scaled to temperature; otherwise the temperature slenderness is used. uy is then
            ' capped at 0.8 and ky at 3.
            If lambda_y > 1.1 Then
                uy = (2 * betaMy - 5) * (1.1 * Math.Sqrt(kfy(Temp, False) / kE(Temp))) + 0.44 * betaMy + 0.29                                    ' EQ. B.3
            Else
                uy = (2 * betaMy - 5) * lambda_yt + 0.44 * betaMy + 0.29                                    ' EQ. B.3
            End If

            If uy > 0.8 Then uy = 0.8

            ' For compressive Ned, ky and kzz fall below 1 when u is positive and rise above 1
            ' when u is negative, in proportion to Ned over the fire buckling resistance at Temp.
            ' uy = -0.5 with Ned at half that resistance gives ky = 1.25.
            ky = 1 - (uy * Ned) / (chi_y * Profile.A * kfy(Temp, False) * Profile.fy20 / gamaMfi)                ' EQ. B.1
            If ky > 3 Then ky = 3

            uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29                                  ' EQ. B.4
            If uz > 0.8 Then uz = 0.8

            kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(Temp, False) * Profile.fy20 / gamaMfi)              ' EQ. B.2
            If kzz > 3 Then kzz = 3

            'INTERACTION FORMULA
            If Not Medy = 0 And Not Medz = 0 Then
                ' uNM is the interaction at room-temperature strength times gamaMfi; it is
                ' compared with kfy, not with 1. Only bent axes add a term. If both moments are
                ' zero, no branch runs and uNM keeps its earlier value, which is 0 on the first
                ' pass.
                uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wply * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi                   ' EQ. 4.21
            ElseIf Not Medy = 0 Then
                uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wply * Profile.fy20)) * gamaMfi
            ElseIf Not Medz = 0 Then
                uNM = (Ned / (chi * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi

            End If

            ' An interaction above the room-temperature reduction cannot go through tempcrit, so
            ' the code scans whole degrees from 20 to 1200 instead.
            If uNM > kfy(20, False) Then                             ' *Do not use the "goto" statement!

                ' Each scan step repeats the full calculation at n degrees, and the first n whose
                ' interaction exceeds kfy(20) ends the search. At n = 20 error 1016 is raised;
                ' otherwise tc is n - 1, the last degree that still passed. If no n exceeds it,
                ' tempcrit receives the value from 1200 degrees.
                For n = 20 To 1200

                    lambda_zt = lambda_z * Math.Sqrt(kfy(n, False) / kE(n))
                    lambda_yt = lambda_y * Math.Sqrt(kfy(n, False) / kE(n))

                    fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
                    fi_y = 0.5 * (1 + alpha_cr * lambda_yt + lambda_yt ^ 2)

                    chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))
                    chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_yt ^ 2))

                    Select Case Axis
                        Case AxisEnum.MajorAxis
                            chi = chi_y
                        Case AxisEnum.MinorAxis
                            chi = chi_z
                        Case Else
                            chi = Math.Min(chi_z, chi_y)
                    End Select

                    'TO CALCULATE Ky
                    If lambda_y > 1.1 Then
                        uy = (2 * betaMy - 5) * (1.1 * Math.Sqrt(kfy(n, False) / kE(n))) + 0.44 * betaMy + 0.29
                    Else
                        uy = (2 * betaMy - 5) * lambda_yt + 0.44 * betaMy + 0.29
                    End If

                    If uy > 0.8 Then uy = 0.8

                    ky = 1 - (uy * Ned) / (chi_y * Profile.A * kfy(n, False) * Profile.fy20 / gamaMfi)
                    If ky > 3 Then ky = 3

                    uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29
                    If uz > 0.8 Then uz = 0.8

                    kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(n, False) * Profile.fy20 / gamaMfi)
                    If kzz > 3 Then kzz = 3

                    'INTERACTION FORMULA
                    If Not Medy = 0 And Not Medz = 0 Then
                        uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wply * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi                   ' EQ. 4.21
                    ElseIf Not Medy = 0 Then
                        uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wply * Profile.fy20)) * gamaMfi
                    ElseIf Not Medz = 0 Then
                        uNM = (Ned / (chi * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi
                    End If

                    If uNM > kfy(20, False) Then
                        If n = 20 Then
                            Err.Raise(1016, , T.T("Interaction formula gives a value greater than  %0!", FormatarNum(kfy(20, False), 1)) & vbCr & vbCr & T.T("Select another profile or take another yield strength."))
                            Exit Function
                        Else
                            tNM = n - 1
                            NMclasse12.tc = n - 1
                            Exit Function
                        End If
                    End If
                Next

            End If

            ' tempcrit maps the utilisation to the next temperature estimate. Its second argument
            ' is False here, matching the kfy calls of this routine.
            Tcr = tempcrit(uNM, False)
            Tm = Temp
            Temp = Tcr

        Loop

        ' The flexural result is stored in tNM, tc and u0 before the LTB pass, which may lower tc.
        tNM = Tcr
        NMclasse12.tc = Tcr
        u0 = uNM

        'If the interaction formula a higher value when lattice-torsional buckling is checked, then the most restrictive value is adopted for the critical temperature, tNM.

        If LTB Then

            ' The second search uses the lateral-torsional form. The axial term uses chi_z, and
            ' the y moment is Medlt divided by chi_lt. The y factor is k_lt, capped at 1, built
            ' from u_lt = 0.15 * lambda_zt * betaMlt - 0.15, which is at most 0.9.
            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wply / Mcr)

            Temp = 20
            Tm = Temp + 1

            Do While Math.Abs(Tm - Temp) > 0.001

                ' chi_lt is divided by factorF and capped at 1 again at every temperature, as in
                ' the room-temperature check.
                lambda_ltt = lambda_lt * Math.Sqrt(kfy(Temp, False) / kE(Temp))
                fi_lt = 0.5 * (1 + alpha_cr * lambda_ltt + lambda_ltt ^ 2)
                chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

                lambda_zt = lambda_z * Math.Sqrt(kfy(Temp, False) / kE(Temp))
                fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
                chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))

                uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29                                  ' EQ. B.4
                If uz > 0.8 Then uz = 0.8

                kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(Temp, False) * Profile.fy20 / gamaMfi)              ' EQ. B.2
                If kzz > 3 Then kzz = 3

                u_lt = 0.15 * lambda_zt * betaMlt - 0.15                            ' EQ. B.5
                If u_lt > 0.9 Then u_lt = 0.9

                ' Like kzz, k_lt uses the minor-axis buckling resistance at Temp in its
                ' denominator.
                k_lt = 1 - (u_lt * Ned) / (chi_z * Profile.A * kfy(Temp, False) * Profile.fy20 / gamaMfi)          ' EQ. B.3
                If k_lt > 1 Then k_lt = 1

                'INTERACTION FORMULA
                If Not Medy = 0 And Not Medz = 0 Then
                    uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wply * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi           ' EQ. 4.21
                ElseIf Not Medy = 0 Then
                    uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wply * Profile.fy20)) * gamaMfi
                ElseIf Not Medz = 0 Then
                    uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi
                End If

                ' Same whole-degree scan as in the flexural pass. An early result here sets
                ' tNM_LTB and tc and returns before any message is set.
                If uNM > kfy(20, False) Then                             ' *Do not use the "goto" statement!

                    For n = 20 To 1200

                        lambda_ltt = lambda_lt * Math.Sqrt(kfy(n, False) / kE(n))
                        fi_lt = 0.5 * (1 + alpha_cr * lambda_ltt + lambda_ltt ^ 2)
                        chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

                        lambda_zt = lambda_z * Math.Sqrt(kfy(n, False) / kE(n))
                        fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
                        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))

                        uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29
                        If uz > 0.8 Then uz = 0.8

                        kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(n, False) * Profile.fy20 / gamaMfi)
                        If kzz > 3 Then kzz = 3

                        'TO CALCULATE K_lt
                        u_lt = 0.15 * lambda_zt * betaMlt - 0.15
                        If u_lt > 0.9 Then u_lt = 0.9

                        k_lt = 1 - (u_lt * Ned) / (chi_z * Profile.A * kfy(n, False) * Profile.fy20 / gamaMfi)
                        If k_lt > 1 Then k_lt = 1

                        'INTERACTION FORMULA
                        If Not Medy = 0 And Not Medz = 0 Then
                            uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wply * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi                   ' EQ. 4.21
                        ElseIf Not Medy = 0 Then
                            uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wply * Profile.fy20)) * gamaMfi
                        ElseIf Not Medz = 0 Then
                            uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * gamaMfi
                        End If

                        If uNM > kfy(20, False) Then
                            If n = 20 Then
                                Err.Raise(1016, , T.T("Interaction formula gives a value greater than %0!", FormatarNum(kfy(20, False), 1)) & vbCr & vbCr & T.T("Select another profile or take another yield strength."))
                                Exit Function
                            Else
                                tNM_LTB = n - 1
                                NMclasse12.tc = n - 1
                                Exit Function
                            End If
                        End If

                    Next

                End If

                Tcr = tempcrit(uNM, False)
                Tm = Temp
                Temp = Tcr

            Loop

            ' The lower of the two temperatures governs, and u0 then holds the lateral-torsional
            ' utilisation.
            tNM_LTB = Tcr
            If Tcr < NMclasse12.tc Then
                NMclasse12.tc = Tcr
                u0 = uNM
            End If

        End If

        'Select the most restrictive condition
        If LTB And tNM_LTB < tNM Then
            ' The message names 4.21b only when the lateral-torsional pass gave a strictly lower
            ' temperature; ties report 4.21a.
            NMclasse12.message = T.T("The critical temperature was conditioned by the interaction formula (4.21b) from EN 1993-1-2.")
        Else
            NMclasse12.message = T.T("The critical temperature was conditioned by the interaction formula (4.21a) from EN 1993-1-2.")
        End If
        Return NMclasse12

    End Function

    Function NMclasse3(ByVal Axis As AxisEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal lfiy As Double, ByVal lfiz As Double, ByVal betaMy As Double, ByVal betaMz As Double, ByVal LTB As Boolean, ByVal Mcr As Double, ByVal betaMlt As Double, ByVal Medlt As Double) As DevolverResultadosTC

        ' Class 3/4 critical temperature: the same two-pass search as NMclasse12, but with elastic
        ' moduli Wy and Wz and kfy evaluated with the isClass4 flag. Optional class 4 variants of
        ' the LTB curve and the uy cap are chosen by My.Settings.
        NMclasse3.tc = 0
        NMclasse3.message = ""

        Dim alpha_cr As Double
        Dim failureN As Boolean, failureMy As Boolean, failureMz As Boolean

        Dim Temp As Double, Tm As Double, n As Integer
        Dim uNM As Double, Tcr As Double
        Dim Nfiy As Double, Mply As Double, Mplz As Double

        ' Here class 4 is judged from the Axis argument rather than from which axes carry moments,
        ' and the result replaces the isClass4 value set by the caller.
        If (Axis = AxisEnum.MajorAxis And Profile.classeNMy(Ned) = 4) Or (Axis = AxisEnum.MinorAxis And Profile.classeNMz(Ned) = 4) Or (Axis = AxisEnum.MajorAndMinorAxis And (Profile.classeNMy(Ned) = 4 Or Profile.classeNMz(Ned) = 4)) Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' s compares Wy with Wyorig, and it selects the lateral-torsional curve below.
        s = Profile.Wy / Profile.Wyorig

        If My.Settings.HowToCalculateLTB = 1 And isClass4 And LTB Then
            Dim eta As Boolean = True
            ' Select Case on a True value picks the first Case whose condition is True. s = 0.95
            ' gives L1 with factor 1.25, s = 0.85 gives L2 with 1.0, and s of 0.8 or less gives L3
            ' with 0.75, each times sqrt(235 * MPa_units / fy20).
            Select Case eta
                Case (s > 0.9)
                    alpha_cr = 1.25 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                    LTB_Curve = "L1"
                Case (s > 0.8)
                    alpha_cr = 1 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                    LTB_Curve = "L2"
                Case Else
                    alpha_cr = 0.75 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                    LTB_Curve = "L3"
            End Select
        Else
            ' Otherwise the 0.65 factor of the class 1/2 routine is used. Whichever alpha_cr is
            ' chosen also feeds the flexural curves chi_y and chi_z below.
            alpha_cr = 0.65 * Math.Sqrt(235 * MPa_units / Profile.fy20)
        End If

        If LTB And considerFactorF Then
            CalcFactorF()
        Else
            factorF = 1
        End If

        failureN = False : failureMy = False : failureMz = False

        Ncry = Math.PI ^ 2 * Profile.E * Profile.Iny / lfiy ^ 2
        Ncrz = Math.PI ^ 2 * Profile.E * Profile.Inz / lfiz ^ 2

        lambda_z = Math.Sqrt(Profile.A * Profile.fy20 / Ncrz)
        lambda_y = Math.Sqrt(Profile.A * Profile.fy20 / Ncry)


        Temp = 20
        Tm = Temp + 1

        fi_z = 0.5 * (1 + alpha_cr * lambda_z + lambda_z ^ 2)
        fi_y = 0.5 * (1 + alpha_cr * lambda_y + lambda_y ^ 2)

        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_z ^ 2))
        chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_y ^ 2))

        Select Case Axis
            Case AxisEnum.MajorAxis
                chi = chi_y
            Case AxisEnum.MinorAxis
                chi = chi_z
            Case Else
                chi = Math.Min(chi_z, chi_y)
        End Select

        'IF NED > AXIAL RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Nfiy = chi * Profile.A * kfy(20, isClass4) * Profile.fy20 / gamaM0

        'IF MYED > MAJOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mply = Profile.Wy * kfy(20, isClass4) * Profile.fy20 / gamaM0

        'IF MZED > MINOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mplz = Profile.Wz * kfy(20, isClass4) * Profile.fy20 / gamaM0

        If LTB Then
            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wy / Mcr)
            If My.Settings.HowToCalculateLTB = 1 And isClass4 Then
                ' Under the class 4 option, the imperfection term uses lambda_lt - 0.2 instead of
                ' lambda_lt, which lowers fi_lt by 0.1 * alpha_cr and so raises chi_lt.
                fi_lt = 0.5 * (1 + alpha_cr * (lambda_lt - 0.2) + lambda_lt ^ 2)            ' EQ. 37 OF 20.0 RCA [210] [232]
            Else
                fi_lt = 0.5 * (1 + alpha_cr * lambda_lt + lambda_lt ^ 2)
            End If
            chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_lt ^ 2)))
            Mply = chi_lt * Profile.Wy * kfy(20, isClass4) * Profile.fy20 / gamaM0
        End If

        ' As in the class 1/2 routine, each resistance is compared after rescaling to gamaMfi; the
        ' moment resistances here use Wy and Wz.
        If Ned > Nfiy * gamaM0 / gamaMfi Then
            failureN = True
        End If

        If Not Medy = 0 And Medy > Mply * gamaM0 / gamaMfi Then
            failureMy = True
        End If

        If Not Medz = 0 And Medz > Mplz * gamaM0 / gamaMfi Then
            failureMz = True
        End If

        If Not CheckFailure(failureN, failureMy, failureMz, Nfiy * gamaM0 / gamaMfi, Mply * gamaM0 / gamaMfi, Mplz * gamaM0 / gamaMfi, LTB) Then
            Exit Function
        End If

        'AXIS RESISTANCE
        Do While Math.Abs(Tm - Temp) > 0.001

            ' Same fixed-point iteration as in NMclasse12, with every kfy call taking isClass4 so
            ' class 4 sections use their own strength reduction.
            lambda_zt = lambda_z * Math.Sqrt(kfy(Temp, isClass4) / kE(Temp))
            lambda_yt = lambda_y * Math.Sqrt(kfy(Temp, isClass4) / kE(Temp))

            fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
            fi_y = 0.5 * (1 + alpha_cr * lambda_yt + lambda_yt ^ 2)

            chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))
            chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_yt ^ 2))

            Select Case Axis
                Case AxisEnum.MajorAxis
                    chi = chi_y
                Case AxisEnum.MinorAxis
                    chi = chi_z
                Case Else
                    chi = Math.Min(chi_z, chi_y)
            End Select

            If lambda_y > 1.1 Then
                uy = (2 * betaMy - 5) * (1.1 * Math.Sqrt(kfy(Temp, isClass4) / kE(Temp))) + 0.44 * betaMy + 0.29                                    ' EQ. B.3
            Else
                uy = (2 * betaMy - 5) * lambda_yt + 0.44 * betaMy + 0.29                                    ' EQ. B.3
            End If
            ' With HowToCalculateUy = 1 and a class 4 section, uy is capped at 0.2 instead of 0.8.
            ' This keeps ky at or above 1 - 0.2 * Ned / resistance.
            If My.Settings.HowToCalculateUy = 1 And isClass4 Then
                If uy > 0.2 Then uy = 0.2
            Else
                If uy > 0.8 Then uy = 0.8
            End If

            ' Math.Min applies the same cap of 3 that the separate If statements apply elsewhere.
            ky = Math.Min(1 - (uy * Ned) / (chi_y * Profile.A * kfy(Temp, isClass4) * Profile.fy20 / gamaMfi), 3)                ' EQ. B.1

            uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29                                  ' EQ. B.4
            If uz > 0.8 Then uz = 0.8

            kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(Temp, isClass4) * Profile.fy20 / gamaMfi)              ' EQ. B.2
            If kzz > 3 Then kzz = 3

            If Not Medy = 0 And Not Medz = 0 Then
                uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wy * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi                   ' EDQ. 4.21
            ElseIf Not Medy = 0 Then
                uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wy * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
            ElseIf Not Medz = 0 Then
                uNM = (Ned / (chi * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
            End If

            '***Eurocode 3-2005 - Chapter 6- clausule 6.3.3***
            If uNM > kfy(20, isClass4) Then
                ' Whole-degree scan as in NMclasse12: failure at 20 degrees raises error 1016, and
                ' a later first failure at n returns n - 1.
                For n = 20 To 1200

                    lambda_zt = lambda_z * Math.Sqrt(kfy(n, isClass4) / kE(n))
                    lambda_yt = lambda_y * Math.Sqrt(kfy(n, isClass4) / kE(n))

                    fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
                    fi_y = 0.5 * (1 + alpha_cr * lambda_yt + lambda_yt ^ 2)

                    chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))
                    chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_yt ^ 2))

                    Select Case Axis
                        Case AxisEnum.MajorAxis
                            chi = chi_y
                        Case AxisEnum.MinorAxis
                            chi = chi_z
                        Case Else
                            chi = Math.Min(chi_z, chi_y)
                    End Select

                    '***Eurocode 3-2005 - Chapter B.3.1 - NM INTERACTION METHOD 2. clauses B.1, B.2, B.3 and B.4***

                    'TO CALCULATE Ky
                    If lambda_y > 1.1 Then
                        uy = (2 * betaMy - 5) * (1.1 * Math.Sqrt(kfy(n, isClass4) / kE(n))) + 0.44 * betaMy + 0.29
                    Else
                        uy = (2 * betaMy - 5) * lambda_yt + 0.44 * betaMy + 0.29
                    End If

                    If My.Settings.HowToCalculateUy = 1 And isClass4 Then
                        If uy > 0.2 Then uy = 0.2
                    Else
                        If uy > 0.8 Then uy = 0.8
                    End If

                    ky = 1 - (uy * Ned) / (chi_y * Profile.A * kfy(n, isClass4) * Profile.fy20 / gamaMfi)
                    If ky > 3 Then ky = 3

                    '*** Kzz
                    uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29
                    If uz > 0.8 Then uz = 0.8

                    kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(n, isClass4) * Profile.fy20 / gamaMfi)
                    If kzz > 3 Then kzz = 3

                    'INTERACTION FORMULA
                    If Not Medy = 0 And Not Medz = 0 Then
                        uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wy * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi                   ' EDQ. 4.21
                    ElseIf Not Medy = 0 Then
                        uNM = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wy * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
                    ElseIf Not Medz = 0 Then
                        uNM = (Ned / (chi * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
                    End If

                    If uNM > kfy(20, isClass4) Then
                        If n = 20 Then
                            Err.Raise(1016, , T.T("Interaction formula gives a value greater than %0!", FormatarNum(kfy(20, isClass4), 1)) & vbCr & vbCr & T.T("Select another profile or take another yield strength."))
                            Exit Function
                        Else
                            tNM = n - 1
                            NMclasse3.tc = n - 1
                            Exit Function
                        End If
                    End If
                Next
            End If

            ' isClass4 is passed so the temperature conversion matches the class used in the kfy
            ' calls above.
            Tcr = tempcrit(uNM, isClass4)
            Tm = Temp
            Temp = Tcr

        Loop

        tNM = Tcr
        NMclasse3.tc = Tcr
        u0 = uNM

        If LTB Then

            ' The curve choice is repeated for the LTB pass; with unchanged profile properties it
            ' yields the same alpha_cr as at the start.
            s = Profile.Wy / Profile.Wyorig

            If My.Settings.HowToCalculateLTB = 1 And isClass4 Then
                Dim eta As Boolean = True
                Select Case eta
                    Case (s > 0.9)
                        alpha_cr = 1.25 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                        LTB_Curve = "L1"
                    Case (s > 0.8)
                        alpha_cr = 1 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                        LTB_Curve = "L2"
                    Case Else
                        alpha_cr = 0.75 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                        LTB_Curve = "L3"
                End Select

            Else

                alpha_cr = 0.65 * Math.Sqrt(235 * MPa_units / Profile.fy20)

            End If

            ' lambda_lt uses the elastic modulus Wy here, where the class 1/2 routine uses Wply.
            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wy / Mcr)

            Temp = 20
            Tm = Temp + 1

            Do While Math.Abs(Tm - Temp) > 0.001

                lambda_ltt = lambda_lt * Math.Sqrt(kfy(Temp, isClass4) / kE(Temp))

                ' The shifted form applies at each temperature only under the class 4 option,
                ' matching the room-temperature check above.
                If My.Settings.HowToCalculateLTB = 1 And isClass4 Then
                    fi_lt = 0.5 * (1 + alpha_cr * (lambda_ltt - 0.2) + lambda_ltt ^ 2)          ' EQ. 37 OF 20.0 RCA
                Else
                    fi_lt = 0.5 * (1 + alpha_cr * lambda_ltt + lambda_ltt ^ 2)
                End If
                chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

                lambda_zt = lambda_z * Math.Sqrt(kfy(Temp, isClass4) / kE(Temp))
                fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
                chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))

                uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29                                  ' EQ. B.4
                If uz > 0.8 Then uz = 0.8

                kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(Temp, isClass4) * Profile.fy20 / gamaMfi)              ' EQ. B.2
                If kzz > 3 Then kzz = 3

                u_lt = 0.15 * lambda_zt * betaMlt - 0.15                            ' EQ. B.5
                If u_lt > 0.9 Then u_lt = 0.9

                k_lt = 1 - (u_lt * Ned) / (chi_z * Profile.A * kfy(Temp, isClass4) * Profile.fy20 / gamaMfi)          ' EQ. B.3
                If k_lt > 1 Then k_lt = 1

                If Not Medy = 0 And Not Medz = 0 Then
                    uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wy * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi           ' EDQ. 4.21
                ElseIf Not Medy = 0 Then
                    uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wy * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
                ElseIf Not Medz = 0 Then
                    uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
                End If

                ' An early return from this scan sets tNM_LTB and tc without any message, as in
                ' NMclasse12.
                If uNM > kfy(20, isClass4) Then
                    For n = 20 To 1200

                        lambda_ltt = lambda_lt * Math.Sqrt(kfy(n, isClass4) / kE(n))

                        If My.Settings.HowToCalculateLTB = 1 And isClass4 Then
                            fi_lt = 0.5 * (1 + alpha_cr * (lambda_ltt - 0.2) + lambda_ltt ^ 2)          ' EQ. 37 OF 20.0 RCA
                        Else
                            fi_lt = 0.5 * (1 + alpha_cr * lambda_ltt + lambda_ltt ^ 2)
                        End If
                        chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))


                        lambda_zt = lambda_z * Math.Sqrt(kfy(n, isClass4) / kE(n))
                        fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
                        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))

                        uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29
                        If uz > 0.8 Then uz = 0.8

                        kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(n, isClass4) * Profile.fy20 / gamaMfi)
                        If kzz > 3 Then kzz = 3

                        'TO CALCULATE K_lt
                        u_lt = 0.15 * lambda_zt * betaMlt - 0.15
                        If u_lt > 0.9 Then u_lt = 0.9

                        k_lt = 1 - (u_lt * Ned) / (chi_z * Profile.A * kfy(n, isClass4) * Profile.fy20 / gamaMfi)
                        If k_lt > 1 Then k_lt = 1

                        If Not Medy = 0 And Not Medz = 0 Then
                            uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wy * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi           ' EDQ. 4.21
                        ElseIf Not Medy = 0 Then
                            uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wy * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
                        ElseIf Not Medz = 0 Then
                            uNM = (Ned / (chi_z * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * gamaMfi       ' EDQ. 4.21
                        End If

                        If uNM > kfy(20, isClass4) Then
                            If n = 20 Then
                                Err.Raise(1016, , T.T("Interaction formula gives a value greater than %0!", FormatarNum(kfy(20, isClass4), 1)) & vbCr & vbCr & T.T("Select another profile or take another yield strength."))
                                Exit Function
                            Else
                                tNM_LTB = n - 1
                                NMclasse3.tc = n - 1
                                Exit Function
                            End If
                        End If
                    Next
                End If

                Tcr = tempcrit(uNM, isClass4)
                Tm = Temp
                Temp = Tcr

            Loop

            tNM_LTB = Tcr
            ' The lower temperature governs, and u0 follows the governing pass.
            If Tcr < NMclasse3.tc Then
                NMclasse3.tc = Tcr
                u0 = uNM
            End If

        End If

        If LTB And tNM_LTB < tNM Then
            ' Messages cite 4.21d when the lateral-torsional pass is strictly lower and 4.21c
            ' otherwise.
            NMclasse3.message = T.T("The critical temperature was conditioned by the interaction formula (4.21d) from EN 1993-1-2.")
        Else
            NMclasse3.message = T.T("The critical temperature was conditioned by the interaction formula (4.21c) from EN 1993-1-2.")
        End If
        Return NMclasse3

    End Function

    Function ReductionFactorNMclasse12(ByVal Axis As AxisEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal lfiy As Double, ByVal lfiz As Double, ByVal betaMy As Double, ByVal betaMz As Double, ByVal temperature As Double, ByVal LTB As Boolean, ByVal Mcr As Double, ByVal betaMlt As Double, ByVal Medlt As Double) As DevolverResultados

        ' Utilisation at a given temperature for class 1/2 sections. The flexural form is
        ' evaluated once and, with LTB, the lateral-torsional form once, and the larger is
        ' reported. There is no temperature search and no degree scan, so no error 1016 arises
        ' here.
        ReductionFactorNMclasse12.u0 = 0
        ReductionFactorNMclasse12.message = ""

        Dim alpha_cr As Double
        Dim failureN As Boolean, failureMy As Boolean, failureMz As Boolean
        Dim Nfiy As Double, Mply As Double, Mplz As Double

        alpha_cr = 0.65 * Math.Sqrt(235 * MPa_units / Profile.fy20)

        If LTB And considerFactorF Then
            CalcFactorF()
        Else
            factorF = 1
        End If

        Dim u As Double, u1 As Double
        Dim error_mm As String

        ' Without LTB, u1 stays 0, so the flexural value governs whenever it is positive.
        u = 0
        u1 = 0

        failureN = False : failureMy = False : failureMz = False

        Ncry = Math.PI ^ 2 * Profile.E * Profile.Iny / lfiy ^ 2
        Ncrz = Math.PI ^ 2 * Profile.E * Profile.Inz / lfiz ^ 2

        lambda_z = Math.Sqrt(Profile.A * Profile.fy20 / Ncrz)
        lambda_y = Math.Sqrt(Profile.A * Profile.fy20 / Ncry)

        fi_z = 0.5 * (1 + alpha_cr * lambda_z + lambda_z ^ 2)
        fi_y = 0.5 * (1 + alpha_cr * lambda_y + lambda_y ^ 2)

        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_z ^ 2))
        chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_y ^ 2))

        Select Case Axis
            Case AxisEnum.MajorAxis
                chi = chi_y
            Case AxisEnum.MinorAxis
                chi = chi_z
            Case Else
                chi = Math.Min(chi_z, chi_y)
        End Select

        'IF NED > AXIAL RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Nfiy = chi * Profile.A * kfy(20, False) * Profile.fy20 / gamaM0

        'IF MYED > MAJOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mply = Profile.Wply * kfy(20, False) * Profile.fy20 / gamaM0

        'IF MZED > MINOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mplz = Profile.Wplz * kfy(20, False) * Profile.fy20 / gamaM0

        If LTB Then

            ' The room-temperature check uses the lateral-torsional y resistance, exactly as in
            ' NMclasse12.
            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wply / Mcr)

            fi_lt = 0.5 * (1 + alpha_cr * lambda_lt + lambda_lt ^ 2)
            chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_lt ^ 2)))
            Mply = chi_lt * Profile.Wply * kfy(20, False) * Profile.fy20 / gamaM0

        End If

        If Ned > Nfiy * gamaM0 / gamaMfi Then
            failureN = True
        End If

        If Not Medy = 0 And Medy > Mply * gamaM0 / gamaMfi Then
            failureMy = True
        End If

        If Not Medz = 0 And Medz > Mplz * gamaM0 / gamaMfi Then
            failureMz = True
        End If

        ' An overrun at room temperature raises error 1017 here too, before any
        ' temperature-dependent value is computed.
        If Not CheckFailure(failureN, failureMy, failureMz, Nfiy * gamaM0 / gamaMfi, Mply * gamaM0 / gamaMfi, Mplz * gamaM0 / gamaMfi, LTB) Then
            Exit Function
        End If

        'AXIS RESISTANCE
        lambda_zt = lambda_z * Math.Sqrt(kfy(temperature, False) / kE(temperature))
        ' All temperature-dependent quantities are taken once at the requested temperature.
        lambda_yt = lambda_y * Math.Sqrt(kfy(temperature, False) / kE(temperature))

        fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
        fi_y = 0.5 * (1 + alpha_cr * lambda_yt + lambda_yt ^ 2)

        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))
        chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_yt ^ 2))

        Select Case Axis
            Case AxisEnum.MajorAxis
                chi = chi_y
            Case AxisEnum.MinorAxis
                chi = chi_z
            Case Else
                chi = Math.Min(chi_z, chi_y)
        End Select

        'TO CALCULATE Ky
        If lambda_y > 1.1 Then
            uy = (2 * betaMy - 5) * (1.1 * Math.Sqrt(kfy(temperature, False) / kE(temperature))) + 0.44 * betaMy + 0.29                                    ' EQ. B.3
        Else
            uy = (2 * betaMy - 5) * lambda_yt + 0.44 * betaMy + 0.29                                    ' EQ. B.3
        End If

        If uy > 0.8 Then uy = 0.8

        ky = 1 - (uy * Ned) / (chi_y * Profile.A * kfy(temperature, False) * Profile.fy20 / gamaMfi)                ' EQ. B.1
        If ky > 3 Then ky = 3

        '*** Kzz
        uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29                                  ' EQ. B.4
        If uz > 0.8 Then uz = 0.8

        kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(temperature, False) * Profile.fy20 / gamaMfi)              ' EQ. B.2
        If kzz > 3 Then kzz = 3

        'INTERACTION FORMULA
        If Not Medy = 0 And Not Medz = 0 Then
            ' The sum times gamaMfi is divided by kfy at the requested temperature, so the result
            ' is a utilisation checked against 1. A sum of 0.3 with gamaMfi = 1 and kfy = 0.6
            ' gives u = 0.5.
            u = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wply * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * (gamaMfi / kfy(temperature, False))                   ' EQ. 4.21
        ElseIf Not Medy = 0 Then
            u = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wply * Profile.fy20)) * (gamaMfi / kfy(temperature, False))
        ElseIf Not Medz = 0 Then
            u = (Ned / (chi * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * (gamaMfi / kfy(temperature, False))
        End If

        If LTB Then

            ' The lateral-torsional form recomputes chi_z and kzz at the same temperature with the
            ' same formulas, so kzz keeps the value computed above.
            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wply / Mcr)
            lambda_ltt = lambda_lt * Math.Sqrt(kfy(temperature, False) / kE(temperature))

            fi_lt = 0.5 * (1 + alpha_cr * lambda_ltt + lambda_ltt ^ 2)
            chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

            lambda_zt = lambda_z * Math.Sqrt(kfy(temperature, False) / kE(temperature))
            fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
            chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))

            uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29                                  ' EQ. B.4
            If uz > 0.8 Then uz = 0.8

            kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(temperature, False) * Profile.fy20 / gamaMfi)              ' EQ. B.2
            If kzz > 3 Then kzz = 3

            u_lt = 0.15 * lambda_zt * betaMlt - 0.15                            ' EQ. B.5
            If u_lt > 0.9 Then u_lt = 0.9

            k_lt = 1 - (u_lt * Ned) / (chi_z * Profile.A * kfy(temperature, False) * Profile.fy20 / gamaMfi)          ' EQ. B.3
            If k_lt > 1 Then k_lt = 1

            'INTERACTION FORMULA
            If Not Medy = 0 And Not Medz = 0 Then
                u1 = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wply * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * (gamaMfi / kfy(temperature, False))           ' EQ. 4.21
            ElseIf Not Medy = 0 Then
                u1 = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wply * Profile.fy20)) * (gamaMfi / kfy(temperature, False))
            ElseIf Not Medz = 0 Then
                u1 = (Ned / (chi_z * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wplz * Profile.fy20)) * (gamaMfi / kfy(temperature, False))
            End If

        End If


        ' The larger of u and u1 governs, and u0 receives it. On a tie, including both being 0
        ' when no moment is present, the lateral-torsional branch and formula b are reported.
        If u > u1 Then

            u0 = u

            ' valid is False only above 1. message2 shows the utilisation to three decimals
            ' against 1.0.
            If u > 1 Then

                error_mm = T.T("The interaction formula is not verified!") + " (Eq. 4.21 a), EN 1993-1-2)"
                ReductionFactorNMclasse12.message2 = FormatarNum(u, 3) & " > 1.0"
                ReductionFactorNMclasse12.valid = False
                ReductionFactorNMclasse12.u0 = u
                ReductionFactorNMclasse12.message = error_mm

            Else

                error_mm = T.T("The interaction formula is verified!") + " (Eq. 4.21 a), EN 1993-1-2)"
                ReductionFactorNMclasse12.message2 = FormatarNum(u, 3) & " < 1.0"
                ReductionFactorNMclasse12.valid = True
                ReductionFactorNMclasse12.u0 = u
                ReductionFactorNMclasse12.message = error_mm

            End If

        Else

            u0 = u1

            If u1 > 1 Then

                error_mm = T.T("The interaction formula is not verified! (Eq. 4.21 b), EN 1993-1-2)")
                ReductionFactorNMclasse12.message2 = FormatarNum(u1, 3) & " > 1.0"
                ReductionFactorNMclasse12.valid = False
                ReductionFactorNMclasse12.u0 = u1
                ReductionFactorNMclasse12.message = error_mm

            Else

                error_mm = T.T("The interaction formula is verified!") + " (Eq. 4.21 b), EN 1993-1-2)"
                ReductionFactorNMclasse12.message2 = FormatarNum(u1, 3) & " < 1.0"
                ReductionFactorNMclasse12.valid = True
                ReductionFactorNMclasse12.u0 = u1
                ReductionFactorNMclasse12.message = error_mm

            End If
        End If

        Return ReductionFactorNMclasse12

    End Function

    Function ReductionFactorNMclasse3(ByVal Axis As AxisEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal lfiy As Double, ByVal lfiz As Double, ByVal betaMy As Double, ByVal betaMz As Double, ByVal temperature As Double, ByVal LTB As Boolean, ByVal Mcr As Double, ByVal betaMlt As Double, ByVal Medlt As Double) As DevolverResultados

        ' Class 3/4 counterpart evaluated once at the given temperature. It uses elastic moduli,
        ' kfy with isClass4, and the class 4 LTB curve and uy cap options of NMclasse3.
        ReductionFactorNMclasse3.u0 = 0
        ReductionFactorNMclasse3.message = ""

        Dim alpha_cr As Double
        Dim failureN As Boolean, failureMy As Boolean, failureMz As Boolean
        Dim Nfiy As Double, Mply As Double, Mplz As Double

        Dim u As Double, u1 As Double
        Dim error_mm As String

        u = 0
        u1 = 0

        ' As in NMclasse3, class 4 follows the Axis argument and replaces the caller's isClass4.
        If (Axis = AxisEnum.MajorAxis And Profile.classeNMy(Ned) = 4) Or (Axis = AxisEnum.MinorAxis And Profile.classeNMz(Ned) = 4) Or (Axis = AxisEnum.MajorAndMinorAxis And (Profile.classeNMy(Ned) = 4 Or Profile.classeNMz(Ned) = 4)) Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        s = Profile.Wy / Profile.Wyorig

        If My.Settings.HowToCalculateLTB = 1 And isClass4 And LTB Then

            ' The first satisfied condition wins: s > 0.9 gives L1, s > 0.8 gives L2, and anything
            ' else gives L3.
            Select Case True
                Case (s > 0.9)
                    alpha_cr = 1.25 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                    LTB_Curve = "L1"
                Case (s > 0.8)
                    alpha_cr = 1 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                    LTB_Curve = "L2"
                Case Else
                    alpha_cr = 0.75 * Math.Sqrt(235 * MPa_units / Profile.fy20)
                    LTB_Curve = "L3"
            End Select

        Else

            alpha_cr = 0.65 * Math.Sqrt(235 * MPa_units / Profile.fy20)

        End If

        If LTB And considerFactorF Then
            CalcFactorF()
        Else
            factorF = 1
        End If

        failureN = False : failureMy = False : failureMz = False

        Ncry = Math.PI ^ 2 * Profile.E * Profile.Iny / lfiy ^ 2
        Ncrz = Math.PI ^ 2 * Profile.E * Profile.Inz / lfiz ^ 2

        lambda_z = Math.Sqrt(Profile.A * Profile.fy20 / Ncrz)
        lambda_y = Math.Sqrt(Profile.A * Profile.fy20 / Ncry)

        fi_z = 0.5 * (1 + alpha_cr * lambda_z + lambda_z ^ 2)
        fi_y = 0.5 * (1 + alpha_cr * lambda_y + lambda_y ^ 2)

        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_z ^ 2))
        chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_y ^ 2))

        Select Case Axis
            Case AxisEnum.MajorAxis
                chi = chi_y
            Case AxisEnum.MinorAxis
                chi = chi_z
            Case Else
                chi = Math.Min(chi_z, chi_y)
        End Select

        'IF NED > AXIAL RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Nfiy = chi * Profile.A * kfy(20, isClass4) * Profile.fy20 / gamaM0

        'IF MYED > MAJOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mply = Profile.Wy * kfy(20, isClass4) * Profile.fy20 / gamaM0

        'IF MZED > MINOR-AXIS MOMENT RESISTANCE, IT REACHES IMMEDIATELLY TEMPERATURE 'tNM'
        Mplz = Profile.Wz * kfy(20, isClass4) * Profile.fy20 / gamaM0

        If LTB Then
            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wy / Mcr)

            ' HowToCalculateLTB = 0 and the final fall-through both use the unshifted curve. Only
            ' option 1 with a class 4 section subtracts 0.2 from the slenderness in the
            ' imperfection term.
            If My.Settings.HowToCalculateLTB = 0 Then
                fi_lt = 0.5 * (1 + alpha_cr * lambda_lt + lambda_lt ^ 2)

            ElseIf My.Settings.HowToCalculateLTB = 1 And isClass4 Then
                fi_lt = 0.5 * (1 + alpha_cr * (lambda_lt - 0.2) + lambda_lt ^ 2)          ' EQ. 37 OF 20.0 RCA

            Else
                fi_lt = 0.5 * (1 + alpha_cr * lambda_lt + lambda_lt ^ 2)
            End If

            chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_lt ^ 2)))
            Mply = chi_lt * Profile.Wy * kfy(20, isClass4) * Profile.fy20 / gamaM0
        End If

        If Ned > Nfiy * gamaM0 / gamaMfi Then
            failureN = True
        End If

        If Not Medy = 0 And Medy > Mply * gamaM0 / gamaMfi Then
            failureMy = True
        End If

        If Not Medz = 0 And Medz > Mplz * gamaM0 / gamaMfi Then
            failureMz = True
        End If

        If Not CheckFailure(failureN, failureMy, failureMz, Nfiy * gamaM0 / gamaMfi, Mply * gamaM0 / gamaMfi, Mplz * gamaM0 / gamaMfi, LTB) Then
            Exit Function
        End If

        'AXIS RESISTANCE
        lambda_zt = lambda_z * Math.Sqrt(kfy(temperature, isClass4) / kE(temperature))
        lambda_yt = lambda_y * Math.Sqrt(kfy(temperature, isClass4) / kE(temperature))

        fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
        fi_y = 0.5 * (1 + alpha_cr * lambda_yt + lambda_yt ^ 2)

        chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))
        chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_yt ^ 2))

        Select Case Axis
            Case AxisEnum.MajorAxis
                chi = chi_y
            Case AxisEnum.MinorAxis
                chi = chi_z
            Case Else
                chi = Math.Min(chi_z, chi_y)
        End Select

        If lambda_y > 1.1 Then
            uy = (2 * betaMy - 5) * (1.1 * Math.Sqrt(kfy(temperature, isClass4) / kE(temperature))) + 0.44 * betaMy + 0.29
        Else
            uy = (2 * betaMy - 5) * lambda_yt + 0.44 * betaMy + 0.29
        End If

        ' Same uy caps as in NMclasse3: 0.2 under the class 4 option, 0.8 otherwise.
        If My.Settings.HowToCalculateUy = 1 And isClass4 Then
            If uy > 0.2 Then uy = 0.2
        Else
            If uy > 0.8 Then uy = 0.8
        End If

        ky = 1 - (uy * Ned) / (chi_y * Profile.A * kfy(temperature, isClass4) * Profile.fy20 / gamaMfi)
        If ky > 3 Then ky = 3

        '***kzz
        uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29
        If uz > 0.8 Then uz = 0.8

        kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(temperature, isClass4) * Profile.fy20 / gamaMfi)
        If kzz > 3 Then kzz = 3


        'INTERACTION FORMULA
        If Not Medy = 0 And Not Medz = 0 Then
            ' Elastic moduli replace the plastic ones. Dividing by kfy at the requested
            ' temperature gives a utilisation checked against 1.
            u = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wy * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * (gamaMfi / kfy(temperature, isClass4))                   ' EDQ. 4.21
        ElseIf Not Medy = 0 Then
            u = (Ned / (chi * Profile.A * Profile.fy20) + ky * Medy / (Profile.Wy * Profile.fy20)) * (gamaMfi / kfy(temperature, isClass4))       ' EDQ. 4.21
        ElseIf Not Medz = 0 Then
            u = (Ned / (chi * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * (gamaMfi / kfy(temperature, isClass4))       ' EDQ. 4.21
        End If

        If LTB Then

            lambda_lt = Math.Sqrt(Profile.fy20 * Profile.Wy / Mcr)
            ' lambda_lt is scaled to the requested temperature with the class-dependent kfy before
            ' the curve option is applied.
            lambda_ltt = lambda_lt * Math.Sqrt(kfy(temperature, isClass4) / kE(temperature))

            If My.Settings.HowToCalculateLTB = 0 Then
                fi_lt = 0.5 * (1 + alpha_cr * lambda_ltt + lambda_ltt ^ 2)

            ElseIf My.Settings.HowToCalculateLTB = 1 And isClass4 Then
                fi_lt = 0.5 * (1 + alpha_cr * (lambda_ltt - 0.2) + lambda_ltt ^ 2)          ' EQ. 37 OF 20.0 RCA

            Else
                fi_lt = 0.5 * (1 + alpha_cr * lambda_ltt + lambda_ltt ^ 2)
            End If

            chi_lt = Math.Min(1, 1 / factorF / (fi_lt + Math.Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

            lambda_zt = lambda_z * Math.Sqrt(kfy(temperature, isClass4) / kE(temperature))
            fi_z = 0.5 * (1 + alpha_cr * lambda_zt + lambda_zt ^ 2)
            chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))

            uz = (1.2 * betaMz - 3) * lambda_zt + 0.71 * betaMz - 0.29
            If uz > 0.8 Then uz = 0.8

            kzz = 1 - (uz * Ned) / (chi_z * Profile.A * kfy(temperature, isClass4) * Profile.fy20 / gamaMfi)
            If kzz > 3 Then kzz = 3

            u_lt = 0.15 * lambda_zt * betaMlt - 0.15                            ' EQ. B.5
            If u_lt > 0.9 Then u_lt = 0.9

            k_lt = 1 - (u_lt * Ned) / (chi_z * Profile.A * kfy(temperature, isClass4) * Profile.fy20 / gamaMfi)          ' EQ. B.3
            If k_lt > 1 Then k_lt = 1

            'INTERACTION FORMULA
            If Not Medy = 0 And Not Medz = 0 Then
                u1 = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wy * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * (gamaMfi / kfy(temperature, isClass4))           ' EDQ. 4.21
            ElseIf Not Medy = 0 Then
                u1 = (Ned / (chi_z * Profile.A * Profile.fy20) + k_lt * Medlt / (chi_lt * Profile.Wy * Profile.fy20)) * (gamaMfi / kfy(temperature, isClass4))   ' EDQ. 4.21
            ElseIf Not Medz = 0 Then
                u1 = (Ned / (chi_z * Profile.A * Profile.fy20) + kzz * Medz / (Profile.Wz * Profile.fy20)) * (gamaMfi / kfy(temperature, isClass4))           ' EDQ. 4.21
            End If

        End If


        ' As in the class 1/2 routine, the larger value governs, and ties go to formula d.
        If u > u1 Then

            u0 = u

            If u > 1 Then

                error_mm = T.T("The interaction formula is not verified!") + " (Eq. 4.21 c), EN 1993-1-2)"
                ReductionFactorNMclasse3.message2 = FormatarNum(u, 3) & " > 1.0"
                ReductionFactorNMclasse3.valid = False
                ReductionFactorNMclasse3.u0 = u
                ReductionFactorNMclasse3.message = error_mm

            Else

                error_mm = T.T("The interaction formula is verified!") + " (Eq. 4.21 c), EN 1993-1-2)"
                ReductionFactorNMclasse3.message2 = FormatarNum(u, 3) & " < 1.0"
                ReductionFactorNMclasse3.valid = True
                ReductionFactorNMclasse3.u0 = u
                ReductionFactorNMclasse3.message = error_mm

            End If

        Else

            u0 = u1

            If u1 > 1 Then

                error_mm = T.T("The interaction formula is not verified!") + " (Eq. 4.21 d), EN 1993-1-2)"
                ReductionFactorNMclasse3.message2 = FormatarNum(u1, 3) & " > 1.0"
                ReductionFactorNMclasse3.valid = False
                ReductionFactorNMclasse3.u0 = u1
                ReductionFactorNMclasse3.message = error_mm

            Else

                error_mm = T.T("The interaction formula is verified!") + " (Eq. 4.21 d), EN 1993-1-2)"
                ReductionFactorNMclasse3.message2 = FormatarNum(u1, 3) & " < 1.0"
                ReductionFactorNMclasse3.valid = True
                ReductionFactorNMclasse3.u0 = u1
                ReductionFactorNMclasse3.message = error_mm

            End If
        End If

        Return ReductionFactorNMclasse3

    End Function

    Private Function CheckFailure(ByVal failureN As Boolean, ByVal failureMy As Boolean, ByVal failureMz As Boolean, ByVal Nfi0Rd As Double, ByVal Myfi0Rd As Double, ByVal Mzfi0Rd As Double, ByVal LTB As Boolean) As Boolean

        ' Collects one paragraph per exceeded resistance, separated by blank lines, and appends
        ' advice. Any message raises error 1017; only an empty message returns True, so a False
        ' return never reaches the caller.
        CheckFailure = False
        Dim message As String = ""

        If failureN Then
            ' The factors 0.001 here and 0.000001 below convert to the kN and kNm shown in the
            ' text, so forces are taken in N and moments in N·mm.
            message = T.T("The axial load is higher than the resistance axial load for time t=0 (=%0 kN), from clause 4.2.3 of EN 1993-1-2.", FormatarNum(Nfi0Rd * 0.001, 3))
        End If

        If failureMy Then

            If Not message = "" Then message += vbCr & vbCr

            ' The y-axis wording names lateral torsional buckling when LTB is set, since the y
            ' resistance passed in then includes chi_lt.
            If LTB Then
                message += T.T("The design moment about the y-y axis is higher than the design lateral torsional buckling resistance moment at room temperature (=%0 kNm) according to EN 1993-1-2.", FormatarNum(Myfi0Rd * 0.000001, 3))
            Else
                message += T.T("The design moment about the y-y axis is higher than the design resistance moment at room temperature (=%0 kNm) according to EN 1993-1-2.", FormatarNum(Myfi0Rd * 0.000001, 3))
            End If

        End If

        If failureMz Then
            If Not message = "" Then message += vbCr & vbCr
            message += T.T("The design moment about the z-z axis is higher than the design resistance moment at room temperature (=%0 kNm) according to EN 1993-1-2.", FormatarNum(Mzfi0Rd * 0.000001, 3))
        End If

        If Not message = "" Then
            message += vbCr & vbCr & T.T("Select another profile or take another yield strength.")
            Err.Raise(1017, , message)
        Else
            CheckFailure = True
        End If


    End Function

End Class
