''' <summary>
''' Finds the temperature at which a steel member in compression can no longer carry a given axial
''' load in fire, using the buckling resistance from Nrd. The constructor runs Profile.Calculate and
''' picks how the critical temperature is evaluated. CriticalTemperature calls Nrd many times. Each
''' Nrd call resets isClass4, refreshes the profile's class 4 properties, and overwrites the shared
''' slenderness and chi fields. Bad input is reported through Err.Raise with numbered errors.
''' </summary>
Public Class clsCompression
    Inherits clsGeneric


    Public Sub New(TheProfile As clsSection)
        Profile = TheProfile
        
        ' Section properties are calculated before anything else reads them from Profile.
        Profile.Calculate()
        ' A zero kfy_calc selects interpolation; any other value selects the expression.
        If kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Expression
        End If
    End Sub
    Public Function CriticalTemperature(ByRef Ned As Double, ByVal lfiyc As Double, ByVal lfizc As Double, Optional ToDetermineu0 As Boolean = False) As DevolverResultadosC
        Dim u0 As Double
        Dim TcMin_ult, NFi_Ed_0_mais_III As Double
        Dim contador As Integer
        Dim Wytgg As Double, tgf_e As Double
        Dim Ngfi2 As Double
        Dim result As DevolverResultadosC
        Dim error_msg As String

        result.tc = 0
        result.message = ""

        Dim N0 As Double

        N0 = Nrd(20, lfiyc, lfizc).Nrd * kfy(20)

        If Profile.ClasseCompr = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If


        ' Precondition: the resistance at 20ºC must exceed Ned, or the error branch below raises
        ' 1004.
        If Nrd(20, lfiyc, lfizc).Nrd * kfy(20) > Ned Then
            If Profile.ActualTipoAco = clsSection.enumTiposAco.Carbono And Not isClass4 Then
                ' For non-class 4 carbon steel, each whole degree from 20 to 400 is tried. The
                ' result is the last degree before Ned exceeds the kfy-free resistance, which
                ' still depends on temperature through slenderness. For example, a first overrun
                ' at 137 returns 136. If no degree up to 400 overruns, the fixed-point loop below
                ' runs.
                For contador = 20 To 400
                    Dim NedFloat As Double = Ned
                    Dim devolver_resultados_Nrd = Nrd(contador, lfiyc, lfizc, True)
                    Ngfi2 = NedFloat / devolver_resultados_Nrd.Nrd

                    If Ngfi2 > 1 Then
                        ' Steps back one degree, so the returned temperature is the last one where
                        ' the load is still within resistance.
                        contador -= 1

                        Dim NedFloat2 As Double = Ned
                        Dim devolver_resultados_Nrd2 = Nrd(20, lfiyc, lfizc, True)
                        Ngfi2 = NedFloat2 / devolver_resultados_Nrd2.Nrd

                        u0 = contador
                        result.tc = u0
                        Dim devolver_resultados_Nrd3 = Nrd(u0, lfiyc, lfizc, True)
                        result.message = devolver_resultados_Nrd3.message
                        Return result
                    End If
                Next
            End If

            ' Seeds start one apart so the loop runs at least once; iteration starts from 20ºC.
            TcMin_ult = 20
            Ngfi2 = 1
            NFi_Ed_0_mais_III = 2

            ' Fixed-point loop: utilisation gives a temperature through tempcrit, and that
            ' temperature changes the slenderness used in the next pass. The loop stops once
            ' utilisation changes by no more than 0.001.
            While Math.Abs(NFi_Ed_0_mais_III - Ngfi2) > 0.001

                Dim devolver_resultadosNrd = Nrd(TcMin_ult, lfiyc, lfizc, True)
                ' Zero resistance: setting Ngfi2 equal to the previous value ends the loop with u0
                ' at 1200.
                If devolver_resultadosNrd.Nrd = 0 Then
                    Ngfi2 = NFi_Ed_0_mais_III
                    u0 = 1200
                Else
                    NFi_Ed_0_mais_III = Ngfi2

                    ' For class 4 Iass sections, the shift of the effective centroid adds a
                    ' bending term, Ned times the eccentricity over the reduced elastic moment
                    ' capacity.
                    If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then
                        Wytgg = Profile.Wy * (kfy(TcMin_ult, isClass4) * Profile.fy20 / gamaMfi)
                        tgf_e = Profile.zgg - Profile.Class4Properties.zgg_eff
                        Dim devolver_resultadosNrd3 = Nrd(TcMin_ult, lfiyc, lfizc, True)
                        Ngfi2 = Ned / devolver_resultadosNrd3.Nrd + Ned * tgf_e / Wytgg
                    Else
                        Dim devolver_resultadosNrd2 = Nrd(TcMin_ult, lfiyc, lfizc, True)
                        Ngfi2 = Ned / devolver_resultadosNrd2.Nrd
                    End If

                    u0 = tempcrit(Ngfi2, isClass4)
                    TcMin_ult = u0
                End If
            End While

            result.tc = u0

            Dim devolver_resultados_Nrdult = Nrd(u0, lfiyc, lfizc, True)

            result.message = devolver_resultados_Nrdult.message

        Else
            error_msg = T.T("The axial load is higher than the resistance axial load for time t=0")
            error_msg = error_msg & vbCr & "(=" & FormatarNum(Nrd(20, lfiyc, lfizc).Nrd * kfy(20) / 1000, 1) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
            error_msg = error_msg & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

            ' Err.Raise aborts here, so the final Return is reached only on the success paths.
            Err.Raise(1004, , error_msg)
        End If

        Return result
    End Function
    Public Function Nrd(temperature As Double, _
                        lfiyc As Double, _
                        lfizc As Double, _
                        Optional ToDetermineu0 As Boolean = False) As DevolverResultadosC

        Dim alfa As Double

        Dim result As DevolverResultadosC

        result.Nrd = 0
        result.message = ""

        ' The imperfection factor scales 0.65 by sqrt(235/fy). For example, fy = 235 MPa gives
        ' 0.65, and fy = 355 MPa gives about 0.529.
        alfa = 0.65 * Math.Sqrt(235 * MPa_units / Profile.fy20)

        If Profile.ClasseCompr() = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' Valid temperatures run from 20 to 1200 inclusive; outside that range, error 1001 or 1002
        ' is raised.
        If temperature > 1200 Then
            Err.Raise(1001, , T.T("Temperature should be less than 1200ºC"))
        ElseIf temperature < 20 Then
            Err.Raise(1002, , T.T("Temperature should be equal or higher than 20ºC"))
        Else

            Ncry = Math.PI ^ 2 * Profile.E * Profile.Iny / lfiyc ^ 2
            Ncrz = Math.PI ^ 2 * Profile.E * Profile.Inz / lfizc ^ 2

            lambda_y = Math.Sqrt(Profile.A * Profile.fy20 / Ncry)
            lambda_z = Math.Sqrt(Profile.A * Profile.fy20 / Ncrz)

            ' Slenderness at temperature is the 20ºC slenderness multiplied by sqrt(kfy/kE).
            lambda_yt = Math.Sqrt(Profile.A * Profile.fy20 / Ncry) * Math.Sqrt(kfy(temperature, isClass4) / kE(temperature))
            lambda_zt = Math.Sqrt(Profile.A * Profile.fy20 / Ncrz) * Math.Sqrt(kfy(temperature, isClass4) / kE(temperature))

            fi_y = 0.5 * (1 + alfa * lambda_yt + lambda_yt ^ 2)
            fi_z = 0.5 * (1 + alfa * lambda_zt + lambda_zt ^ 2)

            chi_y = 1 / (fi_y + Math.Sqrt(fi_y ^ 2 - lambda_yt ^ 2))
            chi_z = 1 / (fi_z + Math.Sqrt(fi_z ^ 2 - lambda_zt ^ 2))

            ' A zero buckling length means that axis is not checked. With both lengths non-zero,
            ' the smaller chi governs. With both zero, error 1007 is raised.
            If lfiyc <> 0 And lfizc = 0 Then
                chi = chi_y
            ElseIf lfiyc = 0 And lfizc <> 0 Then
                chi = chi_z
            ElseIf lfiyc <> 0 And lfizc <> 0 Then
                chi = Math.Min(chi_z, chi_y)

                ' On a tie, chi equals chi_z, so z-z is reported.
                If chi = chi_z Then
                    result.message = T.T("Critical axis: z-z (weak axis)")
                Else
                    result.message = T.T("Critical axis: y-y (strong axis)")
                End If
            Else
                Err.Raise(1007, , T.T("lfiyc, lfizc should be different from 0"))
            End If

            ' With ToDetermineu0 set, kfy is left out. CriticalTemperature divides Ned by this
            ' value to get the utilisation passed to tempcrit.
            If ToDetermineu0 Then
                result.Nrd = chi * Profile.A * Profile.fy20 / gamaMfi
            Else
                result.Nrd = kfy(temperature, isClass4) * (chi * Profile.A * Profile.fy20) / gamaMfi
            End If
        End If

        Return result

    End Function
End Class
