' Computes a steel cross-section's critical temperature, or its reduction factor at a given
' temperature, under fire for a combination of axial force, bending moments and shears. The
' constructor calculates the profile, builds the shear and bending helpers and picks how the
' critical temperature is evaluated. CriticalTemperature and ReductionFactor then send each load
' combination to a case method according to which loads are zero. N scans temperature upward until
' utilisation reaches 1, while M computes a utilisation (elastic for loaded class 3/4 axes,
' otherwise found by iteration) and turns it into a temperature through tempcrit. N and M share
' isClass4 and u0 with the rest of the class, N may permanently invert the shared Profile, and
' both raise error 1033 when the section already fails at 20 degrees.
Partial Public Class clsCrossSection
    Inherits clsGeneric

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

        ' Calculate runs before the helpers are built, so they are constructed from the computed
        ' profile.
        Profile.Calculate()
        Shear = New clsBendigShear(Profile)
        Bending = New clsBending(Profile)
        ' A kfy_calc of exactly zero selects interpolation, and any other value selects the
        ' expression form.
        If kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Expression
        End If
    End Sub

    Public Function CriticalTemperature(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double, Optional ByVal check20 As Boolean = True) As DevolverResultadosCS

        Dim Resultado As DevolverResultadosCS

        Resultado.tc = 0

        ' Only zero or nonzero matters here, not the sign. All-zero loads, shear without moment,
        ' and axial force with shear but no moment all fall through to the final Else and reach
        ' NMV.
        If Ned = 0 And Vedy = 0 And Vedz = 0 And (Medy <> 0 Or Medz <> 0) Then
            Resultado = M(Medy, Medz)
        ElseIf Vedy = 0 And Vedz = 0 And Ned <> 0 And (Medy <> 0 Or Medz <> 0) Then
            Resultado = NM(AxialForceType, Ned, Medy, Medz, check20)
        ElseIf Ned = 0 And (Medy <> 0 Or Medz <> 0) And (Vedy <> 0 Or Vedz <> 0) Then
            Resultado = MV(Medy, Medz, Vedy, Vedz)
        ElseIf Vedy = 0 And Vedz = 0 And Ned <> 0 And Medy = 0 And Medz = 0 Then
            Resultado = N(Ned, check20)
        Else
            'Ned <> 0, Medy <> 0 or Medz <> 0, Vedy <> 0 or Vedz <> 0 si Ned es negativo -> tension
            Resultado = NMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz)
        End If

        Return Resultado
    End Function

    Public Function ReductionFactor(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, _
                                 ByVal Vedy As Double, ByVal Vedz As Double, ByVal temperature As Double, Optional ByVal check20 As Boolean = True) As DevolverResultados
        Dim Resultado As DevolverResultados

        Resultado.u0 = 0
        Resultado.message = ""


        ' Same partition of load cases as CriticalTemperature, evaluated at the given temperature,
        ' with u0 and message as the result.
        If Ned = 0 And Vedy = 0 And Vedz = 0 And (Medy <> 0 Or Medz <> 0) Then
            Resultado = ReductionFactor_M(Medy, Medz, temperature)

        ElseIf Vedy = 0 And Vedz = 0 And Ned <> 0 And (Medy <> 0 Or Medz <> 0) Then
            Resultado = ReductionFactor_NM(AxialForceType, Ned, Medy, Medz, temperature, check20)

        ElseIf Ned = 0 And (Medy <> 0 Or Medz <> 0) And (Vedy <> 0 Or Vedz <> 0) Then
            Resultado = ReductionFactor_MV(Medy, Medz, Vedy, Vedz, temperature)

        ElseIf Vedy = 0 And Vedz = 0 And Ned <> 0 And Medy = 0 And Medz = 0 Then
            Resultado = ReductionFactor_N(Ned, temperature, check20)

        Else
            'Ned <> 0, Medy <> 0 or Medz <> 0, Vedy <> 0 or Vedz <> 0 si Ned es negativo -> tension
            Resultado = ReductionFactor_NMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, temperature)
        End If

        Return Resultado

    End Function

    Public Function N(ByVal Ned As Double, ByVal check20 As Boolean) As DevolverResultadosCS
        'Ned es compression

        Dim Resultado As DevolverResultadosCS


        Resultado.tc = 0
        Resultado.TextRes = ""
        Resultado.zpl_NM = 0
        Dim Ab1, Az, Az_sup, Az_inf, chek As Double
        Dim Psht, Pinf, N_int As Double

        ' A class 4 section in compression sets the shared isClass4 flag and computes effective
        ' properties before the check and the scan, because kfy receives that flag at every step.
        If Profile.ClasseCompr = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' The axial force is checked at 20 degrees before any temperature stepping.
        checkN(Ned, 20, check20)
        

        If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then

            Dim b2, b1, zgg_inf As Double
            b1 = Profile.b1
            b2 = Profile.b2

            ' zgg_inf is the shift between the gross and effective centroids, so Ned produces an
            ' extra moment Ned*zgg_inf on the effective section.
            zgg_inf = Profile.zgg - Profile.Class4Properties.zgg_eff
            ' For a negative shift the flanges b1 and b2 are swapped on the shared Profile, the
            ' designation is tagged, and the effective properties and shift are recomputed for the
            ' flipped profile. The change persists after this call.
            If zgg_inf < 0 Then
                'inverter o perfil
                Dim b_aux As Double 'auxiliar
                clsSection.perfil_invertido = True
                b_aux = b2
                b2 = b1
                b1 = b_aux
                Profile.b1 = b1
                Profile.b2 = b2
                Profile.Designation = Profile.Designation + " (inverted)"
                Profile.Class4_Properties(Profile.SectionClass)
                zgg_inf = Profile.zgg - Profile.Class4Properties.zgg_eff
            End If
            ' The notice depends on the shared flag, so it appears whenever that flag is true, not
            ' only when this call inverted the profile.
            If clsSection.perfil_invertido Then MsgBox(T.T("Due to the shift of the centroid axis of the Class 4 Monossymmetric cross-section, the profile has been inverted."), MsgBoxStyle.Information)


            ' Scans in 0.1 degree steps from 20 and stops at the first temperature where
            ' utilisation reaches 1. If it never does, tc keeps the last loop value.
            For Tc As Double = 20 To 1199 Step 0.1
                Resultado.tc = Tc
                Psht = Profile.A * (kfy(Resultado.tc, isClass4) * Profile.fy20 / gamaMfi)
                Pinf = Profile.Wy_sup * (kfy(Resultado.tc, isClass4) * Profile.fy20 / gamaMfi)
                N_int = Profile.Wy_inf * (kfy(Resultado.tc, isClass4) * Profile.fy20 / gamaMfi)

                ' The axial term is combined with the eccentricity bending term at each extreme
                ' fibre, with the opposite sign for the inferior fibre. Negative values are
                ' clipped to 0, and the larger fibre governs.
                Az_sup = Math.Max(Ned / Psht + Ned * zgg_inf / Pinf, 0)
                Az_inf = Math.Max(Ned / Psht + Ned * zgg_inf / -N_int, 0)
                chek = Math.Max(Az_sup, Az_inf)

                If check20 Then
                    ' Only the first iteration has tc equal to 20, so this check runs once.
                    If Resultado.tc = 20 Then
                        If chek > 1 Then
                            message = T.T("The design value of the resistance stress in case of fire")
                            message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                            message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , message)
                        End If
                    End If
                End If

                If chek >= 1 Then
                    ' Reports the last step that still had utilisation below 1.
                    Resultado.tc = Resultado.tc - 0.1
                    Exit For
                End If
            Next
        Else
            For Tc As Double = 20 To 1199 Step 0.1
                Resultado.tc = Tc
                Ab1 = Profile.A * (kfy(Resultado.tc, isClass4) * Profile.fy20 / gamaMfi)
                ' Example: with Ned = 400 and A*fy20/gamaMfi = 800, Az = 0.5/kfy, so the scan
                ' stops at the first step where kfy falls to 0.5 or less. A negative Ned gives Az
                ' of 0 or less, so it never reaches 1.
                Az = Ned / Ab1

                If check20 Then
                    If Resultado.tc = 20 Then
                        If Az > 1 Then
                            message = T.T("The design value of the resistance stress in case of fire")
                            message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                            message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , message)
                        End If
                    End If
                End If

                If Az >= 1 Then
                    Resultado.tc = Resultado.tc - 0.1
                    Exit For
                End If
            Next
        End If

        ' The class reported is always the compression class, even for class 4 monosymmetric
        ' sections.
        Resultado.ClasseCS = Profile.ClasseCompr()


        Return Resultado
    End Function

    Public Function M(ByVal Medy As Double, ByVal Medz As Double) As DevolverResultadosCS

        Dim Resultado As DevolverResultadosCS


        Dim My_fd, Mz_fd, A As Double
        Dim kMcomp As Double
        Dim Delta As Double
        Dim alphaMy_Npl, alphaMz_Npl As Double

        Resultado.tc = 0
        Resultado.TextRes = ""
        ' Only magnitudes are used from here on, so the moment sign does not affect the result.
        Medy = Math.Abs(Medy)
        Medz = Math.Abs(Medz)

        ' A class 4 axis counts only when that axis actually carries a moment.
        If (Medy <> 0 And Profile.classeMy = 4) Or (Medz <> 0 And Profile.classeMz = 4) Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        checkM(Medy, Medz, 20)

        ' Any loaded axis of class 3 or 4 sends the whole section to the linear elastic check.
        If (Profile.classeMy >= 3 And Medy <> 0) Or (Profile.classeMz >= 3 And Medz <> 0) Then
            'class 3 and class 4

            Dim Wy_fd, Wz_fd, u0 As Double
            Dim message As String

            Wy_fd = Profile.Wy * Profile.fy20 / gamaMfi
            Wz_fd = Profile.Wz * Profile.fy20 / gamaMfi
            ' Example: Medy 60 with Wy_fd 150 gives 0.4, and Medz 20 with Wz_fd 100 gives 0.2, so
            ' u0 = 0.6 goes to tempcrit.
            u0 = Medy / Wy_fd + Medz / Wz_fd

            If u0 > 1 Then
                message = T.T("The design value of the resistance stress in case of fire")
                message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1033, , message)
            End If
            Me.u0 = u0
            Resultado.tc = tempcrit(Me.u0, isClass4)

        Else
            Dim epsilonY0, alphaW, tolerance As Double
            Dim niter As Integer
            Dim alpha_m, beta_m As Double

            ' epsilonY0 is a fixed small axial value. eps_N divides it by kMcomp*A*gamaM0/gamaMfi,
            ' which equals kMcomp times the profile's A*fy20/gamaMfi because the local A already
            ' includes gamaM0.
            epsilonY0 = 0.01
            alphaW = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

            A = Profile.A * Profile.fy20 / gamaM0
            My_fd = Profile.Wply * Profile.fy20 / gamaM0
            Mz_fd = Profile.Wplz * Profile.fy20 / gamaM0
            ' The search for the reduction factor starts at kfy(20, False) with steps of 0.1.
            kMcomp = kfy(20, False)
            Delta = 0.1
            tolerance = 1
            Dim hw As Double
            Dim message, Tipo_text_res As String

            hw = Profile.h - 2 * Profile.tf
            Tipo_text_res = T.T("Other")
            niter = 0

            Do

                Dim eps_N As Double
                If Profile.Type <> clsSection.ProfileType.Iass Then
                    eps_N = epsilonY0 / (kMcomp * A * gamaM0 / gamaMfi)
                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        Dim alfaw_z, alfaw_y, My_NM, My_NM_aux, Mz_NM, Mz_NM_aux As Double

                        alfaw_y = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        alfaw_z = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                        ' The axial-reduced resistance is capped at the full one by Min, and
                        ' TextRes records whether the reduction governs on either axis.
                        My_NM = My_fd * kMcomp * gamaM0 / gamaMfi * ((1 - eps_N) / (1 - 0.5 * alfaw_y))
                        My_NM_aux = My_fd * kMcomp * gamaM0 / gamaMfi

                        alphaMy_Npl = Math.Min(My_NM, My_NM_aux)

                        Mz_NM = Mz_fd * kMcomp * gamaM0 / gamaMfi * ((1 - eps_N) / (1 - 0.5 * alfaw_z))
                        Mz_NM_aux = Mz_fd * kMcomp * gamaM0 / gamaMfi
                        alphaMz_Npl = Math.Min(Mz_NM, Mz_NM_aux)

                        If alphaMy_Npl = My_NM Or alphaMz_Npl = Mz_NM Then
                            Resultado.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            Resultado.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        ' Circular hollow sections override both resistances with 1 - eps_N^1.7
                        ' and exponents of 2, so their text always reports the axial effect.
                        If Profile.Type = clsSection.ProfileType.CHS Then
                            alphaMy_Npl = My_fd * kMcomp * gamaM0 / gamaMfi * (1 - eps_N ^ (1.7))
                            alphaMz_Npl = alphaMy_Npl

                            alpha_m = 2
                            beta_m = 2

                            Resultado.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            alpha_m = Math.Min(1.66 / (1 - 1.13 * eps_N ^ 2), 6)
                            beta_m = alpha_m
                        End If

                    Else
                        Resultado.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                        alphaW = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                        ' And binds tighter than Or, so the full resistance is used when both
                        ' low-axial conditions hold, or when the reduction ratio is at least 1.
                        If epsilonY0 <= 0.25 * A * kMcomp * gamaM0 / gamaMfi And epsilonY0 <= 0.5 * hw * Profile.tw * kMcomp * Profile.fy20 / gamaMfi Or (1 - eps_N) / (1 - 0.5 * alphaW) >= 1 Then
                            alphaMy_Npl = My_fd * kMcomp * gamaM0 / gamaMfi
                        Else
                            alphaMy_Npl = Math.Min(My_fd * kMcomp * gamaM0 / gamaMfi * ((1 - eps_N) / (1 - 0.5 * alphaW)), My_fd * kMcomp * gamaM0 / gamaMfi)
                            Resultado.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        End If

                        If epsilonY0 <= hw * Profile.tw * Profile.fy20 * kMcomp / gamaMfi Then
                            alphaMz_Npl = Mz_fd * kMcomp * gamaM0 / gamaMfi
                        Else
                            If eps_N <= alphaW Then
                                alphaMz_Npl = Mz_fd * kMcomp * gamaM0 / gamaMfi
                            Else
                                alphaMz_Npl = Mz_fd * kMcomp * gamaM0 / gamaMfi * (1 - ((eps_N - alphaW) / (1 - alphaW)) ^ 2)
                                Resultado.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                            End If
                        End If

                        alpha_m = 2
                        beta_m = Math.Max(5 * eps_N, 1)

                    End If

                    ' Delta shrinks tenfold at the start of every iteration that follows a step
                    ' back up, refining the search after each undershoot.
                    If (tolerance < 0) Then Delta = Delta / 10
                    If (Medy = 0) Then beta_m = 1
                    If (Medz = 0) Then alpha_m = 1

                    ' Every resistance is proportional to kMcomp, so the interaction value is
                    ' compared against kMcomp itself. For linear terms kMcomp cancels out.
                    Me.u0 = (((Medz / alphaMz_Npl) ^ beta_m + (Medy / alphaMy_Npl) ^ alpha_m) * kMcomp)

                Else
                    If (tolerance < 0) Then Delta = Delta / 10
                    alphaMy_Npl = Profile.Wply * Profile.fy20 / (gamaM0) * kMcomp * gamaM0 / gamaMfi
                    alphaMz_Npl = Mz_fd * kMcomp * gamaM0 / gamaMfi
                    Me.u0 = (Medy / alphaMy_Npl + Medz / alphaMz_Npl) * kMcomp
                End If

                tolerance = kMcomp - Me.u0

                ' A negative resistance, a tolerance of zero or less, or a NaN tolerance all
                ' become -1 and force a step up. The loop therefore exits only when 0 < tolerance
                ' < 1e-6, or after 10001 iterations.
                If alphaMz_Npl < 0 Or alphaMy_Npl < 0 Or Not (tolerance > 0) Then
                    tolerance = -1
                End If

                ' Example: with a constant u0 of 0.55 and a start at 1, kMcomp falls by 0.1 to
                ' 0.5, undershoots, and returns to 0.6. It then descends in 0.01 steps, and each
                ' further undershoot shrinks the step again.
                If tolerance < 0 Then
                    kMcomp = kMcomp + Delta
                ElseIf (tolerance > 0.000001) Then
                    kMcomp = kMcomp - Delta
                End If
                niter = niter + 1

            Loop Until Math.Abs(tolerance) < 0.000001 Or niter > 10000

            ' The converged factor is the utilisation at 20 degrees, so a value above 1 means the
            ' section already fails at ambient temperature.
            If kMcomp > 1 Then
                message = T.T("The design value of the resistance stress in case of fire")
                message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1033, , message)
            End If

            Me.u0 = kMcomp
            ' isClass4 is necessarily False here, because any loaded class 4 axis takes the
            ' elastic branch instead.
            Resultado.tc = tempcrit(Me.u0, False)

        End If
        Return Resultado
    End Function


End Class
