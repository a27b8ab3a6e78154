' Computes, for a cross-section in fire, either the critical temperature or the strength reduction
' factor for a given mix of axial force, bending moments and shear forces. CriticalTemperature and
' ReductionFactor sort the non-zero actions into one of four cases and route each to its own
' routine: M for bending alone, NM for axial force with bending, and MV or NMV for the rest. M
' finds a critical reduction factor by a narrowing stepwise search and passes it to tempcrit. NM
' instead raises the temperature from 20 in 0.1 steps until the utilization reaches 1, using the
' private R_NM_3 and R_NM_12 helpers on its non-tension path. The routines share the profile, the
' inherited u0 and the globals mdlGlobal.isClass4 and mdlGlobal.classe, which they set before the
' class 4 properties, kfy and tempcrit read them.
Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

    ''' <summary>
    ''' Bending-with-shear and bending helpers, both built in the constructor from the same profile
    ''' after it has been calculated.
    ''' </summary>
    Private Shear As clsBendigShear
    Private Bending As clsBending
    Private ShearAffect_y As Boolean
    Private ShearAffect_z As Boolean
    Private temp_MomFails_y As Boolean
    Private temp_VFails_y As Boolean
    Private temp_MomFails_z As Boolean
    Private temp_VFails_z As Boolean

    Public Sub New(ByVal TheProfile As clsSection)

        Profile = TheProfile
        ' Calculate runs before the helpers are constructed, so they receive a profile whose
        ' derived properties are already filled in.
        Me.Profile.Calculate()

        Me.Shear = New clsBendigShear(Me.Profile)
        Me.Bending = New clsBending(Me.Profile)

        ' The global kfy_calc picks the evaluation mode: exactly zero selects interpolation, and
        ' any other value selects the expression.
        If mdlGlobal.kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.Expression
        End If

    End Sub

    Public Function CriticalTemperature(ByVal AxialForceType As AxialForceEnum, _
            ByVal Ned As Double, _
            ByVal Medy As Double, ByVal Medz As Double, _
            ByVal Vedy As Double, ByVal Vedz As Double, _
            Optional ByVal check20 As Boolean = True) As clsGeneric.DevolverResultadosCSTemp

        ' The three case flags are mutually exclusive: the first needs Ned = 0 and no shear, the
        ' second Ned <> 0 and no shear, and the third Ned = 0 with some shear, so at most one of
        ' them is true.
        Dim Ned_Solo_Compresion As Boolean = Ned = 0 And Vedy = 0 And Vedz = 0 And (Medy <> 0 Or Medz <> 0)
        Dim Medy_o_Medz_Solo_Compresion As Boolean = Vedy = 0 And Vedz = 0 And Ned <> 0 And (Medy <> 0 Or Medz <> 0)
        Dim Vedy_o_Vedz_Solo_Cortante As Boolean = Ned = 0 And (Medy <> 0 Or Medz <> 0) And (Vedy <> 0 Or Vedz <> 0)
        ' Everything outside the three named cases goes to NMV, including pure axial force, shear
        ' without any moment, all-zero actions, and axial force with both moment and shear.
        ' Example: Ned = 100 and Medy = 50 with both shears 0 goes to NM; Ned = 0, Medy = 50 and
        ' Vedz = 10 goes to MV; Ned = 100 with both moments 0 goes to NMV.
        Dim N_M_V_Resistance_Stress As Boolean = Not Ned_Solo_Compresion And _
                                                         Not Medy_o_Medz_Solo_Compresion And _
                                                         Not Vedy_o_Vedz_Solo_Cortante


        Dim res As New clsGeneric.DevolverResultadosCSTemp
        res.tc = 0
        If N_M_V_Resistance_Stress Then
            res = NMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz)
        Else
            If Medy_o_Medz_Solo_Compresion Then

                ' check20 only reaches the axial-plus-bending case; the other three routines do
                ' not take it.
                res = NM(AxialForceType, Ned, Medy, Medz, check20)
            Else
                If Ned_Solo_Compresion Then
                    res = M(Medy, Medz)
                Else
                    res = MV(Medy, Medz, Vedy, Vedz)
                End If
            End If
        End If


        CriticalTemperature = res

    End Function


    Public Function ReductionFactor(ByVal AxialForceType As AxialForceEnum, _
            ByVal Ned As Double, _
            ByVal Medy As Double, ByVal Medz As Double, _
            ByVal Vedy As Double, ByVal Vedz As Double, _
            ByVal temperature As Double, Optional ByVal check20 As Boolean = True) As clsGeneric.DevolverResultados

        ' Same classification as CriticalTemperature, so any given set of actions lands in the
        ' matching ReductionFactor_ routine, each of which also receives the temperature.
        Dim Ned_Solo_Compresion As Boolean = Ned = 0 And Vedy = 0 And Vedz = 0 And (Medy <> 0 Or Medz <> 0)
        Dim Medy_o_Medz_Solo_Compresion As Boolean = Vedy = 0 And Vedz = 0 And Ned <> 0 And (Medy <> 0 Or Medz <> 0)
        Dim Vedy_o_Vedz_Solo_Cortante As Boolean = Ned = 0 And (Medy <> 0 Or Medz <> 0) And (Vedy <> 0 Or Vedz <> 0)
        Dim N_M_V_Resistance_Stress As Boolean = Not Ned_Solo_Compresion And _
                                                         Not Medy_o_Medz_Solo_Compresion And _
                                                         Not Vedy_o_Vedz_Solo_Cortante


        Dim res As New clsGeneric.DevolverResultados
        res.u0 = 0
        res.message = ""
        If N_M_V_Resistance_Stress Then
            res = ReductionFactor_NMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, temperature)
        Else
            If Medy_o_Medz_Solo_Compresion Then

                res = ReductionFactor_NM(AxialForceType, Ned, Medy, Medz, temperature, check20)
            Else
                If Ned_Solo_Compresion Then
                    res = ReductionFactor_M(Medy, Medz, temperature)
                Else
                    res = ReductionFactor_MV(Medy, Medz, Vedy, Vedz, temperature)
                End If
            End If
        End If

        ReductionFactor = res

    End Function


    ''' <summary>
    ''' Critical temperature for bending with no axial force or shear. The class of each axis that
    ''' carries a non-zero moment chooses between a linear elastic check (class 3 or 4) and an
    ''' iterative plastic search (class 1 or 2). An axis with zero moment is ignored in both class
    ''' tests.
    ''' </summary>
    Public Function M(ByVal Medy As Double, ByVal Medz As Double) As clsGeneric.DevolverResultadosCSTemp

        Dim result As New clsGeneric.DevolverResultadosCSTemp
        result.tc = 0

        Dim message As String

        Dim u As Double

        ' A class 4 result on any loaded axis sets the global flag and loads the class 4
        ' properties before checkM and the resistances below read the profile.
        If (Medy <> 0 And Profile.classeMy() = 4) Or (Medz <> 0 And Profile.classeMz() = 4) Then
            mdlGlobal.isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)

        Else
            mdlGlobal.isClass4 = False
        End If


        Me.checkM(Medy, Medz, 20)

        If (Profile.classeMy() >= 3 And Medy <> 0) Or (Profile.classeMz() >= 3 And Medz <> 0) Then

            ' Clase 3

            Dim My_rd As Double, Mz_rd As Double, uy As Double, _
            uz As Double

            ' Elastic resistances use only the fire partial factor gamaMfi, with no temperature
            ' reduction, so this utilization is the one at 20 degrees.
            My_rd = Profile.Wy * Profile.fy20 / mdlGlobal.gamaMfi

            Mz_rd = Profile.Wz * Profile.fy20 / mdlGlobal.gamaMfi


            uy = ((Medy / My_rd))
            uz = ((Medz / Mz_rd))


            ' Linear sum of both axis ratios. Example: Medy = 60 with My_rd = 200 and Medz = 0
            ' gives u = 0.3 + 0 = 0.3.
            u = uy + uz
            ' A utilization above 1 means the section already fails at time zero, so error 1033 is
            ' raised and no temperature is returned.
            If u > 1 Then
                message = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1033, , message)

            End If

            ' The 20-degree utilization itself is stored in u0 and passed to tempcrit together
            ' with the class 4 flag; its return becomes result.tc.
            Me.u0 = u

            result.tc = Me.tempcrit(Me.u0, isClass4)


        Else


            ' Clase 1, 2

            Dim toleran As Double, colFor As Double
            Dim kfy0 As Double
            toleran = 0.01
            ' Flange-based area fraction, capped at 0.5. Example: A = 100, b = 10, tf = 2 gives
            ' (100 - 40) / 100 = 0.6, which is capped to 0.5; with b = 20 it gives 0.2.
            colFor = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)

            Dim My_pl_Rd As Double, _
            Mz_pl_Rd As Double, mufi As Double, _
            NRd As Double

            ' These 20-degree resistances are later multiplied by kfy0 * gamaM0 / gamaMfi, so
            ' gamaM0 cancels and each becomes a fire resistance scaled by the trial reduction
            ' factor.
            NRd = Profile.A * Profile.fy20 / mdlGlobal.gamaM0

            My_pl_Rd = (Profile.Wply * Profile.fy20 / mdlGlobal.gamaM0)
            Mz_pl_Rd = (Profile.Wplz * Profile.fy20 / mdlGlobal.gamaM0)
            ' The search starts from kfy at 20 degrees with a step of 0.1; u starts at 1 so that
            ' the first pass does not shrink the step.
            kfy0 = kfy(20, False) ' Kfy evaluado para la temperatura 20
            mufi = 0.1
            u = 1
            Dim ancho As Double
            ancho = Profile.h - (2 * Profile.tf)

            Dim Axialfza As String
            Axialfza = T.T("Other")

            Dim Contador As Integer
            Contador = 0

            Dim n As Double, _
            kk_y As Double, kk_z As Double, My0_Rk As Double, _
            Ay_w As Double, My_Rd As Double, Mz0_Rk As Double, _
            az_w As Double, Mz_Rd As Double, _
            Aeff_tweb As Double, Aeff_web As Double

            Do


                ' The small constant toleran (0.01) stands in for the axial force here, divided by
                ' the fire axial resistance kfy0 * A * fy20 / gamaMfi. n therefore stays tiny, and
                ' the axial reductions below have almost no effect.
                n = toleran / (kfy0 * NRd * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)

                ' Hollow sections: each plastic moment is reduced by (1 - n) / (1 - 0.5 * a) and
                ' capped at its unreduced value. TextRes reports the axial effect whenever the
                ' reduced value governs on either axis.
                If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                    Aeff_tweb = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)
                    Aeff_web = Math.Min(((Profile.A - (2 * Profile.h * Profile.tw)) / Profile.A), 0.5)

                    My0_Rk = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * Aeff_tweb)))
                    Ay_w = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi

                    My_Rd = Math.Min(My0_Rk, Ay_w)

                    Mz0_Rk = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * Aeff_web)))
                    az_w = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi

                    Mz_Rd = Math.Min(Mz0_Rk, az_w)

                    If My_Rd = My0_Rk Or Mz_Rd = Mz0_Rk Then
                        result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                    Else
                        result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                    End If

                    ' Circular sections override this. Both axes use My_pl_Rd times (1 - n^1.7)
                    ' with exponents 2. Example: n = 0.5 gives 0.5^1.7 ≈ 0.308, so the factor is ≈
                    ' 0.692.
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        My_Rd = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * (1 - (n ^ 1.7))
                        Mz_Rd = My_Rd
                        kk_y = 2
                        kk_z = 2

                        result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                    Else
                        ' Other hollow sections use one exponent for both axes. Example: n = 0.5
                        ' gives 1.66 / (1 - 1.13 * 0.25) = 1.66 / 0.7175 ≈ 2.31; the Min caps it
                        ' at 6.
                        kk_y = Math.Min(1.66 / (1 - (1.13 * (n ^ 2))), 6)
                        kk_z = kk_y

                    End If
                Else
                    result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                    colFor = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)

                    ' The y moment stays unreduced when the axial force is within both the
                    ' quarter-squash and half-web limits, or when the reduction factor is not
                    ' below 1; otherwise the smaller reduced value is used.
                    If (toleran <= 0.25 * NRd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi And toleran <= 0.5 * ancho * Profile.tw * kfy0 * Profile.fy20 / mdlGlobal.gamaMfi) Or ((1 - n) / (1 - (0.5 * colFor)) >= 1) Then
                        My_Rd = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
                    Else

                        My_Rd = Math.Min(My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * colFor))), My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)
                        result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                    End If

                    ' The z moment is reduced only when the axial force exceeds the web capacity
                    ' and n exceeds colFor. Example: n = 0.7 and colFor = 0.5 give 1 - (0.2 /
                    ' 0.5)^2 = 0.84.
                    If toleran <= ancho * Profile.tw * Profile.fy20 * kfy0 / mdlGlobal.gamaMfi Then
                        Mz_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
                    Else
                        If n <= colFor Then
                            Mz_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
                        Else
                            Mz_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * (1 - (((n - colFor) / (1 - colFor)) ^ 2))
                            result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        End If
                    End If

                    kk_y = 2
                    ' Example: n = 0.3 gives kk_z = 1.5, while n = 0.1 gives 5 * 0.1 = 0.5, which
                    ' is raised to 1.
                    kk_z = Math.Max(5 * n, 1)
                End If


                ' This reads u from the previous pass. Each pass that ended in failure shrinks the
                ' step tenfold before the next move, so the steps narrow through 0.1, 0.01, 0.001
                ' and so on.
                If u < 0 Then
                    mufi = mufi / 10
                End If
                ' With only one moment present, that axis becomes linear. Example: Medy = 0 makes
                ' the sum Medz / Mz_Rd to the power 1, plus 0.
                If Medy = 0 Then kk_z = 1
                If Medz = 0 Then kk_y = 1

                ' The interaction sum is multiplied by kfy0, so u = kfy0 * (1 - sum). u is
                ' positive while the section holds at this trial factor and zero or negative once
                ' it fails.
                Me.u0 = ((Medz / Mz_Rd) ^ kk_z + ((Medy / My_Rd) ^ kk_y)) * kfy0
                u = kfy0 - Me.u0

                ' Negative resistances, a sum of 1 or more, and a NaN result (which fails u > 0)
                ' are all forced to -1 as a plain failure signal.
                If Mz_Rd < 0 Or My_Rd < 0 Or Not (u > 0) Then
                    u = -1
                End If


                ' A failure moves kfy0 back up one step, and a pass that holds moves it down.
                ' Example: starting from 1.0, the search holds down to 0.6, fails at 0.5, returns
                ' to 0.6 with step 0.01, then descends 0.59, 0.58 and so on.
                If u < 0 Then
                    kfy0 = kfy0 + mufi
                Else
                    If u > 0.000001 Then
                        kfy0 = kfy0 - mufi
                    End If
                End If

                Contador = Contador + 1
            Loop Until (Math.Abs(u) < 0.000001) Or (Contador > 10000)

            ' A critical factor above 1 is handled as failure at time zero, with the same error
            ' 1033 as the elastic branch.
            If kfy0 > 1 Then
                message = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1033, , message)

            End If

            ' The found factor becomes u0 and goes to tempcrit with the class 4 flag off, since
            ' this branch covers classes 1 and 2 only.
            Me.u0 = kfy0

            result.tc = Me.tempcrit(Me.u0, False)

        End If


        M = result

    End Function


    ''' <summary>
    ''' Critical temperature for axial force with bending and no shear. Tension and the other axial
    ''' types take separate paths. Every path scans temperatures from 20 to below 1200 in 0.1 steps,
    ''' stops at the first step whose utilization reaches 1, and returns the step before it.
    ''' </summary>
    Public Function NM(ByVal AxialForceType As AxialForceEnum, _
            ByVal Ned As Double, _
            ByVal Medy As Double, ByVal Medz As Double, _
            ByVal check20 As Boolean) As clsGeneric.DevolverResultadosCSTemp

        Dim result As New clsGeneric.DevolverResultadosCSTemp
        result.tc = 0
        result.TextRes = ""

        If AxialForceType = AxialForceEnum.Tension Then

            ' Inside the tension branch only the classeFTy and classeFTz terms can match, so the
            ' tension class of each loaded axis decides both this test and the class 3 test below.
            If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 4) _
                    Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) _
                    Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 4) _
                    Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4) Then

                mdlGlobal.isClass4 = True

                Profile.Class4_Properties(Profile.SectionClass)
            Else
                mdlGlobal.isClass4 = False

            End If


            checkNM(AxialForceType, Ned, Medy, Medz, 20, check20)


            If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) >= 3) _
                    Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) >= 3) _
                    Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) >= 3) _
                    Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) >= 3) Then

                ' clases 3

                Dim tc0 As Double
                Dim u0 As Double, NRd As Double, My_rd As Double
                Dim Mz_rd As Double

                ' Examples: a first failure at 550.3 returns 550.2. With check20 off, a failure
                ' already at 20 returns 19.9. If 1 is never reached, result.tc keeps the last
                ' value the loop assigned.
                For tc0 = 20 To 1200 - 1 Step 0.1

                    result.tc = tc0

                    ' kfy is read with the class 4 flag at every step, so the reduction can differ
                    ' for class 4 sections.
                    NRd = Profile.A * (kfy(result.tc, mdlGlobal.isClass4) * Profile.fy20 / mdlGlobal.gamaMfi)

                    If AxialForceType = AxialForceEnum.Tension Then
                        ' For tension, NRd is rescaled by Aorig / A, so the axial resistance rests
                        ' on Aorig rather than on the area held in A.
                        NRd = NRd * (Profile.Aorig / Profile.A)

                    End If


                    My_rd = Profile.Wy * (kfy(result.tc, mdlGlobal.isClass4) * Profile.fy20 / mdlGlobal.gamaMfi)

                    Mz_rd = Profile.Wz * (kfy(result.tc, mdlGlobal.isClass4) * Profile.fy20 / mdlGlobal.gamaMfi)


                    u0 = (Ned / NRd) + (Medy / My_rd) + (Medz / Mz_rd)

                    If check20 Then

                        ' The time-zero check runs only on the first step, the only one where tc
                        ' is exactly 20.
                        If result.tc = 20 Then
                            If u0 > 1 Then
                                mdlGlobal.message = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                                mdlGlobal.message = mdlGlobal.message & vbCr & mdlGlobal.T.T("is greater than the yield strength for time t=0.")
                                mdlGlobal.message = mdlGlobal.message & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
                                Err.Raise(1033, , mdlGlobal.message)

                            End If

                        End If

                    End If

                    result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    ' The test is >= while the 20-degree check uses >, so a utilization of exactly
                    ' 1 at 20 raises no error but returns 19.9.
                    If u0 >= 1 Then
                        result.tc = result.tc - 0.1
                        Exit For

                    End If

                Next


            Else

                ' clases 1, 2
                Dim Aeff_tweb As Double
                Dim tc0 As Double, tc_y As Double, tc_z As Double
                Dim NRd As Double, My0_Rk As Double, Ay_w As Double
                Dim My_Rd As Double, Mz0_Rk As Double, az_w As Double
                Dim MZ_Rd As Double, n As Double
                Dim kk_y As Double, kk_z As Double
                Dim kfy0 As Double, colFor As Double, My_pl_Rd As Double
                Dim Mz_pl_Rd As Double, ancho As Double
                Dim message As String

                Aeff_tweb = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)
                If AxialForceType = AxialForceEnum.Tension Then
                    Aeff_tweb = Math.Min(((Profile.Aorig - (2 * Profile.b * Profile.tf)) / Profile.Aorig), 0.5)
                End If

                ' Proporciona el Nfi

                NRd = Profile.A * Profile.fy20 / mdlGlobal.gamaM0

                If AxialForceType = AxialForceEnum.Tension Then
                    NRd = NRd * (Profile.Aorig / Profile.A)

                End If


                My_pl_Rd = (Profile.Wply * Profile.fy20 / mdlGlobal.gamaM0)
                Mz_pl_Rd = (Profile.Wplz * Profile.fy20 / mdlGlobal.gamaM0)

                For tc0 = 20 To 1200 - 1 Step 0.1

                    result.tc = tc0


                    kfy0 = kfy(result.tc, False)
                    ancho = Profile.h - (2 * Profile.tf)
                    Dim Axialfza As String
                    Axialfza = T.T("Other")

                    ' n is the axial force over the fire axial resistance at this temperature. As
                    ' kfy0 falls with each step, n grows and the axial reductions strengthen.
                    n = Ned / (kfy0 * NRd * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)

                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        ' Despite their names, tc_y and tc_z are capped area fractions for the two
                        ' axes, computed from Aorig under tension.
                        tc_y = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)
                        tc_z = Math.Min(((Profile.A - (2 * Profile.h * Profile.tw)) / Profile.A), 0.5)

                        If AxialForceType = AxialForceEnum.Tension Then
                            tc_y = Math.Min(((Profile.Aorig - (2 * Profile.b * Profile.tf)) / Profile.Aorig), 0.5)
                            tc_z = Math.Min(((Profile.Aorig - (2 * Profile.h * Profile.tw)) / Profile.Aorig), 0.5)

                        End If

                        My0_Rk = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * tc_y)))
                        Ay_w = (My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)

                        My_Rd = Math.Min(My0_Rk, Ay_w)

                        Mz0_Rk = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * tc_z)))
                        az_w = (Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)

                        MZ_Rd = Math.Min(Mz0_Rk, az_w)

                        If My_Rd = My0_Rk Or MZ_Rd = Mz0_Rk Then
                            result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        If Profile.Type = clsSection.ProfileType.CHS Then
                            My_Rd = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * (1 - (n ^ 1.7))
                            MZ_Rd = My_Rd
                            kk_y = 2
                            kk_z = 2

                            result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            kk_y = Math.Min(1.66 / (1 - (1.13 * (n ^ 2))), 6)
                            kk_z = kk_y

                        End If

                    Else
                        result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                        colFor = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)
                        If AxialForceType = AxialForceEnum.Tension Then
                            colFor = Math.Min(((Profile.Aorig - (2 * Profile.b * Profile.tf)) / Profile.Aorig), 0.5)
                        End If

                        ' Same reduction rule as in M, but driven by the real Ned and by colFor
                        ' taken from Aorig under tension.
                        If (Ned <= 0.25 * NRd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi And Ned <= 0.5 * ancho * Profile.tw * kfy0 * Profile.fy20 / mdlGlobal.gamaMfi) Or ((1 - n) / (1 - (0.5 * colFor)) >= 1) Then
                            My_Rd = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
                        Else
                            My_Rd = Math.Min(My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * colFor))), My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)
                            result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        End If
                        If Ned <= ancho * Profile.tw * Profile.fy20 * kfy0 / mdlGlobal.gamaMfi Then
                            MZ_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
                        Else
                            If n <= colFor Then
                                MZ_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
                            Else
                                MZ_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * (1 - (((n - colFor) / (1 - colFor)) ^ 2))
                                result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                            End If
                        End If

                        kk_y = 2
                        kk_z = Math.Max(5 * n, 1)

                    End If


                    If Medy = 0 Then kk_z = 1
                    If Medz = 0 Then kk_y = 1

                    ' A plain interaction sum compared against 1. Unlike in M, it is not
                    ' multiplied by kfy0.
                    u0 = ((Medz / MZ_Rd) ^ kk_z) + ((Medy / My_Rd) ^ kk_y)


                    If check20 Then

                        If result.tc = 20 Then
                            If u0 > 1 Then
                                message = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                                message = message & vbCr & "is greater than the yield strength for time t=0."
                                message = message & vbCr & vbCr & "Select another profile or take another yield strength."
                                Err.Raise(1033, , message)

                            End If

                        End If

                    End If

                    If u0 >= 1 Then
                        result.tc = result.tc - 0.1
                        Exit For

                    End If

                Next

            End If

        Else

            ' Non-tension path: the section class is re-evaluated at every temperature step, so
            ' the helper used can switch between classes during the scan.
            Me.checkNM(AxialForceType, Ned, Medy, Medz, 20, check20)

            Dim R_1ytu0 As clsGeneric.DevolverResultadosCSTemp

            Dim tc0 As Double
            Dim u0 As Double

            For tc0 = 20 To 1200 - 1 Step 0.1

                result.tc = tc0

                ' If both moments were zero, none of these branches would run and mdlGlobal.classe
                ' would keep its previous value.
                If Medy <> 0 And Medz = 0 Then
                    mdlGlobal.classe = Profile.classeNMyTemp(Ned, True, result.tc, False)

                End If

                If Medz <> 0 And Medy = 0 Then
                    mdlGlobal.classe = Profile.classeNMzTemp(Ned, True, result.tc, False)

                End If

                If Medy <> 0 And Medz <> 0 Then
                    mdlGlobal.classe = Math.Max(Profile.classeNMyTemp(Ned, True, result.tc, False), Profile.classeNMzTemp(Ned, True, result.tc, False))

                End If


                ' Both helpers return the utilization ratio in their tc field, not a temperature;
                ' that ratio is what u0 compares with 1.
                If mdlGlobal.classe >= 3 Then
                    R_1ytu0 = R_NM_3(Ned, Medy, Medz, result.tc, mdlGlobal.classe, check20)
                    u0 = R_1ytu0.tc

                    R_1ytu0 = R_NM_3(Ned, Medy, Medz, result.tc, mdlGlobal.classe, check20)
                    result.TextRes = R_1ytu0.TextRes

                Else
                    R_1ytu0 = R_NM_12(Ned, Medy, Medz, result.tc, check20)
                    u0 = R_1ytu0.tc

                    R_1ytu0 = R_NM_12(Ned, Medy, Medz, result.tc, check20)
                    result.TextRes = R_1ytu0.TextRes

                End If

                ' infclasse records the class at the last temperature step evaluated.
                result.infclasse = mdlGlobal.classe

                If u0 >= 1 Then
                    result.tc = result.tc - 0.1
                    Exit For

                End If


            Next

        End If

        NM = result

    End Function

    ''' <summary>
    ''' Linear elastic utilization at one temperature, returned in the tc field. It sets or clears
    ''' the global class 4 flag from the passed class and, for class 4, loads the class 4 properties
    ''' before kfy is read.
    ''' </summary>
    Private Function R_NM_3(ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, _
    ByVal temperature As Double, ByVal classe As Double, ByVal check20 As Boolean) As clsGeneric.DevolverResultadosCSTemp

        Dim result As New clsGeneric.DevolverResultadosCSTemp
        result.tc = 0
        result.TextRes = ""

        Dim message As String


        ' clases 3

        If classe = 4 Then
            mdlGlobal.isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            mdlGlobal.isClass4 = False
        End If

        Dim NRd As Double, My_rd As Double, Mz_rd As Double

        NRd = Profile.A * (kfy(temperature, mdlGlobal.isClass4) * Profile.fy20 / mdlGlobal.gamaMfi)


        My_rd = Profile.Wy * (kfy(temperature, mdlGlobal.isClass4) * Profile.fy20 / mdlGlobal.gamaMfi)

        Mz_rd = Profile.Wz * (kfy(temperature, mdlGlobal.isClass4) * Profile.fy20 / mdlGlobal.gamaMfi)


        ' Example: Ned = 100 with NRd = 500 gives 0.2; Medy = 30 with My_rd = 100 gives 0.3; with
        ' Medz = 0 the ratio is 0.5.
        result.tc = (Ned / NRd) + (Medy / My_rd) + (Medz / Mz_rd)


        ' Raises error 1033 only when asked, at exactly 20 degrees, and for a ratio strictly above
        ' 1.
        If check20 Then
            If temperature = 20 Then
                If result.tc > 1 Then
                    message = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                    message = message & vbCr & mdlGlobal.T.T("is greater than the yield strength for time t=0.")
                    message = message & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
                    Err.Raise(1033, , message)

                End If

            End If

        End If


        result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

        R_NM_3 = result

    End Function


    ''' <summary>
    ''' Plastic interaction utilization at one temperature, returned in the tc field. It uses kfy
    ''' without the class 4 flag and plain A throughout, with no Aorig rescaling.
    ''' </summary>
    Private Function R_NM_12(ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, _
        ByVal temperature As Double, ByVal check20 As Boolean) As clsGeneric.DevolverResultadosCSTemp

        Dim result As New clsGeneric.DevolverResultadosCSTemp
        result.tc = 0
        result.TextRes = ""

        Dim Aeff_tweb As Double, kk_y As Double, kk_z As Double

        Aeff_tweb = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)


        Dim kfy0 As Double, ancho As Double
        Dim My_pl_Rd As Double, Mz_pl_Rd As Double, n As Double


        Dim NRd As Double
        NRd = Profile.A * Profile.fy20 / mdlGlobal.gamaM0


        My_pl_Rd = (Profile.Wply * Profile.fy20 / mdlGlobal.gamaM0)
        Mz_pl_Rd = (Profile.Wplz * Profile.fy20 / mdlGlobal.gamaM0)

        kfy0 = kfy(temperature, False)
        ancho = Profile.h - (2 * Profile.tf)
        Dim Axialfza As String
        Axialfza = T.T("Other")

        ' n divides Ned by the fire axial resistance at this temperature, because gamaM0 cancels
        ' against NRd.
        n = Ned / (kfy0 * NRd * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)


        Dim Mny_Rd As Double, Mnz_Rd As Double
        Dim Aeff_web As Double, My0_Rk As Double, MZ0_Rk As Double
        Dim Ay_w As Double, az_w As Double

        If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

            Aeff_tweb = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)
            Aeff_web = Math.Min(((Profile.A - (2 * Profile.h * Profile.tw)) / Profile.A), 0.5)

            My0_Rk = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * Aeff_tweb)))
            Ay_w = (My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)

            Mny_Rd = Math.Min(My0_Rk, Ay_w)

            MZ0_Rk = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * Aeff_web)))
            az_w = (Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)

            Mnz_Rd = Math.Min(MZ0_Rk, az_w)

            If Mny_Rd = My0_Rk Or Mnz_Rd = MZ0_Rk Then
                result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
            Else
                result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
            End If

            If Profile.Type = clsSection.ProfileType.CHS Then
                Mny_Rd = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * (1 - (n ^ 1.7))
                Mnz_Rd = Mny_Rd
                kk_y = 2
                kk_z = 2

                result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
            Else
                kk_y = Math.Min(1.66 / (1 - (1.13 * (n ^ 2))), 6)
                kk_z = kk_y

            End If

        Else
            result.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

            Aeff_tweb = Math.Min(((Profile.A - (2 * Profile.b * Profile.tf)) / Profile.A), 0.5)


            ' Aeff_tweb plays the role that colFor plays in M and NM for the y and z reduction
            ' rules.
            If (Ned <= 0.25 * NRd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi And Ned <= 0.5 * ancho * Profile.tw * kfy0 * Profile.fy20 / mdlGlobal.gamaMfi) Or ((1 - n) / (1 - (0.5 * Aeff_tweb)) >= 1) Then
                Mny_Rd = My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
            Else
                Mny_Rd = Math.Min(My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * ((1 - n) / (1 - (0.5 * Aeff_tweb))), My_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi)
                result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
            End If
            If Ned <= ancho * Profile.tw * Profile.fy20 * kfy0 / mdlGlobal.gamaMfi Then
                Mnz_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
            Else
                If n <= Aeff_tweb Then
                    Mnz_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi
                Else
                    ' Example: n = 0.8 and Aeff_tweb = 0.5 give 1 - (0.3 / 0.5)^2 = 0.64 of the
                    ' plastic z moment.
                    Mnz_Rd = Mz_pl_Rd * kfy0 * mdlGlobal.gamaM0 / mdlGlobal.gamaMfi * (1 - (((n - Aeff_tweb) / (1 - Aeff_tweb)) ^ 2))
                    result.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                End If
            End If

            kk_y = 2
            kk_z = Math.Max(5 * n, 1)

        End If

        If Medy = 0 Then kk_z = 1
        If Medz = 0 Then kk_y = 1

        ' Example: Medy = 80 with Mny_Rd = 100 and Medz = 0 makes kk_y = 1, so the ratio is 0 +
        ' 0.8 = 0.8.
        result.tc = ((Medz / Mnz_Rd) ^ kk_z) + ((Medy / Mny_Rd) ^ kk_y)


        Dim message As String

        ' The same time-zero guard as R_NM_3: it applies only at exactly 20 degrees and only when
        ' check20 is set.
        If check20 Then
            If temperature = 20 Then
                If result.tc > 1 Then
                    message = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                    message = message & vbCr & "is greater than the yield strength for time t=0."
                    message = message & vbCr & vbCr & "Select another profile or take another yield strength."
                    Err.Raise(1033, , message)

                End If

            End If

        End If

        R_NM_12 = result

    End Function


End Class
