' Finds the critical temperature at which a steel cross-section stops resisting a combined axial
' force and bending. It steps the temperature from 20 upward in 0.1 increments and recomputes a
' utilisation from the yield reduction factor kfy until that utilisation reaches 1. Sections of
' class 3 or higher take an elastic path, other sections a plastic path, and each path has its own
' branch for Iass profiles. Shared state passes through isClass4, message, Mnyrd, the Profile
' object and the shared flag clsSection.perfil_invertido. Class4_Properties must run before any
' effective property is read.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class clsCrossSection
    Inherits Fidesc4.clsGeneric

    ''' <summary>
    ''' Calculates cross-sectional resistance for Combined Bending Moment and Axial Force.
    ''' </summary>
    ''' <param name="AxialForceType">Axial force type  (Compression or Tension)</param>
    ''' <param name="Ned">Axial force</param>
    ''' <param name="Medy">Bending moment ar main axis y</param>
    ''' <param name="Medz">Bending moment at main axis z</param>
    ''' <param name="check20">This will be checked only in the welded profiles. If it rinses will be verified that the cross section does not exceed the yield stress at t = 0 min.</param>
    ''' <returns>critical temperature / stuation / z_pl_NM</returns>
    Public Function NM(ByVal AxialForceType As clsCrossSection.AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal check20 As Boolean) As DevolverResultadosCS

        ' The loops below always run at least once. If the utilisation never reaches 1, tc keeps
        ' the last temperature visited, near the upper end of the range.
        NM.tc = 0
        NM.TextRes = ""
        NM.zpl_NM = 0


        ' A section counts as class 4 if any axis that carries a moment is class 4. Compression
        ' asks classeNMy/classeNMz with Ned only, while tension asks classeFTy/classeFTz with the
        ' moment as well. Effective properties are computed here so that later reads of
        ' Class4Properties see them.
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0.0# And Profile.classeNMy(Ned) = 4) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0.0# And Profile.classeNMz(Ned) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0.0# And Profile.classeFTy(Ned, Medy) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0.0# And Profile.classeFTz(Ned, Medz) = 4) Then
            isClass4 = True
            Call Profile.Class4_Properties(Profile.SectionClass)
        Else
            ' isClass4 is passed to every kfy call in the elastic loops, so it decides which
            ' reduction factor those loops get.
            isClass4 = False
        End If


        'CLASS OF AXIAL FORCE + BENDING MOMENT
        If Medy <> 0.0# And Medz = 0# Then
            ' ClasseCS is only assigned when at least one moment is non-zero. Pure axial force
            ' leaves it at its default value.
            NM.ClasseCS = Profile.classeNMy(Ned)
        ElseIf Medz <> 0.0# And Medy = 0 Then
            NM.ClasseCS = Profile.classeNMz(Ned)
        ElseIf Medz <> 0.0# And Medy <> 0 Then
            NM.ClasseCS = Math.Max(Profile.classeNMz(Ned), Profile.classeNMy(Ned))
        End If

        ' Runs checkNM at 20 degrees with the same loads and check20 before the temperature search
        ' starts.
        Call checkNM(AxialForceType, Ned, Medy, Medz, 20, check20)

        ' The same four tests as above, but with a threshold of 3, choose the elastic interaction.
        ' When both moments are zero this test is false and the plastic branch runs.
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0.0# And Profile.classeNMy(Ned) >= 3) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0.0# And Profile.classeNMz(Ned) >= 3) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0.0# And Profile.classeFTy(Ned, Medy) >= 3) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0.0# And Profile.classeFTz(Ned, Medz) >= 3) Then

            ' Profile Ass is the only section with elements of class 3
            If Profile.Type <> clsSection.ProfileType.Iass Then

                ' Elastic linear interaction for every profile type except Iass, using the elastic
                ' moduli Wy and Wz.
                Dim NcRd, MyRd, MzRd, u0 As Double

                ' The loop counter is a Double built up in steps of 0.1, so later temperatures
                ' carry rounding. Only the first pass equals 20 exactly, which is what the check20
                ' test relies on.
                For temp As Double = 20# To 1199 Step 0.1
                    NM.tc = temp

                    ' Fire design resistance is area × kfy(tc) × fy20 / gamaMfi, and kfy falls as
                    ' tc rises.
                    NcRd = Profile.A * (kfy(NM.tc, isClass4) * Profile.fy20 / gamaMfi)
                    If AxialForceType = clsCrossSection.AxialForceEnum.Tension Then
                        ' In tension the ratio Aorig/A turns the resistance back into one based on
                        ' Aorig.
                        NcRd *= (Profile.Aorig / Profile.A)
                    End If
                    MyRd = Profile.Wy * (kfy(NM.tc, isClass4) * Profile.fy20 / gamaMfi)
                    MzRd = Profile.Wz * (kfy(NM.tc, isClass4) * Profile.fy20 / gamaMfi)

                    ' Ned keeps its sign while both moments use absolute values. Example: Ned/NcRd
                    ' = 0.4, |Medy|/MyRd = 0.3 and Medz = 0 give u0 = 0.7, so the search moves on
                    ' to the next step.
                    u0 = Ned / NcRd + Math.Abs(Medy) / MyRd + Math.Abs(Medz) / MzRd
                    ' At 20 degrees a utilisation above 1 aborts with error 1033. A value of
                    ' exactly 1 does not raise but ends the loop below, reporting 19.9.
                    If check20 = True Then
                        If NM.tc = 20 Then
                            If u0 > 1.0# Then
                                message = T.T("The design value of the resistance stress in case of fire")
                                message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                                Err.Raise(1033, , message)
                            End If
                        End If
                    End If

                    NM.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    ' Stepping back 0.1 reports the last temperature at which u0 was still below
                    ' 1.
                    If u0 >= 1.0# Then
                        NM.tc = NM.tc - 0.1
                        Exit For
                    End If
                Next

            Else
                '*************************
                'For I asymmetric sections
                '*************************

                'These sections have flanges of class 3 or 2
                'The strength of the most compressed flange can increase up to the yield strength.
                'The strength of the least compressed flange must be calculated taking into account 
                'the shift of the centroid axis.

                Dim h1, h2, z1_z2, MyEd, aux, aux2 As Double
                Dim NcRd, Wy_class3, Wy_class3_inv, utemp1, utemp2, Wy, u0 As Double

                'Geometric Properties
                h1 = Profile.b1
                h2 = Profile.b2
                ' The offset between the gross centroid zgg and the effective centroid zgg_eff
                ' adds an extra moment z1_z2 × Ned to the design moment.
                z1_z2 = Profile.zgg - Profile.Class4Properties.zgg_eff
                '************************************
                MyEd = Medy + z1_z2 * Ned

                'OR PROFILE MUST BE INVERTED

                'If the axial force is of tension or it is a class 2 or class 3 profile, there is no need to invert the profile, 
                'because all the calculations are done with the effective cross-section and the effective centroid axis is taken into account.
                'Then if there are flanges of class 4, it is necessary to decide whether the profile must be inverted or not.
                'In the calculation with this method, the profile must be inverted so that the flange of class 4 is the most compressed (flange 1).

                If isClass4 And AxialForceType = clsCrossSection.AxialForceEnum.Compression And clsSection.perfil_invertido = False And MyEd < 0 Then

                    ' The flag is shared, so once it is set no later call inverts the profile
                    ' again. Only the flange widths b1 and b2 are swapped, and the designation is
                    ' marked.
                    clsSection.perfil_invertido = True
                    aux = h2
                    aux2 = h1
                    Profile.b1 = aux
                    Profile.b2 = aux2
                    Profile.Designation += " (inverted)"

                    ' Effective properties and the centroid offset are recomputed for the swapped
                    ' geometry. The moment sign is flipped because the section is now turned over.
                    Call Profile.Class4_Properties(Profile.SectionClass)
                    z1_z2 = Profile.zgg - Profile.Class4Properties.zgg_eff
                    MyEd = -Medy + z1_z2 * Ned

                    ' Shows a modal message box in the middle of the calculation.
                    MsgBox(T.T("Due to the shift of the centroid axis of the Class 4 Monossymmetric cross-section, the profile has been inverted."), MsgBoxStyle.Information)

                End If

                For temp As Double = 20# To 1199 Step 0.1
                    NM.tc = temp
                    NcRd = Profile.A * (kfy(NM.tc, isClass4) * Profile.fy20 / gamaMfi)

                    If AxialForceType = clsCrossSection.AxialForceEnum.Tension Then
                        NcRd *= (Profile.Aorig / Profile.A)
                    End If

                    'Axial force of compression
                    If isClass4 And AxialForceType = clsCrossSection.AxialForceEnum.Compression Then

                        'Axial force of compression and classA 4

                        Wy_class3 = Profile.Class4Properties.WyEff_sup * (kfy(NM.tc, isClass4) * Profile.fy20 / gamaMfi)
                        'Elementos previamente invertidos se deve usar el valor inferior
                        Wy_class3_inv = Profile.Class4Properties.WyEff_inf * (kfy(NM.tc, isClass4) * Profile.fy20 / gamaMfi)

                        ' Checks both extreme fibres: the top uses WyEff_sup, and the bottom uses
                        ' WyEff_inf with its sign reversed. Negative results are clamped to 0.
                        ' Example: Ned/NcRd = 0.5, MyEd/Wy_class3 = 0.3 and MyEd/Wy_class3_inv =
                        ' 0.35 give 0.8 and 0.15, so u0 = 0.8.
                        utemp1 = Math.Max(Ned / NcRd + MyEd / Wy_class3, 0)
                        utemp2 = Math.Max(Ned / NcRd + MyEd / (-Wy_class3_inv), 0)

                        u0 = Math.Max(utemp1, utemp2)

                    Else
                        'Axial force of compression and Class 3 Profile, or Axial force of tension

                        Wy = Profile.Wy * (kfy(NM.tc, isClass4) * Profile.fy20 / gamaMfi)

                        ' Only the y moment enters here, and any Medz is ignored in this branch.
                        u0 = Ned / NcRd + Math.Abs(Medy) / Wy

                    End If

                    If check20 = True Then
                        If NM.tc = 20 Then
                            If u0 > 1.0# Then
                                message = T.T("The design value of the resistance stress in case of fire")
                                message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                                Err.Raise(1033, , message)
                            End If
                        End If
                    End If

                    NM.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    If u0 >= 1.0# Then
                        NM.tc = NM.tc - 0.1
                        Exit For
                    End If

                Next

            End If


        Else

            'For Axial Force of compression and class 1 and 2 profiles
            'or
            'All axial forces for Class 1 to 4 profiles


            If Profile.Type <> clsSection.ProfileType.Iass Then

                'Class 4 Profiles are not I asymmetric 

                Dim Aa, NcRd, MyRd, MzRd, kfi, hw, n As Double
                Dim aw, aw_z, MNyEd, MNyEd2, MNyEd3, MNzEd, MNzEd2, MNzEd3, alfa, beta As Double
                Dim TextTemp, message As String

                For temp As Double = 20# To 1199 Step 0.1
                    NM.tc = temp
                    ' Aa is (A − 2·b·tf)/A capped at 0.5. The tension variant below uses Aorig
                    ' instead.
                    Aa = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                    If AxialForceType = clsCrossSection.AxialForceEnum.Tension Then
                        Aa = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                    End If


                    ' NcRd is the ambient plastic resistance with gamaM0. Later factors of
                    ' kfi·gamaM0/gamaMfi convert it to the fire value at tc.
                    NcRd = Profile.A * Profile.fy20 / gamaM0

                    If AxialForceType = clsCrossSection.AxialForceEnum.Tension Then
                        NcRd *= (Profile.Aorig / Profile.A)
                    End If

                    MyRd = Profile.Wply * Profile.fy20 / gamaM0
                    MzRd = Profile.Wplz * Profile.fy20 / gamaM0

                    kfi = kfy(NM.tc, False)
                    hw = Profile.h - 2 * Profile.tf
                    TextTemp = T.T("Other")

                    ' n is the axial force as a fraction of the fire resistance. Example: NcRd =
                    ' 1000, kfi = 0.5 and gamaM0 = gamaMfi = 1 with Ned = 200 give n = 0.4.
                    n = Ned / (kfi * NcRd * gamaM0 / gamaMfi)

                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        ' aw for the y axis subtracts the flange areas 2·b·tf, while aw_z
                        ' subtracts 2·h·tw. Both are capped at 0.5.
                        aw = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        aw_z = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                        If AxialForceType = clsCrossSection.AxialForceEnum.Tension Then
                            aw = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                            aw_z = Math.Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)
                        End If

                        'yy
                        'Ed
                        MNyEd2 = MyRd * kfi * gamaM0 / gamaMfi * ((1 - n) / (1 - 0.5 * aw)) '<=
                        MNyEd3 = MyRd * kfi * gamaM0 / gamaMfi
                        ' The reduced moment can never exceed the full plastic moment. Example: n
                        ' = 0.4 and aw = 0.3 give 0.6/0.85 ≈ 0.706, so the reduced value governs.
                        MNyEd = Math.Min(MNyEd2, MNyEd3)

                        'zz
                        'Ed
                        MNzEd2 = MzRd * kfi * gamaM0 / gamaMfi * ((1 - n) / (1 - 0.5 * aw_z)) '<=
                        MNzEd3 = MzRd * kfi * gamaM0 / gamaMfi
                        MNzEd = Math.Min(MNzEd2, MNzEd3)


                        ' The text says the axial force mattered if the reduction governed on
                        ' either axis.
                        If MNyEd = MNyEd2 Or MNzEd = MNzEd2 Then
                            NM.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            NM.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If


                        If Profile.Type = clsSection.ProfileType.CHS Then
                            ' For CHS the reduced moment 1 − n^1.7 replaces both axes, the
                            ' exponents become 2, and the text always says the axial force
                            ' mattered.
                            MNyEd = MyRd * kfi * gamaM0 / gamaMfi * (1 - n ^ 1.7)
                            MNzEd = MNyEd
                            alfa = 2
                            beta = 2
                            NM.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            ' For RHS/SHS the exponent is 1.66/(1 − 1.13·n²) capped at 6. Example:
                            ' n = 0.4 gives 1.66/0.8192 ≈ 2.03.
                            alfa = Math.Min(1.66 / (1 - 1.13 * n ^ 2), 6)
                            beta = alfa

                        End If
                    Else
                        'different welded symmetric (iph), different welded symmetric (iay) and RHS or SHS welded

                        NM.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                        ' Recomputes Aa with the same rule as at the start of the loop.
                        Aa = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                        If AxialForceType = clsCrossSection.AxialForceEnum.Tension Then
                            Aa = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                        End If

                        ' VB evaluates And before Or, so no reduction applies when Ned is both
                        ' within a quarter of the fire resistance and within half the web
                        ' resistance, or when the reduction factor is at least 1.
                        If Ned <= 0.25 * NcRd * kfi * gamaM0 / gamaMfi And Ned <= 0.5 * hw * Profile.tw * kfi * Profile.fy20 / gamaMfi Or ((1 - n) / (1 - 0.5 * Aa) >= 1) Then
                            MNyEd = MyRd * kfi * gamaM0 / gamaMfi
                        Else
                            MNyEd = Math.Min(MyRd * kfi * gamaM0 / gamaMfi * ((1 - n) / (1 - 0.5 * Aa)), MyRd * kfi * gamaM0 / gamaMfi)
                            NM.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        End If


                        ' The z axis keeps its full plastic moment while Ned stays within the web
                        ' resistance or n ≤ Aa. Beyond that it drops parabolically. Example: n =
                        ' 0.6 and Aa = 0.2 give (0.4/0.8)² = 0.25, so the factor is 0.75.
                        If Ned <= hw * Profile.tw * Profile.fy20 * kfi / gamaMfi Then
                            MNzEd = MzRd * kfi * gamaM0 / gamaMfi
                        ElseIf (n <= Aa) Then
                            MNzEd = MzRd * kfi * gamaM0 / gamaMfi
                        Else
                            MNzEd = MzRd * kfi * gamaM0 / gamaMfi * (1 - ((n - Aa) / (1 - Aa)) ^ 2)
                            NM.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        End If

                        ' beta grows with the axial ratio, with a floor of 1. Example: n = 0.4
                        ' gives beta = 2.
                        alfa = 2
                        beta = Math.Max(5 * n, 1)


                    End If

                    ' beta is applied to the z term and alfa to the y term. With only Medz
                    ' non-zero, the z term is therefore linear.
                    If Medy = 0.0# Then beta = 1
                    If Medz = 0.0# Then alfa = 1


                    ' Example: |Medz|/MNzEd = 0.3 with beta = 2 and |Medy|/MNyEd = 0.6 with alfa =
                    ' 2 give 0.09 + 0.36 = 0.45.
                    u0 = (Math.Abs(Medz) / MNzEd) ^ beta + (Math.Abs(Medy) / MNyEd) ^ alfa

                    If check20 = True Then
                        If NM.tc = 20 Then
                            If u0 > 1.0# Then
                                message = T.T("The design value of the resistance stress in case of fire")
                                message += vbCr & "is greater than the yield strength for time t=0."
                                message += vbCr & vbCr & "Select another profile or take another yield strength."
                                Err.Raise(1033, , message)
                            End If
                        End If
                    End If

                    If u0 >= 1.0# Then
                        NM.tc = NM.tc - 0.1
                        Exit For
                    End If
                Next

            Else
                '********************************************
                '* For I asymmetric sections (with classes 1,2 or 4)
                '********************************************


                'The total cross-section is ineffective in compression.
                'Therefore, the axial force is consider positive in tension.

                Dim kfi, zw, z1w, z1, z2, MNy, Ii, Ij As Double

                ' A tension force has its sign flipped, so the zw formula below serves both
                ' directions.
                If AxialForceType = clsCrossSection.AxialForceEnum.Tension Then
                    Ned = -Ned
                End If

                For temp As Double = 20# To 1199 Step 0.1
                    NM.tc = temp
                    kfi = kfy(NM.tc, False)


                    NM.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                    'Axial Force of compression

                    zw = 1 / (2 * Profile.tw) * (Ned / (Profile.fy20 * kfi / gamaMfi) - Profile.b1 * Profile.t1 + Profile.b2 * Profile.t2 + Profile.tw * (Profile.t1 + Profile.h - Profile.t2))
                    z1w = Profile.h - zw

                    If AxialForceType = clsCrossSection.AxialForceEnum.Compression Then
                        ' t1 + (h − t1 − t2) equals h − t2, so this test asks whether the neutral
                        ' axis falls within the web. Otherwise it lies in flange 2, and its depth
                        ' z2 comes from that flange's width b2.
                        If zw < Profile.t1 + (Profile.h - Profile.t1 - Profile.t2) Then
                            ' Sums the area × lever arm of each yielded block, then subtracts
                            ' Ned·zgg to refer the moment to the centroid. The result is stored in
                            ' the class field Mnyrd, and zpl_NM records where the neutral axis
                            ' lies.
                            MNy = Profile.fy20 * kfi / gamaMfi * (Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2) + (zw - Profile.t1) * Profile.tw * (z1w + (zw - Profile.t1) / 2) - Profile.b2 * Profile.t2 * (Profile.t2 / 2) - Profile.tw * (z1w - Profile.t2) * (Profile.t2 + (z1w - Profile.t2) / 2)) - Ned * Profile.zgg
                            Mnyrd = MNy
                            NM.zpl_NM = z1w
                        Else
                            z2 = 1 / (2 * Profile.b2) * (Profile.A - Ned / (Profile.fy20 * kfi / gamaMfi))
                            z1 = Profile.h - z2

                            MNy = Profile.fy20 * kfi / gamaMfi * (Profile.b1 * Profile.t1 * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) + Profile.t1 / 2) + (Profile.h - Profile.t1 - Profile.t2) * Profile.tw * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2) + Profile.b2 * (Profile.t2 - z2) * (z2 + (Profile.t2 - z2) / 2) - Profile.b2 * (z2 ^ 2 / 2)) - Ned * Profile.zgg
                            Mnyrd = MNy
                            NM.zpl_NM = z2
                        End If
                    Else
                        ' In tension the neutral axis is in the web when zw exceeds t1. Otherwise
                        ' it lies in flange 1, and its depth is taken from b1.
                        If zw > Profile.t1 Then
                            MNy = Profile.fy20 * kfi / gamaMfi * (Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2) + (zw - Profile.t1) * Profile.tw * (z1w + (zw - Profile.t1) / 2) - Profile.b2 * Profile.t2 * (Profile.t2 / 2) - Profile.tw * (z1w - Profile.t2) * (Profile.t2 + (z1w - Profile.t2) / 2)) - Ned * Profile.zgg
                            Mnyrd = MNy
                            NM.zpl_NM = z1w
                        Else
                            z2 = 1 / (2 * Profile.b1) * (Ned / (Profile.fy20 * kfi / gamaMfi) + Profile.A)
                            z1 = Profile.h - z2

                            MNy = Profile.fy20 * kfi / gamaMfi * (Profile.b1 * z2 * (z1 + z2 / 2) - Profile.b1 * (Profile.t1 - z2) * (z1 - (Profile.t1 - z2) / 2) - Profile.tw * (Profile.h - Profile.t1 - Profile.t2) * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2) - Profile.b2 * Profile.t2 * (Profile.t2 / 2)) - Ned * Profile.zgg
                            Mnyrd = MNy
                            NM.zpl_NM = z1
                        End If
                    End If

                    ' The utilisation is |Medy| over the reduced plastic moment, and Medz plays no
                    ' part in this branch.
                    Ii = Medy
                    Ij = Mnyrd
                    u0 = Abs(Ii) / Ij

                    If check20 = True Then
                        If NM.tc = 20 Then
                            If u0 > 1.0# Then
                                message = T.T("The design value of the resistance stress in case of fire")
                                message += vbCr & "is greater than the yield strength for time t=0."
                                message += vbCr & vbCr & "Select another profile or take another yield strength."
                                Err.Raise(1033, , message)
                            End If
                        End If
                    End If


                    If u0 >= 1.0# Then
                        NM.tc = NM.tc - 0.1
                        Exit For
                    End If
                Next
            End If
        End If


        ' Returns the temperature, the result text, the section class and the neutral-axis
        ' position set along the chosen path.
        Return NM

    End Function

End Class
