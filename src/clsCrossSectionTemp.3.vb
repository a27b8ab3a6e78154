' Checks the bending resistance of a steel cross-section in fire, with the result returned as a
' DevolverResultados holding a pass flag, a utilisation u0 and two display messages. The function
' first decides whether class 4 properties apply and picks elastic or plastic moduli. It then runs
' checkM at 20 degrees and at the given temperature. For class 3 or 4 sections with a loaded axis
' it uses a summed-stress check. Otherwise it reduces the plastic moments for the axial term and
' applies a biaxial power-law interaction. The shared member u0 is written along the way and
' copied into the result at the end.
Imports Fidesc4.clsGeneric
Imports Fidesc4.clsSection

Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

    ''' <summary>
    ''' Medy and Medz may arrive signed, because only their magnitudes are used. They are in N·mm,
    ''' as the 10^-6 scaling to kNm in message2 shows.
    ''' </summary>
    Public Function ReductionFactor_M(Medy As Double, Medz As Double, temperature As Double) As DevolverResultados
        '***********************************************************************
        'Name: ReductionFactor_M
        'Date: 24/03/2010
        'Description: Check the bending moment resistance of the cross-section.
        '***********************************************************************
        ReductionFactor_M.u0 = 0
        ReductionFactor_M.message = ""
        ReductionFactor_M.message2 = ""
        ' Class 4 matters only on an axis that carries moment; a class 4 axis with zero moment
        ' leaves isClass4 False and skips Class4_Properties.
        If (Medy <> 0 And Profile.classeMy = 4) Or (Medz <> 0 And Profile.classeMz = 4) Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If
        Dim Message As String = ""
        Medy = Math.Abs(Medy)
        Medz = Math.Abs(Medz)
        Dim tolerancia As Double = 0.01
        ' This reduction factor, which depends on isClass4, scales every fire-situation resistance
        ' below.
        Dim kyTheta As Double = kfy(temperature, isClass4)
        Dim Npl As Double = Profile.A * Profile.fy20 / gamaM0 'Rd = Rk/gamaM0 
        ' A·fy·ky,θ/γM,fi is the axial resistance at temperature; only the I-section test on axial
        ' force uses it.
        Dim Npl_theta As Double = Profile.A * Profile.fy20 * kyTheta / gamaMfi 'Rd = Rk*Kfy(theta,a)/gamaM,fi 
        Dim Hw As Double = Profile.h - 2 * Profile.tf
        Dim Mply As Double
        Dim Mplz As Double
        ' If any loaded axis is class 3 or 4, both axes switch to the elastic moduli Wy and Wz,
        ' not just the loaded one.
        If (Profile.classeMy >= 3 And Medy <> 0) Or (Profile.classeMz >= 3 And Medz <> 0) Then
            Mply = Profile.Wy * Profile.fy20 / gamaM0
            Mplz = Profile.Wz * Profile.fy20 / gamaM0
        Else
            Mply = Profile.Wply * Profile.fy20 / gamaM0
            Mplz = Profile.Wplz * Profile.fy20 / gamaM0
        End If
        ' checkM runs for 20 degrees first and then for the fire temperature, before either
        ' interaction check.
        checkM(Medy, Medz, 20)
        checkM(Medy, Medz, temperature)
        If (Profile.classeMy >= 3 And Medy <> 0) Or (Profile.classeMz >= 3 And Medz <> 0) Then
            ' Multiplying by γM0/γM,fi turns each design resistance back into Rk/γM,fi, so this
            ' sum is the cold utilisation in fire; above 1, Err.Raise 1033 leaves the function.
            If tolerancia / (Npl * gamaM0 / gamaMfi) + Medy / (Mply * gamaM0 / gamaMfi) + Medz / (Mplz * gamaM0 / gamaMfi) > 1 Then
                Message = T.T("The design value of the resistance stress in case of fire")
                Message = Message & vbCr & T.T("is greater than the yield strength for time t=0.")
                Message = Message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1033, , Message)
            End If
            ' Summed stress in MPa, σ = γM,fi·(0.01/A + My/Wy + Mz/Wz). For example, Medy = 50e6,
            ' Wy = 500e3 and γM,fi = 1 give about 100 MPa.
            Dim Rdfi As Double = tolerancia / (Profile.A / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
            Dim limiteFI As Double = kyTheta * Profile.fy20
            ' Continuing the example with fy = 275 and ky,θ = 0.5, the limit is 137.5 MPa and u0 ≈
            ' 0.73, which is verified.
            u0 = Rdfi / limiteFI
            If Rdfi > limiteFI Then
                Message = T.T("Cross-sectional resistance is not verified!")
                Message = Message & vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                ReductionFactor_M.message2 = FormatarNum(Rdfi, 3) & " MPa > " & FormatarNum(limiteFI, 3) & " MPa"
                ReductionFactor_M.valid = False
                ReductionFactor_M.message = Message
            Else
                Message = T.T("The cross-sectional resistance is verified!")
                Message = Message & vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                ReductionFactor_M.message2 = FormatarNum(Rdfi, 3) & " MPa < " & FormatarNum(limiteFI, 3) & " MPa"
                ReductionFactor_M.valid = True
                ReductionFactor_M.message = Message
            End If
        Else
            ' n is the fixed tolerancia (0.01) over the plastic axial resistance at temperature,
            ' so it stays very small for real sections.
            Dim axialRatio As Double = tolerancia / (kyTheta * Npl * gamaM0 / gamaMfi)
            Dim [Type] As String = T.T("Other")
            Dim NeedAxialForce As Boolean = False
            Dim NeedAxialForce_z As Boolean = False
            Dim alpha As Double
            Dim beta As Double
            Dim Mny As Double
            Dim Mnz As Double
            If Profile.Type <> clsSection.ProfileType.I Then
                ' Here u is the web area ratio (A − 2·b·tf)/A, capped at 0.5; w is the matching
                ' ratio built with h·tw for the z axis.
                Dim u As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                Dim w As Double = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)
                Dim aaa As Double = Mply * kyTheta * gamaM0 / gamaMfi * ((1 - axialRatio) / (1 - 0.5 * u))
                Dim bbb As Double = (1 - axialRatio) / (1 - 0.5 * u)
                ' The Min keeps Mny from exceeding the unreduced moment. For a small n, (1 − n)/(1
                ' − 0.5u) is above 1, so the full moment is chosen and no axial flag is raised.
                Mny = Math.Min(Mply * kyTheta * gamaM0 / gamaMfi * ((1 - axialRatio) / (1 - 0.5 * u)), Mply * kyTheta * gamaM0 / gamaMfi)
                Mnz = Math.Min(Mplz * kyTheta * gamaM0 / gamaMfi * ((1 - axialRatio) / (1 - 0.5 * w)), Mplz * kyTheta * gamaM0 / gamaMfi)
                If Mny < Mply * kyTheta * gamaM0 / gamaMfi Then NeedAxialForce = True
                If Mnz < Mplz * kyTheta * gamaM0 / gamaMfi Then NeedAxialForce_z = True
                If Profile.Type = clsSection.ProfileType.CHS Then
                    ' For circular hollow sections both axes use 1 − n^1.7 with exponents 2 and 2.
                    ' The flags are set unconditionally here and cleared later for an unloaded
                    ' axis.
                    Mny = Mply * kyTheta * gamaM0 / gamaMfi * (1 - axialRatio ^ (1.7))
                    Mnz = Mny
                    NeedAxialForce = True
                    NeedAxialForce_z = True
                    alpha = 2
                    beta = 2
                Else
                    ' Exponent for other hollow sections, capped at 6; n = 0.01 gives
                    ' 1.66/0.999887 ≈ 1.660.
                    alpha = Math.Min(1.66 / (1 - 1.13 * (axialRatio ^ 2)), 6)
                    beta = alpha
                End If
            Else
                Dim u As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                If tolerancia <= 0.25 * Npl_theta And tolerancia <= 0.5 * Hw * Profile.tw * Profile.fy20 * kyTheta / gamaMfi Then
                    Mny = Mply * kyTheta * gamaM0 / gamaMfi
                Else
                    Mny = Math.Min(Mply * kyTheta * gamaM0 / gamaMfi * ((1 - axialRatio) / (1 - 0.5 * u)), Mply * kyTheta * gamaM0 / gamaMfi)
                    If Mny < Mply * kyTheta * gamaM0 / gamaMfi Then NeedAxialForce = True
                End If
                If tolerancia <= Hw * Profile.tw * Profile.fy20 * kyTheta / gamaMfi Then
                    Mnz = Mplz * kyTheta * gamaM0 / gamaMfi
                Else
                    If axialRatio <= u Then
                        Mnz = Mplz * kyTheta * gamaM0 / gamaMfi
                    Else
                        ' Quadratic reduction once n exceeds u. For example, n = 0.6 and u = 0.4
                        ' give 1 − (0.2/0.6)² ≈ 0.889 of the full Mz.
                        Mnz = Mplz * kyTheta * gamaM0 / gamaMfi * (1 - ((axialRatio - u) / (1 - u)) ^ 2)
                        NeedAxialForce_z = True
                    End If
                End If
                alpha = 2
                ' β grows with n but never drops below 1.
                beta = Math.Max(5 * axialRatio, 1)
            End If
            ' Dividing Mn by ky,θ strips the temperature reduction, so this repeats the cold t=0
            ' test with the reduced moments and raises 1033 if it fails.
            If (Medz / (Mnz / kyTheta)) ^ (beta) + (Medy / (Mny / kyTheta)) ^ (alpha) > 1 Then
                Message = T.T("The design value of the resistance stress in case of fire")
                Message = Message & vbCr & T.T("is greater than the yield strength for time t=0.")
                Message = Message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1033, , Message)
            End If
            ' Clearing the flags for unloaded axes keeps the message limited to the axes that
            ' actually carry moment.
            If Medy = 0 Then NeedAxialForce = False
            If Medz = 0 Then NeedAxialForce_z = False
            If NeedAxialForce And NeedAxialForce_z Then
                Message = T.T("It was necessary to take into account the effect of axial force on My,Rd and Mz,Rd.")
            ElseIf NeedAxialForce Then
                Message = T.T("It was necessary to take into account the effect of axial force on My,Rd.")
            ElseIf NeedAxialForce_z Then
                Message = T.T("It was necessary to take into account the effect of axial force on Mz,Rd.")
            Else
                Message = T.T("It was not necessary to take into account the effect of axial force.")
            End If
            ' With one axis unloaded the check is a plain ratio. When both moments are zero, the
            ' Medy branch is taken with Mt = 0, so u0 = 0 and the check passes.
            If Medy = 0 Or Medz = 0 Then
                Dim Mt As Double
                Dim Mtn As Double
                If Medy = 0 Then
                    Mt = Medz
                    Mtn = Mnz
                Else
                    Mt = Medy
                    Mtn = Mny
                End If
                u0 = Math.Abs(Mt) / Mtn
                If u0 > 1 Then
                    Message = T.T("Cross-sectional resistance is not verified!")
                    Message = Message & vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(Mt * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mtn * 10 ^ -6, 3) & " kNm"
                    ReductionFactor_M.valid = False
                    ReductionFactor_M.message = Message
                Else
                    Message = T.T("The cross-sectional resistance is verified!")
                    Message = Message & vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(Mt * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mtn * 10 ^ -6, 3) & " kNm"
                    ReductionFactor_M.valid = True
                    ReductionFactor_M.message = Message
                End If
            Else
                ' Biaxial interaction in which β applies to the z term and α to the y term; the
                ' magnitudes are already positive after the earlier Math.Abs.
                u0 = (Math.Abs(Medz) / Mnz) ^ (beta) + (Math.Abs(Medy) / Mny) ^ (alpha)
                If u0 > 1 Then
                    Message = T.T("Cross-sectional resistance is not verified!")
                    Message = Message & vbCr & T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(u0, 3) & " > 1.0"
                    ReductionFactor_M.valid = False
                    ReductionFactor_M.message = Message
                Else
                    Message = T.T("The cross-sectional resistance is verified!")
                    Message = Message & vbCr & T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(u0, 3) & " < 1.0"
                    ReductionFactor_M.valid = True
                    ReductionFactor_M.message = Message
                End If
            End If
        End If
        ' This copies the member u0 set by whichever branch ran into the returned structure.
        ReductionFactor_M.u0 = u0
        Return ReductionFactor_M
    End Function
End Class
