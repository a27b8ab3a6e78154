Imports System.Math


Partial Public Class clsCrossSection
    Inherits clsGeneric

    ''' <summary>
    ''' Checks the section for combined N, My, Mz, Vy, Vz, first at 20 °C and then at the given fire
    ''' temperature. A failed moment check with shear, or a class 4 section, ends the call through
    ''' Err.Raise with code 1010, 1028 or 1022. Otherwise the result carries u0, valid and the
    ''' messages. The method also sets isClass4, ShearAffect_y/_z, u0 and message as side effects.
    ''' </summary>
    Public Function ReductionFactor_NMV(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double, ByVal temperature As Double) As DevolverResultados
        ' A fresh result is built on each call. Only u0, message and messageInf are preset here.
        ' valid and message2 are set only when a verdict branch runs, and the whole object is
        ' replaced in the class 1 or 2 low-shear case further down.
        Dim results As New DevolverResultados
        results.u0 = 0.0
        results.message = ""
        results.messageInf = ""
        ' The section counts as class 4 if the y axis, or the z axis when Mz is not zero, is class 4
        ' for the given axial force type.
        ' isClass4 is passed to kfy below, and Class4_Properties runs before any later use of
        ' Profile.
        If (AxialForceType = AxialForceEnum.Compression And Profile.classeNMy(Ned) = 4) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTy(Ned, Medy) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4) Then
            ' isClass4 is stored on the instance and then passed explicitly to kfy for the shear
            ' resistances. The class 4 test near the end evaluates the same condition again rather
            ' than reading this flag.
            isClass4 = True
            ' This runs before AzEf, AyEf and the shear areas read Profile, so any section
            ' property it updates is already in place for those values.
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            ' The explicit reset matters because isClass4 is a field. After an earlier class 4
            ' call on the same instance it would otherwise still be True.
            isClass4 = False
        End If
        ' This only adds an informational note when hw/tw exceeds 72ε/η. The calculation goes on
        ' unchanged.
        If (Profile.h - 2 * Profile.tf) / Profile.tw > 72 / eta_shear * Profile.epsilon Then
            ' messageInf is the only text added at this point, and it does not stop the check. It
            ' stays on this results object, which is the one returned unless the class 1 or 2
            ' branch swaps results for another object.
            results.messageInf = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
        End If

        ' Web term ρ·Aw²/(4·tw) from the shear-reduced plastic moment of EN 1993-1-1, with Aw = (h
        ' − 2tf)·tw. Example: hw = 400, tw = 10 gives Aw = 4000 and AzEf = 16e6 / 40 = 400000 mm³.
        ' It is computed once and used at both 20 °C and fire temperature.
        Dim AzEf As Double = ((Profile.h - (2 * Profile.tf)) * Profile.tw) ^ 2 / (4 * Profile.tw)

        ' Same term for the z-axis, with Av split over two flanges of thickness tf:
        ' 2·(Av/2)²/(4·tf) = Av²/(8·tf).
        Dim AyEf As Double = (Profile.Av(False, eta_shear) ^ 2) / (8 * Profile.tf)

        ' The moments and shear forces are made absolute. Ned is used with the sign it is given.
        Medy = Abs(Medy)
        Medz = Abs(Medz)
        ' Only magnitudes are compared below. A negative Vedy could never exceed 0.5·Vpl, and the
        ' ρ formula and the fractional exponents further down expect non-negative ratios.
        Vedy = Abs(Vedy)
        Vedz = Abs(Vedz)
        '***************************** normal temperatures ***************************************

        checkNMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, 20)
        ' Vpl = Av·ky·fy/(√3·γ). Example: Av = 3000 mm², fy = 235, k = 1, γ = 1 gives about 407000
        ' N.
        Dim Vplymed As Double = (Profile.Av(True, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi))
        ' The z-direction shear area Av(False, …) is the same one that builds AyEf above, so the
        ' resistance and the flange term refer to the same area.
        Dim Vplzmed As Double = (Profile.Av(False, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi))

        ' Both flags start False at 20 °C. Because of the ElseIf below, at most one of them
        ' becomes True in this stage.
        ShearAffect_y = False
        ShearAffect_z = False

        ' MyNV and MzNV keep their default 0 when the moment is zero and no branch assigns them.
        ' The test Medy > MyNV is then 0 > 0, which is false, so a zero moment never raises 1010.
        Dim MyNV As Double
        Dim p1, MzNV, p2 As Double
        ' The y shear is tested first. Because of the ElseIf, the z shear is not checked at 20 °C
        ' when the y shear already exceeds half its resistance.
        If Vedy > 0.5 * Vplymed Then
            ShearAffect_y = True
            ' ρ = (2·VEd/Vpl − 1)². Example: VEd = 0.75·Vpl gives ρ = 0.25, and VEd = Vpl gives ρ
            ' = 1, removing the whole web term.
            p1 = (2 * Vedy / Vplymed - 1) ^ 2
            ' A class 3 section takes the elastic shear-reduced moment from Shear.Mrd_V_3, and
            ' class 1 or 2 takes the plastic formula. Any other case with a moment raises 1022.
            If Medy <> 0 And Vedy <> 0 And Profile.classeVMy() = 3 Then
                ' For class 3 the y resistance with shear comes straight from Shear.Mrd_V_3 with
                ' the y-axis flag True. Unlike the class 1 or 2 line, no ρ·AzEf term is applied
                ' here.
                MyNV = Shear.Mrd_V_3(True, Vedy, Vplymed, True, False)
            ElseIf Medy <> 0 And Vedy <> 0 And Profile.classeVMy() < 3 Then
                ' Example: Wply = 1.0e6 mm³, ρ = 0.25 and AzEf = 400000 give 900000 mm³. With fy =
                ' 235 and γM0 = 1, MyNV ≈ 211.5e6 N·mm.
                MyNV = (Profile.Wply - (p1 * AzEf)) * Profile.fy20 / gamaM0
            ElseIf Medy <> 0 Then
                message = T.T("This is a class 4 profile! The program only verifies the resistance for bending, shear and axial force for class 1, 2 or 3 sections.")
                ' Err.Raise ends the method here. The caller gets error number 1022 with the text
                ' held in message, and no results object is returned.
                Err.Raise(1022, , message)
            End If
            ' Moments are in N·mm, so the factor 0.000001 shows kNm. Example: 250e6 gives 250.000.
            If Medy > MyNV Then
                message = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                message = message & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MyNV * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-1!")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' Raising 1010 stops the call before the fire-temperature stage, so a section that
                ' fails at 20 °C is never checked at the fire temperature.
                Err.Raise(1010, , message)
            End If

        ElseIf Vedz > 0.5 * Vplzmed Then
            ' This branch is reached only when the y shear is at or below half its resistance.
            ShearAffect_z = True
            p2 = (2 * Vedz / Vplzmed - 1) ^ 2
            If Medz <> 0 And Vedz <> 0 And Profile.classeVMz() = 3 Then
                MzNV = Shear.Mrd_V_3(False, Vedz, Vplzmed, True, False)
            ElseIf Medz <> 0 And Vedz <> 0 And Profile.classeVMz() < 3 Then
                ' The z-axis plastic reduction mirrors the y one, with Wplz and the flange term
                ' AyEf. Example: Wplz = 300000, ρ = 0.25 and AyEf = 200000 give 250000 mm³ before
                ' fy/γM0.
                MzNV = (Profile.Wplz - (p2 * AyEf)) * Profile.fy20 / gamaM0
            ElseIf Medz <> 0 Then
                message = T.T("This is a class 4 profile! The program only verifies the resistance for bending, shear and axial force for class 1, 2 or 3 sections.")
                Err.Raise(1022, , message)
            End If
            ' As for y, MzNV stays 0 when Medz is 0, so a zero z moment cannot trigger this raise.
            If Medz > MzNV Then
                message = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                message = message & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MzNV * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-1!")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , message)
            End If
        End If

        '**************************** temperatures *******************************************

        checkNMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, temperature)
        ' ky_nt is the fire-temperature strength factor with the class 4 choice made at the start.
        ' It scales NEd_Rt and the recomputed shear resistances in the class 3 and class 1 or 2
        ' branches.
        Dim ky_nt As Double = kfy(temperature, isClass4)
        ' Plastic axial resistance at 20 °C. For tension, multiplying by Aorig/A turns it into
        ' Aorig·fy/γM0.
        Dim ANt As Double = Profile.A * Profile.fy20 / gamaM0
        If AxialForceType = AxialForceEnum.Tension Then
            ' Example: A = 4800 mm² and Aorig = 5000 mm² turn 4800·fy/γM0 into 5000·fy/γM0.
            ANt *= Profile.Aorig / Profile.A
        End If

        ' These are the fire-temperature bending resistances without shear. The class 3 no-shear
        ' sum divides by them, and the one-axis-shear cases use them for the axis whose shear is
        ' low.
        Dim MyNt As Double = Bending.Mrd(True, 1.0, 1.0, False, temperature, False)
        Dim MzNt As Double = Bending.Mrd(False, 1.0, 1.0, False, temperature, False)

        ' These match the 20 °C shear resistances except for the kfy factor at the fire
        ' temperature. Example: kfy = 0.5 halves Vpl, so the 0.5·Vpl threshold is reached at half
        ' the shear needed at 20 °C.
        Dim VplymedT As Double = (Profile.Av(True, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi))
        Dim VplzmedT As Double = (Profile.Av(False, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi))

        ' The flags are reset so that the fire-temperature result replaces the 20 °C one.
        ShearAffect_y = False
        ShearAffect_z = False

        Dim MyNV_T As Double
        Dim MzNV_T As Double
        Dim p1_T, p2_T As Double

        ' As at 20 °C, the z shear is looked at only when the y shear is low. This stage either
        ' raises 1028 or 1022 or falls through; the class 3 and class 1 or 2 branches reset the
        ' flags it sets.
        If Vedy > 0.5 * VplymedT Then
            ShearAffect_y = True
            p1_T = (2 * Vedy / VplymedT - 1) ^ 2
            If Profile.classeVMy() = 3 Then
                ' This overload of Shear.Mrd_V_3 also takes the temperature and two factors of
                ' 1.0. Its result is used as the shear-reduced y resistance at the fire
                ' temperature.
                MyNV_T = Shear.Mrd_V_3(True, 1.0, 1.0, temperature, Vedy, VplymedT, False, False)
            ElseIf Profile.classeVMy() < 3 Then
                ' Here kfy is called with False regardless of isClass4, whereas the threshold
                ' shear above uses isClass4.
                MyNV_T = (Profile.Wply - (p1_T * AzEf)) * Profile.fy20 * kfy(temperature, False) / gamaMfi
            Else
                ' This Else does not test Medy, unlike the 20 °C stage. Any section class above 3
                ' with high y shear therefore raises 1022 here, even with a zero moment.
                message = T.T("This is a class 4 profile! The program only verifies the resistance for bending, shear and axial force for class 1, 2 or 3 sections.")
                Err.Raise(1022, , message)
            End If

            ' Error 1028 marks a failure at fire temperature, and 1010 marks a failure at 20 °C.
            If Medy > MyNV_T Then
                ' The Double temperature is joined to the text by implicit conversion, so it
                ' appears in the message with the formatting of the current culture.
                message = T.T("The design moment is higher than the design resistance moment at ") & temperature & " ºC"
                message = message & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MyNV_T * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-2!")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , message)
            End If
        ElseIf Vedz > 0.5 * VplzmedT Then
            ' This is the z counterpart of the y branch above. It is reached only when the y shear
            ' at fire temperature is low.
            ShearAffect_z = True
            p2_T = (2 * Vedz / VplzmedT - 1) ^ 2
            If Profile.classeVMz() = 3 Then
                MzNV_T = Shear.Mrd_V_3(False, 1.0, 1.0, temperature, Vedz, VplzmedT, False, False)
            ElseIf Profile.classeVMz() < 3 Then
                ' The z plastic resistance is scaled by kfy at the fire temperature and divided by
                ' γM,fi instead of γM0.
                MzNV_T = (Profile.Wplz - (p2_T * AyEf)) * Profile.fy20 * kfy(temperature, False) / gamaMfi
            Else
                message = T.T("This is a class 4 profile! The program only verifies the resistance for bending, shear and axial force for class 1, 2 or 3 sections.")
                Err.Raise(1022, , message)
            End If
            ' MzNV_T stays 0 only if no branch above assigned it. Every path through this branch
            ' either assigns it or raises, so the comparison always uses a computed value.
            If Medz > MzNV_T Then

                message = T.T("The design moment is higher than the design resistance moment at ") & temperature & " ºC"
                message = message & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MzNV_T * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-2!")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , message)
            End If
        End If

        ' These locals start False and are set only inside the shear cases of the class 3 and
        ' class 1 or 2 branches. They alone pick the closing shear message, so a path that never
        ' sets them ends with the "not necessary" text.
        Dim ShearAffectMy, ShearAffectMz As Boolean


        '****************************** class 4 parte *************************************
        If (AxialForceType = AxialForceEnum.Compression And Profile.classeNMy(Ned) = 4) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTy(Ned, Medy) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4) Then
            ' This condition is identical to the one at the start. Any section flagged class 4
            ' there that did not already raise ends here, so no u0 is produced for class 4.
            message = T.T("This is a class 4 profile! The program only verifies the resistance for bending, shear and axial force for class 1, 2 or 3 sections.")
            Err.Raise(1022, , message)

            '******************************* class 3 parte ************************************
        ElseIf (AxialForceType = AxialForceEnum.Compression And Profile.classeNMy(Ned) = 3) Or (AxialForceType = AxialForceEnum.Compression And Profile.classeNMz(Ned) = 3) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTy(Ned, Medy) = 3) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTz(Ned, Medz) = 3) Then

            ' Axial resistance at fire temperature. For tension it is rescaled to Aorig, the same
            ' way as ANt.
            Dim NEd_Rt As Double = Profile.A * ky_nt * Profile.fy20 / gamaMfi 'in N
            ' NEd_Rt is the axial resistance at fire temperature, used as the axial term in the
            ' class 3 linear sum. Example: A = 5000, fy = 235, ky = 0.6 and γM,fi = 1 give 705000
            ' N.
            If AxialForceType = AxialForceEnum.Tension Then
                NEd_Rt *= Profile.Aorig / Profile.A 'in N
            End If
            ' ky_nt equals kfy(temperature, isClass4), so these recomputed resistances equal
            ' VplymedT and VplzmedT from above. The four shear cases below use them as thresholds.
            VplymedT = (Profile.Av(True, eta_shear) * Profile.fy20 * (ky_nt) / (Math.Sqrt(3) * gamaMfi))
            VplzmedT = (Profile.Av(False, eta_shear) * Profile.fy20 * (ky_nt) / (Math.Sqrt(3) * gamaMfi))
            ' These are re-read with the same arguments as the earlier call, so they hold the same
            ' unreduced fire resistances.
            MyNt = Bending.Mrd(True, 1.0, 1.0, False, temperature, False)
            MzNt = Bending.Mrd(False, 1.0, 1.0, False, temperature, False)

            ' The flags are reset so that only the shear case chosen below decides them.
            ShearAffect_y = False
            ShearAffect_z = False

            ' Class 3 uses the linear sum N/NRd + My/MyRd + Mz/MzRd. Example: 0.3 + 0.4 + 0.2 =
            ' 0.9 passes.
            If (Vedy <= 0.5 * VplymedT) And (Vedz <= 0.5 * VplzmedT) Then

                ' If one moment is zero, only the other one enters. If both are zero, the Medy = 0
                ' branch picks Medz = 0, so u0 reduces to Ned/NEd_Rt.
                If Medy = 0 Or Medz = 0 Then

                    ' MEd and Mrd carry the one moment that enters the sum and its matching
                    ' resistance.
                    Dim MEd As Double
                    Dim Mrd As Double

                    If Medy = 0 Then
                        MEd = Medz
                        Mrd = MzNt
                    Else
                        MEd = Medy
                        Mrd = MyNt
                    End If
                    ' Example: Medy = 0, Medz = 40e6, MzNt = 100e6, Ned = 200e3 and NEd_Rt = 800e3
                    ' give u0 = 0.4 + 0.25 = 0.65. u0 is the class field that is copied into
                    ' results at the end.
                    u0 = Abs(MEd) / Mrd + Ned / NEd_Rt
                Else
                    ' Example: Medz/MzNt = 0.2, Medy/MyNt = 0.5 and Ned/NEd_Rt = 0.25 give u0 =
                    ' 0.95, so the section is verified.
                    u0 = Abs(Medz) / MzNt + Abs(Medy) / MyNt + Ned / NEd_Rt
                End If


                ' A u0 of exactly 1 counts as verified.
                If u0 > 1 Then
                    message = T.T("Cross-sectional resistance is not verified!")
                    ' message2 shows u0 to three decimals with the comparison sign. For tension, a
                    ' positive Ned adds to u0 just as compression does.
                    results.message2 = FormatarNum(u0, 3) & " > 1.0"
                    results.valid = False
                    results.message = message
                Else
                    message = T.T("The cross-sectional resistance is verified!")
                    ' A u0 of exactly 1 lands here, so the display reads "1.000 < 1.0".
                    results.message2 = FormatarNum(u0, 3) & " < 1.0"
                    results.valid = True
                    results.message = message
                End If
                ' The class field message is always replaced by the shear summary at the end.
                ' results.message keeps the verdict.
                message = T.T("bending moment. It was not necessary to take into account the effect of shear.")
            ElseIf (Vedy > 0.5 * VplymedT) And (Vedz > 0.5 * VplzmedT) Then

                ' The ShearAffect fields report to callers through the instance, while the local
                ' flags choose the closing message.
                ShearAffect_y = True
                ShearAffect_z = True
                ' These local flags, not ShearAffect_y/_z, choose the closing message.
                ShearAffectMy = True
                ShearAffectMz = True

                ' With both shears high, each axis resistance comes from Shear.Mrd_V_3 at the fire
                ' temperature and replaces the unreduced one in the linear sum.
                Dim MyVrdT As Double = Shear.Mrd_V_3(True, 1.0, 1.0, temperature, Vedy, VplymedT, False, False)
                Dim MzVrdT As Double = Shear.Mrd_V_3(False, 1.0, 1.0, temperature, Vedz, VplzmedT, False, False)

                ' This text is overwritten by one of the two verdict texts just below, whatever
                ' value u0 takes.
                message = T.T("bending moment, taking into account the effect of shear.")
                If Medy = 0 Or Medz = 0 Then

                    Dim MEd As Double
                    Dim Mrd As Double

                    If Medy = 0 Then
                        MEd = Medz
                        Mrd = MzVrdT
                    Else
                        MEd = Medy
                        Mrd = MyVrdT
                    End If
                    ' Example: Medy = 60e6, Medz = 0, MyVrdT = 120e6 and Ned/NEd_Rt = 0.3 give u0
                    ' = 0.5 + 0.3 = 0.8.
                    u0 = Abs(MEd) / Mrd + Ned / NEd_Rt
                Else
                    u0 = Abs(Medz) / MzVrdT + Abs(Medy) / MyVrdT + Ned / NEd_Rt
                End If


                If u0 > 1 Then
                    message = T.T("Cross-sectional resistance is not verified!")
                    results.message2 = FormatarNum(u0, 3) & " > 1.0"
                    results.valid = False
                    results.message = message
                Else
                    message = T.T("The cross-sectional resistance is verified!")
                    results.message2 = FormatarNum(u0, 3) & " < 1.0"
                    results.valid = True
                    results.message = message
                End If

            ElseIf (Vedy <= 0.5 * VplymedT) And (Vedz > 0.5 * VplzmedT) Then

                ' Only the z shear is high here. The y axis keeps the unreduced fire moment, and
                ' the z axis uses the shear-reduced one.
                ShearAffect_y = False
                ShearAffect_z = True
                ShearAffectMy = False
                ShearAffectMz = True

                ' MyNt is recomputed with the same arguments as before, so y stays unreduced by
                ' shear.
                MyNt = Bending.Mrd(True, 1.0, 1.0, False, temperature, False)
                Dim MzVrdT As Double = Shear.Mrd_V_3(False, 1.0, 1.0, temperature, Vedz, VplzmedT, False, False)

                If Medy = 0 Or Medz = 0 Then

                    Dim MEd As Double
                    Dim Mrd As Double

                    If Medy = 0 Then
                        MEd = Medz
                        Mrd = MzVrdT
                    Else
                        MEd = Medy
                        Mrd = MyNt
                    End If
                    ' Example: Medz = 30e6, Medy = 0, MzVrdT = 60e6 and Ned/NEd_Rt = 0.2 give u0 =
                    ' 0.5 + 0.2 = 0.7.
                    u0 = Abs(MEd) / Mrd + Ned / NEd_Rt
                Else
                    u0 = Abs(Medz) / MzVrdT + Abs(Medy) / MyNt + Ned / NEd_Rt
                End If

                If u0 > 1 Then
                    message = T.T("Cross-sectional resistance is not verified!")
                    results.message2 = FormatarNum(u0, 3) & " > 1.0"
                    results.valid = False
                    results.message = message
                Else
                    message = T.T("The cross-sectional resistance is verified!")
                    results.message2 = FormatarNum(u0, 3) & " < 1.0"
                    results.valid = True
                    results.message = message
                End If

            ElseIf (Vedy > 0.5 * VplymedT) And (Vedz <= 0.5 * VplzmedT) Then

                ' This mirrors the previous case: the y axis is shear-reduced and z keeps MzNt.
                ShearAffect_y = True
                ShearAffect_z = False
                ShearAffectMy = True
                ShearAffectMz = False

                Dim MyVrdT As Double = Shear.Mrd_V_3(True, 1.0, 1.0, temperature, Vedy, VplymedT, False, False)
                MzNt = Bending.Mrd(False, 1.0, 1.0, False, temperature, False)


                ' As in the both-shear case, the verdict below replaces this text in message right
                ' away.
                message = T.T("bending moment, taking into account the effect of shear.")
                If Medy = 0 Or Medz = 0 Then

                    Dim MEd As Double
                    Dim Mrd As Double

                    If Medy = 0 Then
                        MEd = Medz
                        Mrd = MzNt
                    Else
                        MEd = Medy
                        Mrd = MyVrdT
                    End If
                    u0 = Abs(MEd) / Mrd + Ned / NEd_Rt
                Else
                    ' Example: Medz/MzNt = 0.3, Medy/MyVrdT = 0.4 and Ned/NEd_Rt = 0.35 give 1.05,
                    ' so the section is not verified.
                    u0 = Abs(Medz) / MzNt + Abs(Medy) / MyVrdT + Ned / NEd_Rt
                End If


                If u0 > 1 Then
                    message = T.T("Cross-sectional resistance is not verified!")
                    results.message2 = FormatarNum(u0, 3) & " > 1.0"
                    results.valid = False
                    results.message = message
                Else
                    message = T.T("The cross-sectional resistance is verified!")
                    results.message2 = FormatarNum(u0, 3) & " < 1.0"
                    results.valid = True
                    results.message = message
                End If

            End If


            '*************************** class 1 or 2 parte ********************************************
        ElseIf (AxialForceType = AxialForceEnum.Compression And Profile.classeNMy(Ned) < 3) Or (AxialForceType = AxialForceEnum.Compression And Profile.classeNMz(Ned) < 3) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTy(Ned, Medy) < 3) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTz(Ned, Medz) < 3) Then

            Dim NEd_Rt As Double = Profile.A * ky_nt * Profile.fy20 / gamaMfi 'in N
            If AxialForceType = AxialForceEnum.Tension Then
                NEd_Rt *= Profile.Aorig / Profile.A 'in N
            End If

            ' These shear resistances are recomputed with ky_nt and serve only as the 0.5·Vpl
            ' thresholds that choose among the shear cases below.
            VplymedT = (Profile.Av(True, eta_shear) * Profile.fy20 * (ky_nt) / (Math.Sqrt(3) * gamaMfi))
            VplzmedT = (Profile.Av(False, eta_shear) * Profile.fy20 * (ky_nt) / (Math.Sqrt(3) * gamaMfi))

            ' The flags are reset so that the case chosen below alone sets them.
            ShearAffect_y = False
            ShearAffect_z = False

            ' With both shears low, the whole N + M check is handed to ReductionFactor_NM.
            If (Vedy <= 0.5 * VplymedT) And (Vedz <= 0.5 * VplzmedT) Then

                '***************vou verificar M com V *************************************
                results = ReductionFactor_NM(AxialForceType, Ned, Medy, Medz, temperature, True)
                ' results is now the object that ReductionFactor_NM returned, so the messageInf
                ' set near the start stays on the earlier object. results.u0 is still overwritten
                ' from the field u0 at the end.
                message = T.T("bending moment. It was not necessary to take into account the effect of shear.")


            Else

                ' Each flag becomes True only when the axial reduction actually lowered that
                ' axis's resistance. Below, the flag is cleared for a zero moment.
                Dim n_no_limit_My, n_no_limit_Mz As Boolean
                n_no_limit_My = False
                n_no_limit_Mz = False

                If (Vedy > 0.5 * VplymedT) And (Vedz > 0.5 * VplzmedT) Then

                    ShearAffect_y = True
                    ShearAffect_z = True
                    ShearAffectMy = True
                    ShearAffectMz = True

                    Dim ShearRTY As New clsGeneric.DevolverResultadosBS
                    ' Class 1 or 2 takes the shear-reduced moment from Shear.Mrd_V, which also
                    ' receives the EN 1993-1-5 options.
                    ShearRTY = Shear.Mrd_V(True, Vedy, 1.0, 1.0, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    ' Only the Mrd member of the returned structure is used as the y resistance
                    ' with shear.
                    Dim MyVrdT As Double = ShearRTY.Mrd

                    Dim ShearRTZ As New clsGeneric.DevolverResultadosBS
                    ShearRTZ = Shear.Mrd_V(False, Vedz, 1.0, 1.0, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    ' MzVrdT is the z resistance with shear from the same call with the axis flag
                    ' False.
                    Dim MzVrdT As Double = ShearRTZ.Mrd

                    ' a = (A − 2·b·tf)/A, limited to 0.5. Example: A = 5000, b = 200, tf = 10
                    ' gives a = 1000/5000 = 0.2.
                    Dim nWminAy As Double = Math.Min(((Profile.A - 2 * Profile.b * Profile.tf) / (Profile.A)), 0.5)
                    If AxialForceType = AxialForceEnum.Tension Then
                        ' For tension the ratio uses Aorig, matching the Aorig basis of ANt.
                        nWminAy = Math.Min(((Profile.Aorig - 2 * Profile.b * Profile.tf) / (Profile.Aorig)), 0.5)
                    End If
                    ' ANt already holds A·fy/γM0, so the γM0 here cancels and n = Ned /
                    ' (A·fy·ky,θ/γM,fi), i.e. Ned / NEd_Rt. Example: Ned = 300 kN, A = 5000 mm²,
                    ' fy = 235, ky,θ = 0.6, γM,fi = 1 gives n = 300000 / 705000 ≈ 0.43.
                    Dim n As Double = Ned / (kfy(temperature, False) * ANt * gamaM0 / gamaMfi)

                    ' h_less is the web depth between the flanges. Example: h = 420 and tf = 10
                    ' give 400. It feeds the web-based axial limits below.
                    Dim h_less As Double = Profile.h - 2 * Profile.tf

                    ' This is the default text. Each branch below that applies an axial reduction
                    ' replaces it.
                    message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    Dim MyNrdT, MzNrdT As Double
                    Dim ahy_chs, ahZ_chs As Double
                    Dim auxNrdY, auxNrdZ, MyNrdT_i, MzNrdT_i As Double
                    ' Hollow sections use the (1 − n)/(1 − 0.5a) reduction for each axis, never
                    ' above the moment without axial force. CHS then overrides this with its own
                    ' rule.
                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        ' My is reduced with the flange-based ratio (b, tf), and Mz with the
                        ' web-based ratio (h, tw).
                        Dim nWminAz As Double = Math.Min(((Profile.A - 2 * Profile.b * Profile.tf) / (Profile.A)), 0.5)
                        ' nWminBy is the web-based ratio. Example: A = 5000, h = 200 and tw = 5
                        ' give (5000 − 2000)/5000 = 0.6, which is capped to 0.5.
                        Dim nWminBy As Double = Math.Min(((Profile.A - 2 * Profile.h * Profile.tw) / (Profile.A)), 0.5)
                        If AxialForceType = AxialForceEnum.Tension Then
                            nWminAz = Math.Min(((Profile.Aorig - 2 * Profile.b * Profile.tf) / (Profile.Aorig)), 0.5)
                            nWminBy = Math.Min(((Profile.Aorig - 2 * Profile.h * Profile.tw) / (Profile.Aorig)), 0.5)
                        End If



                        ' Example: n = 0.3 and a = 0.4 give 0.7/0.8 = 0.875, so MN = 0.875·MV.
                        auxNrdY = MyVrdT * ((1 - n) / (1 - 0.5 * nWminAz))
                        MyNrdT_i = MyVrdT
                        ' The Min keeps MN at or below MV. Example: n = 0.1 and a = 0.5 give
                        ' 0.9/0.75 = 1.2, so MyNrdT stays MyVrdT.
                        MyNrdT = Math.Min(auxNrdY, MyNrdT_i)
                        auxNrdZ = MzVrdT * ((1 - n) / (1 - 0.5 * nWminBy))
                        MzNrdT_i = MzVrdT
                        ' The z axis follows the same rule with the web-based ratio. A factor of 1
                        ' or more leaves MzVrdT unchanged.
                        MzNrdT = Math.Min(auxNrdZ, MzNrdT_i)

                        ' If either axis is reduced, the message says the axial force was taken
                        ' into account.
                        If MyNrdT = auxNrdY Or MzNrdT = auxNrdZ Then
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        ' The flag is set only on a strict reduction. An equal value leaves it
                        ' False.
                        If MyNrdT < MyVrdT Then
                            n_no_limit_My = True
                        End If
                        If MzNrdT < MzVrdT Then
                            n_no_limit_Mz = True
                        End If


                        ' Round tubes reduce each axis's resistance to M·(1 − n^1.7). Example: n
                        ' = 0.3 gives 0.3^1.7 ≈ 0.129, so the factor is about 0.871. The exponents
                        ' are fixed at 2.
                        If Profile.Type = clsSection.ProfileType.CHS Then
                            ' For CHS this overwrites the hollow-section result from above. For 0
                            ' ≤ n ≤ 1 the factor 1 − n^1.7 lies between 0 and 1, so MyVrdT is
                            ' never raised.
                            MyNrdT = MyVrdT * (1 - (n) ^ (1.7))
                            MzNrdT = MzVrdT * (1 - (n) ^ (1.7))
                            n_no_limit_My = True
                            n_no_limit_Mz = True

                            ahy_chs = 2.0
                            ahZ_chs = 2.0
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            ' For RHS both exponents are 1.66/(1 − 1.13n²), capped at 6. Example:
                            ' n = 0.3 gives 1.66/0.898 ≈ 1.85.
                            ahy_chs = Math.Min(1.66 / (1 - 1.13 * (n) ^ (2)), 6)
                            ' RHS uses one shared exponent for both axes. Example: n = 0 gives
                            ' 1.66, and the cap of 6 is reached only as 1 − 1.13n² approaches
                            ' 0.28.
                            ahZ_chs = ahy_chs
                        End If

                    Else
                        ' VB gives And a higher precedence than Or, so this reads (N ≤ 0.25·Npl,fi
                        ' And N ≤ 0.5·hw·tw·fy,θ) Or factor ≥ 1. The y-axis moment is kept
                        ' unreduced when either holds.
                        If Ned <= 0.25 * ANt * kfy(temperature, False) * gamaM0 / gamaMfi And Ned <= 0.5 * h_less * Profile.tw * kfy(temperature, False) * Profile.fy20 / (gamaMfi) Or ((1 - n) / (1 - 0.5 * nWminAy)) >= 1 Then
                            ' Example: Npl,fi = 705000 N gives a first limit of 176250 N. With hw
                            ' = 400, tw = 10, fy = 235 and ky = 0.6, the web limit is 282000 N, so
                            ' Ned = 150000 N keeps My unreduced.
                            MyNrdT = MyVrdT
                        Else
                            ' Example: n = 0.43 and a = 0.2 give 0.57/0.9 ≈ 0.633, so My drops to
                            ' about 63 % of MyVrdT.
                            MyNrdT = Min(MyVrdT * ((1 - n) / (1 - 0.5 * nWminAy)), MyVrdT)
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                            If MyNrdT < MyVrdT Then
                                n_no_limit_My = True
                            End If
                        End If


                        ' Example: hw = 400, tw = 10, fy = 235 and ky = 0.6 give 564000 N. Any Ned
                        ' up to that value leaves the z moment unreduced.
                        If Ned <= h_less * Profile.tw * Profile.fy20 * kfy(temperature, False) / (gamaMfi) Then
                            MzNrdT = MzVrdT
                        Else
                            ' Even above the web limit, n no greater than a keeps the z resistance
                            ' unchanged.
                            If n <= nWminAy Then
                                MzNrdT = MzVrdT
                            Else
                                ' Example: n = 0.43 and a = 0.2 give ((0.23)/(0.8))² ≈ 0.083, so
                                ' the factor is about 0.917.
                                MzNrdT = MzVrdT * (1 - ((n - nWminAy) / (1 - nWminAy)) ^ (2))
                                message = T.T("bending moment, taking into account the effect of the axial force.")
                                n_no_limit_Mz = True
                            End If
                        End If


                        ahy_chs = 2.0
                        ahZ_chs = Math.Max(5 * n, 1)

                    End If

                    ' A zero moment has no reduction to report, so its flag is cleared whatever
                    ' the branch above set.
                    If Medy = 0 Then
                        n_no_limit_My = False
                    End If
                    If Medz = 0 Then
                        n_no_limit_Mz = False
                    End If

                    ' With one moment absent the exponents drop to 1. The single-moment branch
                    ' below is linear in any case.
                    If Medy = 0 Then
                        ahZ_chs = 1.0
                    End If
                    If Medz = 0 Then
                        ahy_chs = 1.0
                    End If

                    ' Medy and Medz were made non-negative at the start, so the ratios raised to
                    ' non-integer exponents below stay real numbers.
                    If Medy = 0 Or Medz = 0 Then

                        Dim MEd As Double
                        Dim Mrd As Double

                        If Medy = 0 Then
                            MEd = Medz
                            Mrd = MzNrdT
                        Else
                            MEd = Medy
                            Mrd = MyNrdT

                        End If
                        ' There is no separate axial term, because n has already reduced Mrd.
                        u0 = Abs(MEd) / Mrd
                    Else
                        ' This is the biaxial criterion (Mz/MN,z)^β + (My/MN,y)^α. Example: 0.6² +
                        ' 0.5² = 0.61 passes.
                        u0 = (Medz / MzNrdT) ^ ahZ_chs + (Medy / MyNrdT) ^ ahy_chs
                    End If

                    ' As in class 3, a u0 of exactly 1 is verified and shown with "< 1.0".
                    If u0 > 1 Then
                        message = T.T("Cross-sectional resistance is not verified!")
                        results.message2 = FormatarNum(u0, 3) & " > 1.0"
                        results.valid = False
                        results.message = message
                    Else
                        message = T.T("The cross-sectional resistance is verified!")
                        results.message2 = FormatarNum(u0, 3) & " < 1.0"
                        results.valid = True
                        results.message = message
                    End If


                ElseIf (Vedy <= 0.5 * VplymedT) And (Vedz > 0.5 * VplzmedT) Then


                    ' Only the z shear is high here. The y axis starts from the unreduced fire
                    ' moment, and z from the shear-reduced one.
                    ShearAffect_y = False
                    ShearAffect_z = True
                    ShearAffectMy = False
                    ShearAffectMz = True

                    ' Without y shear, the unreduced fire moment about y is the starting value.
                    MyNt = Bending.Mrd(True, 1.0, 1.0, False, temperature, False)

                    ' Only the z axis goes through Shear.Mrd_V, with the same EN 1993-1-5 options
                    ' as in the both-shear case.
                    Dim shearRTZ As New clsGeneric.DevolverResultadosBS
                    shearRTZ = Shear.Mrd_V(False, Vedz, 1.0, 1.0, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    Dim MzVrdT As Double = shearRTZ.Mrd


                    Dim nWminAy As Double = Math.Min(((Profile.A - 2 * Profile.b * Profile.tf) / (Profile.A)), 0.5)
                    If AxialForceType = AxialForceEnum.Tension Then
                        nWminAy = Math.Min(((Profile.Aorig - 2 * Profile.b * Profile.tf) / (Profile.Aorig)), 0.5)

                    End If

                    ' n is the same ratio as in the both-shear case: Ned over the fire-temperature
                    ' axial resistance built from ANt.
                    Dim n As Double = Ned / (kfy(temperature, False) * ANt * gamaM0 / gamaMfi)
                    Dim MyNrdT As Double
                    Dim h_less As Double = Profile.h - 2 * Profile.tf

                    message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                    Dim MzNrdT, auxNrdY, auxNrdZ, MyNrdT_i, MzNrdT_i As Double
                    Dim ahy_chs, ahZ_chs As Double
                    ' The hollow-section and I-section paths below repeat the both-shear logic.
                    ' The only change is the y base value, which is MyNt.
                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then


                        Dim nWminAz As Double = Math.Min(((Profile.A - 2 * Profile.b * Profile.tf) / (Profile.A)), 0.5)
                        Dim nWminBy As Double = Math.Min(((Profile.A - 2 * Profile.h * Profile.tw) / (Profile.A)), 0.5)
                        If AxialForceType = AxialForceEnum.Tension Then
                            nWminAz = Math.Min(((Profile.Aorig - 2 * Profile.b * Profile.tf) / (Profile.Aorig)), 0.5)
                            nWminBy = Math.Min(((Profile.Aorig - 2 * Profile.h * Profile.tw) / (Profile.Aorig)), 0.5)
                        End If

                        ' The same hollow-section reduction as in the both-shear case, except that
                        ' y starts from MyNt because the y shear is low.
                        auxNrdY = MyNt * ((1 - n) / (1 - 0.5 * nWminAz))
                        ' Example: MyNt = 100e6, n = 0.3 and a = 0.4 give auxNrdY = 87.5e6, so
                        ' MyNrdT = 87.5e6.
                        MyNrdT_i = MyNt
                        MyNrdT = Math.Min(auxNrdY, MyNrdT_i)
                        auxNrdZ = MzVrdT * ((1 - n) / (1 - 0.5 * nWminBy))
                        MzNrdT_i = MzVrdT
                        MzNrdT = Math.Min(auxNrdZ, MzNrdT_i)

                        If MyNrdT = auxNrdY Or MzNrdT = auxNrdZ Then
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        ' The y flag is compared against MyNt here because that is the y base in
                        ' this case.
                        If MyNrdT < MyNt Then
                            n_no_limit_My = True
                        End If
                        If MzNrdT < MzVrdT Then
                            n_no_limit_Mz = True
                        End If


                        If Profile.Type = clsSection.ProfileType.CHS Then
                            ' For CHS the y resistance is MyNt·(1 − n^1.7), and the earlier Min
                            ' result is discarded.
                            MyNrdT = MyNt * (1 - (n) ^ (1.7))
                            MzNrdT = MzVrdT * (1 - (n) ^ (1.7))
                            n_no_limit_My = True
                            n_no_limit_Mz = True

                            ahy_chs = 2.0
                            ahZ_chs = 2.0
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            ahy_chs = Math.Min(1.66 / (1 - 1.13 * (n) ^ (2)), 6)
                            ahZ_chs = ahy_chs
                        End If


                    Else
                        ' These are the same two-limit test and factor test as in the both-shear
                        ' case, applied to MyNt.
                        If Ned <= 0.25 * ANt * kfy(temperature, False) * gamaM0 / gamaMfi And Ned <= 0.5 * h_less * Profile.tw * kfy(temperature, False) * Profile.fy20 / (gamaMfi) Or ((1 - n) / (1 - 0.5 * nWminAy)) >= 1 Then
                            MyNrdT = MyNt
                        Else
                            MyNrdT = Min(MyNt * ((1 - n) / (1 - 0.5 * nWminAy)), MyNt)
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                            If MyNrdT < MyNt Then
                                n_no_limit_My = True
                            End If
                        End If

                        ' The z web limit uses the same hw·tw·fy·ky/γM,fi product as before, with
                        ' MzVrdT as the value kept.
                        If Ned <= h_less * Profile.tw * Profile.fy20 * kfy(temperature, False) / (gamaMfi) Then
                            MzNrdT = MzVrdT
                        Else
                            If n <= nWminAy Then
                                MzNrdT = MzVrdT
                            Else
                                ' Example: n = 0.6 and a = 0.5 give ((0.1)/(0.5))² = 0.04, so
                                ' MzNrdT = 0.96·MzVrdT.
                                MzNrdT = MzVrdT * (1 - ((n - nWminAy) / (1 - nWminAy)) ^ (2))
                                message = T.T("bending moment, taking into account the effect of the axial force.")
                                n_no_limit_Mz = True
                            End If
                        End If


                        ahy_chs = 2.0
                        ' The z exponent is 5n with a floor of 1, as in the both-shear case.
                        ' Example: n = 0.3 gives 1.5.
                        ahZ_chs = Math.Max(5 * n, 1)

                    End If

                    If Medy = 0 Then
                        n_no_limit_My = False
                    End If
                    If Medz = 0 Then
                        n_no_limit_Mz = False
                    End If

                    If Medy = 0 Then
                        ahZ_chs = 1.0
                    End If
                    If Medz = 0 Then
                        ahy_chs = 1.0
                    End If
                    If Medy = 0 Or Medz = 0 Then

                        Dim MEd As Double
                        Dim Mrd As Double

                        If Medy = 0 Then
                            MEd = Medz
                            Mrd = MzNrdT
                        Else
                            MEd = Medy
                            Mrd = MyNrdT
                        End If
                        ' The single-moment ratio has no separate axial term, because n has
                        ' already lowered Mrd.
                        u0 = Abs(MEd) / Mrd
                    Else
                        ' Example: z ratio 0.5 with β = 1.5 gives about 0.354, and y ratio 0.7
                        ' with α = 2 gives 0.49, so u0 ≈ 0.84.
                        u0 = (Medz / MzNrdT) ^ ahZ_chs + (Medy / MyNrdT) ^ ahy_chs
                    End If

                    If u0 > 1 Then
                        message = T.T("Cross-sectional resistance is not verified!")
                        results.message2 = FormatarNum(u0, 3) & " > 1.0"
                        results.valid = False
                        results.message = message
                    Else
                        message = T.T("The cross-sectional resistance is verified!")
                        results.message2 = FormatarNum(u0, 3) & " < 1.0"
                        results.valid = True
                        results.message = message
                    End If

                ElseIf (Vedy > 0.5 * VplymedT) And (Vedz <= 0.5 * VplzmedT) Then

                    ' Only the y shear is high here. The y axis uses the shear-reduced moment, and
                    ' z starts from the unreduced fire moment.
                    ShearAffect_y = True
                    ShearAffect_z = False
                    ShearAffectMy = True
                    ShearAffectMz = False

                    Dim ShearRTY As New clsGeneric.DevolverResultadosBS

                    ShearRTY = Shear.Mrd_V(True, Vedy, 1.0, 1.0, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    Dim MyVrdT As Double = ShearRTY.Mrd

                    ' MzNt is recomputed with the same arguments as before, so it is the z
                    ' resistance without shear.
                    MzNt = Bending.Mrd(False, 1.0, 1.0, False, temperature, False)

                    Dim nWminAy As Double = Min(((Profile.A - 2 * Profile.b * Profile.tf) / (Profile.A)), 0.5)
                    If AxialForceType = AxialForceEnum.Tension Then
                        nWminAy = Min(((Profile.Aorig - 2 * Profile.b * Profile.tf) / (Profile.Aorig)), 0.5)

                    End If

                    ' The same n formula applies here. Example: Ned = 200e3 against an axial
                    ' resistance of 800e3 gives n = 0.25.
                    Dim n As Double = Ned / (kfy(temperature, False) * ANt * gamaM0 / gamaMfi)
                    Dim MyNrdT As Double
                    Dim h_less As Double = Profile.h - 2 * Profile.tf

                    message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                    Dim MzNrdT, auxNrdY, auxNrdZ, MyNrdT_i, MzNrdT_i As Double
                    Dim ahy_chs, ahZ_chs As Double
                    ' The hollow-section path mirrors the z-shear case, with y based on MyVrdT and
                    ' z on MzNt.
                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        Dim nWminAz As Double = Min(((Profile.A - 2 * Profile.b * Profile.tf) / (Profile.A)), 0.5)
                        Dim nWminBy As Double = Min(((Profile.A - 2 * Profile.h * Profile.tw) / (Profile.A)), 0.5)
                        If AxialForceType = AxialForceEnum.Tension Then
                            nWminAz = Min(((Profile.Aorig - 2 * Profile.b * Profile.tf) / (Profile.Aorig)), 0.5)
                            nWminBy = Min(((Profile.Aorig - 2 * Profile.h * Profile.tw) / (Profile.Aorig)), 0.5)
                        End If

                        auxNrdY = MyVrdT * ((1 - n) / (1 - 0.5 * nWminAz))
                        MyNrdT_i = MyVrdT
                        MyNrdT = Math.Min(auxNrdY, MyNrdT_i)
                        ' The z-axis starts from MzNt here because the z shear is low.
                        auxNrdZ = MzNt * ((1 - n) / (1 - 0.5 * nWminBy))
                        ' The z base here is MzNt, and the Min keeps MzNrdT at or below it.
                        MzNrdT_i = MzNt
                        MzNrdT = Math.Min(auxNrdZ, MzNrdT_i)

                        If MyNrdT = auxNrdY Or MzNrdT = auxNrdZ Then
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If


                        If MyNrdT < MyVrdT Then
                            n_no_limit_My = True
                        End If
                        ' The z flag is compared against MzNt, the z base in this case.
                        If MzNrdT < MzNt Then
                            n_no_limit_Mz = True
                        End If


                        If Profile.Type = clsSection.ProfileType.CHS Then
                            MyNrdT = MyVrdT * (1 - (n) ^ (1.7))
                            ' For CHS the z resistance is MzNt·(1 − n^1.7). Example: n = 0.3 gives
                            ' about 0.871·MzNt.
                            MzNrdT = MzNt * (1 - (n) ^ (1.7))
                            n_no_limit_My = True
                            n_no_limit_Mz = True

                            ahy_chs = 2.0
                            ahZ_chs = 2.0
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            ahy_chs = Math.Min(1.66 / (1 - 1.13 * (n) ^ (2)), 6)
                            ahZ_chs = ahy_chs
                        End If


                    Else

                        ' These are the same y limits as in the other cases, with MyVrdT as the
                        ' value kept or reduced.
                        If Ned <= 0.25 * ANt * kfy(temperature, False) * gamaM0 / gamaMfi And Ned <= 0.5 * h_less * Profile.tw * kfy(temperature, False) * Profile.fy20 / (gamaMfi) Or ((1 - n) / (1 - 0.5 * nWminAy)) >= 1 Then
                            MyNrdT = MyVrdT
                        Else
                            MyNrdT = Min(MyVrdT * ((1 - n) / (1 - 0.5 * nWminAy)), MyVrdT)
                            message = T.T("bending moment, taking into account the effect of the axial force.")
                            If MyNrdT < MyVrdT Then
                                n_no_limit_My = True
                            End If
                        End If


                        ' The web limit decides whether MzNt is used unreduced.
                        If Ned <= h_less * Profile.tw * Profile.fy20 * kfy(temperature, False) / (gamaMfi) Then
                            MzNrdT = MzNt
                        Else
                            If n <= nWminAy Then
                                MzNrdT = MzNt
                            Else
                                ' Example: n = 0.3 and a = 0.2 give ((0.1)/(0.8))² ≈ 0.016, so the
                                ' factor is about 0.984.
                                MzNrdT = MzNt * (1 - ((n - nWminAy) / (1 - nWminAy)) ^ (2))
                                message = T.T("bending moment, taking into account the effect of the axial force.")
                                n_no_limit_Mz = True
                            End If
                        End If


                        ahy_chs = 2.0
                        ahZ_chs = Math.Max(5 * n, 1)

                    End If

                    If Medy = 0 Then
                        n_no_limit_My = False
                    End If
                    If Medz = 0 Then
                        n_no_limit_Mz = False
                    End If
                    If Medy = 0 Then
                        ahZ_chs = 1.0
                    End If
                    If Medz = 0 Then
                        ahy_chs = 1.0
                    End If

                    If Medy = 0 Or Medz = 0 Then

                        Dim MEd As Double
                        Dim Mrd As Double

                        If Medy = 0 Then
                            MEd = Medz
                            Mrd = MzNrdT

                        Else
                            MEd = Medy
                            Mrd = MyNrdT

                        End If
                        ' Example: Medy = 80e6 and MyNrdT = 100e6 give u0 = 0.8, so the section is
                        ' verified.
                        u0 = Abs(MEd) / Mrd
                    Else
                        ' Example: z ratio 0.4 with β = 1 and y ratio 0.8 with α = 2 give 0.4 +
                        ' 0.64 = 1.04, so the section is not verified.
                        u0 = (Medz / MzNrdT) ^ ahZ_chs + (Medy / MyNrdT) ^ ahy_chs
                    End If

                    If u0 > 1 Then
                        message = T.T("Cross-sectional resistance is not verified!")
                        results.message2 = FormatarNum(u0, 3) & " > 1.0"
                        results.valid = False
                        results.message = message
                    Else
                        message = T.T("The cross-sectional resistance is verified!")
                        results.message2 = FormatarNum(u0, 3) & " < 1.0"
                        results.valid = True
                        results.message = message
                    End If

                End If
            End If
        End If
        ' This runs on every path that does not raise and overwrites message, so the class field
        ' ends with only the shear summary.
        If ShearAffectMy And ShearAffectMz Then
            ' Only the local flags set in the class 3 and class 1 or 2 shear cases are read here.
            ' The ShearAffect fields can differ from them, for example when a fire-stage branch
            ' set them and no class branch ran.
            message = T.T("It was necessary to take into account the effect of shear on My,Rd and Mz,Rd.")
        ElseIf ShearAffectMy Then
            message = T.T("It was necessary to take into account the effect of shear on My,Rd.")
        ElseIf ShearAffectMz Then
            message = T.T("It was necessary to take into account the effect of shear on Mz,Rd.")
        Else
            message = T.T("It was not necessary to take into account the effect of shear.")
        End If
        ' u0 is a class field. On every path it is copied here into the returned result.
        results.u0 = u0
        ' The returned object carries the verdict and message2 set by the chosen branch, or by
        ' ReductionFactor_NM, together with the field u0 just copied into it.
        Return results
    End Function

End Class
