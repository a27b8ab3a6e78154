' Checks a steel cross-section at a given temperature under axial force, bending about both axes
' and shear in both directions, and returns a utilisation u0 with verdict text in a
' DevolverResultados. It first flags class 4 sections, then checks the shear–moment interaction at
' 20 °C and again at the design temperature, raising a VB error when a moment exceeds its
' shear-reduced resistance. It then branches on section class: class 3 adds linear ratios of
' moments and axial force, while class 1 or 2 either delegates to ReductionFactor_NM when shear is
' low or reduces the moment resistances for shear and axial force before combining them with
' exponents. It reads and writes class-level state such as isClass4, ShearAffect_y, ShearAffect_z
' and u0, and relies on Profile, Shear, Bending, kfy and the partial factors gamaM0 and gamaMfi.
Imports Fidesc4.clsCrossSectionTemp

Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

    ''' <summary>
    ''' Ned is the axial force, Medy and Medz the bending moments, Vedy and Vedz the shear forces,
    ''' and temperature is in °C; moments are multiplied by 10^-6 before being shown in kNm, so they
    ''' are carried in N·mm. The function name doubles as the result variable, so every field set on
    ''' ReductionFactor_NMV in the body is what is returned. Failed preliminary shear checks and
    ''' class 4 sections leave through Err.Raise rather than through the result.
    ''' </summary>
    Public Function ReductionFactor_NMV(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double, ByVal temperature As Double) As DevolverResultados

        Dim Mrd0y, Mrd0z As Double
        Dim Shear0y, Shear0z As Boolean
        Dim Message As String
        Dim k_E_theta_fi As Double

        ' Only u0 and message are reset here; valid and message2 are written solely in the verdict
        ' blocks further down or come with the ReductionFactor_NM result.
        ReductionFactor_NMV.u0 = 0
        ReductionFactor_NMV.message = ""

        ' The section counts as class 4 when the classification for the given load type returns 4
        ' about either axis. Because VB's And and Or do not short-circuit, all four classification
        ' calls run on every call, including the tension ones under compression and the reverse.
        If (AxialForceType = AxialForceEnum.Compression And Profile.classeNMy( _
            Ned) = 4) Or (AxialForceType = AxialForceEnum.Compression And Profile.classeNMz( _
            Ned) = 4) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTy( _
            Ned, Medy) = 4) Or (AxialForceType = AxialForceEnum.Tension And Profile.classeFTz(Ned _
            , Medz) = 4) Then
            ' isClass4 is a class field; it selects the kfy variant used by k_E_theta_fi and by
            ' the plastic axial and shear resistances computed later in this call.
            isClass4 = True
            ' Profile.Class4_Properties runs before any resistance below reads Profile, so it has
            ' to stay ahead of them.
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        Message = ""
        Dim shearBucklingNote As String = ""
        ' The web slenderness (h − 2·tf)/tw is compared with 72·epsilon/eta_shear; only a note is
        ' stored, appended to the returned message at the end. Example: h = 300, tf = 10, tw = 7
        ' gives 40, below a limit of 60 when epsilon = 1 and eta_shear = 1.2, so no note.
        If (Profile.h - 2 * Profile.tf) / Profile.tw > 72 / eta_shear * Profile.epsilon Then
            shearBucklingNote = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
        End If

        ' Shear resistance at normal temperature
        Dim Npl_y_0_Rd As Double
        Dim VRdy_c_0 As Double

        Dim Npl_z_0_Rd As Double
        Dim VRdz_c_0 As Double

        ' Moment resistances reduced for shear, used only by the class 3 case where both shear
        ' components are significant.
        Dim MeVRdy_obl As Double
        Dim MeVRdz_obl As Double

        'coefficient ro:
        Dim Aw_r As Double
        Dim Afz_r As Double
        ' Aw_r equals hw²·tw/4 written as (hw·tw)²/(4·tw); scaled by the shear factor, it is
        ' subtracted from Wply for class 1 or 2. Example: hw = 280, tw = 7 gives 1960²/28 = 137
        ' 200 mm³.
        Aw_r = ((Profile.h - 2 * Profile.tf) * Profile.tw) ^ 2 / (4 * Profile.tw)
        ' Afz_r plays the same role for the z axis, built from the z shear area as Av²/(8·tf).
        ' Example: Av = 3000 mm², tf = 10 gives 9 000 000/80 = 112 500 mm³.
        Afz_r = (Profile.Av(False, eta_shear) ^ 2) / (8 * Profile.tf)


        ' Moments are magnitudes from here on, so every comparison with a resistance below ignores
        ' sign; being ByVal, the caller's values are untouched.
        Medy = Math.Abs(Medy)
        Medz = Math.Abs(Medz)
        ' The same check runs here at 20 °C and again at the design temperature once the ambient
        ' shear checks have passed.
        checkNMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, 20)


        ' Resistance of the shear force for normal temperature:
        Npl_y_0_Rd = Profile.Av(True, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        ' Despite the Npl names, these are plastic shear resistances Av·fy/(√3·gamaMfi) at 20 °C,
        ' with Av(True, …) for the y direction and Av(False, …) for z.
        Npl_z_0_Rd = Profile.Av(False, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)

        ' ShearAffect_y and ShearAffect_z are class fields; they are set for the ambient check and
        ' then overwritten by each later block.
        ShearAffect_y = False
        ShearAffect_z = False
        ' Shear counts only above half the plastic shear resistance. Because the z test is an
        ' ElseIf, the z axis is checked here only when the y shear stays at or below its limit.
        If (Vedy > 0.5 * Npl_y_0_Rd) Then
            ShearAffect_y = True
            ' Shear reduction factor (2·V/Vpl − 1)²: V = 0.75·Vpl gives (1.5 − 1)² = 0.25, and V =
            ' Vpl gives 1.
            VRdy_c_0 = (2 * Vedy / Npl_y_0_Rd - 1) ^ 2
            ' Class 3 takes the reduced moment from Shear.Mrd_V_3, class 1 or 2 subtracts the
            ' factored area term from the plastic modulus, and class 4 stops with error 1022.
            If (Medy <> 0) And (Vedy <> 0) And (Profile.classeVMy() = 3) Then
                Mrd0y = Shear.Mrd_V_3(True, Vedy, Npl_y_0_Rd, True, False)
            ElseIf (Medy <> 0) And (Vedy <> 0) And (Profile.classeVMy() < 3) Then
                Mrd0y = (Profile.Wply - VRdy_c_0 * Aw_r) * Profile.fy20 / gamaM0
            ElseIf Profile.classeVMy() > 3 Then
                Message = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Message)
            End If
            ' Medy is already non-negative, so error 1010 is raised whenever the moment exceeds
            ' the shear-reduced resistance, which is shown in kNm with three decimals.
            If Medy > Mrd0y Then
                Message = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                Message &= vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mrd0y * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")
                Message &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Message)
            End If
        ElseIf (Vedz > 0.5 * Npl_z_0_Rd) Then
            ' Mirror of the y-axis check, using the z shear area, Wplz and Afz_r.
            ShearAffect_z = True
            ' Same factor for z; for example Vedz = 0.6·Vpl gives (1.2 − 1)² = 0.04.
            VRdz_c_0 = (2 * Vedz / Npl_z_0_Rd - 1) ^ 2
            If (Medz <> 0) And (Vedz <> 0) And (Profile.classeVMz() = 3) Then
                Mrd0z = Shear.Mrd_V_3(False, Vedz, Npl_z_0_Rd, True, False)
            ElseIf (Medz <> 0) And (Vedz <> 0) And (Profile.classeVMz() < 3) Then
                Mrd0z = (Profile.Wplz - VRdz_c_0 * Afz_r) * Profile.fy20 / gamaM0
            ElseIf Profile.classeVMz() > 3 Then
                Message = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Message)
            End If
            ' Raises error 1010 with the z-axis wording when Medz exceeds Mrd0z.
            If Medz > Mrd0z Then
                Message = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                Message &= vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mrd0z * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")
                Message &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Message)
            End If
        End If

        ' Second pass at the design temperature. k_E_theta_fi, set just after, follows the class 4
        ' flag, unlike the kfy(temperature, False) calls in the shear–moment formulas further
        ' down.
        checkNMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, temperature)
        'coefficient of reduction:
        k_E_theta_fi = kfy(temperature, isClass4)

        ' Nd0_y_t_theta is the ambient axial resistance A·fy/gamaM0; later blocks turn it into the
        ' temperature value by multiplying by kfy·gamaM0/gamaMfi.
        Dim Nd0_y_t_theta As Double
        Dim NfRd_t_theta As Double
        Dim VfRd_t_theta As Double

        Dim MedyRd_M_N0fi As Double
        Dim MedzRd_M_N0fi As Double

        Nd0_y_t_theta = Profile.A * Profile.fy20 / gamaM0
        ' Under tension the scaling by Aorig/A swaps A for Aorig, giving Aorig·fy/gamaM0. The same
        ' swap appears in every Npl and ro computation below.
        If AxialForceType = AxialForceEnum.Tension Then Nd0_y_t_theta *= Profile.Aorig / Profile.A

        ' Computation of the resistance moment:
        MedyRd_M_N0fi = Bending.Mrd(True, 1, 1, False, temperature, False)
        ' Bending resistances at the design temperature without shear or axial reduction; the
        ' class blocks below recompute or replace them.
        MedzRd_M_N0fi = Bending.Mrd(False, 1, 1, False, temperature, False)

        ' Compute the plastic shear resistance:
        NfRd_t_theta = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi)
        ' Plastic shear resistances at temperature, NfRd_t_theta for y and VfRd_t_theta for z,
        ' each the 20 °C formula scaled by kfy(temperature, isClass4).
        VfRd_t_theta = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi)

        ' Compute the bending moments Myd.V and Mzd.V at the critical temperature
        Dim VedyRd_t_theta As Double
        ' Shear-reduced moment resistances at temperature, filled only when the matching shear
        ' exceeds half its resistance.
        Dim VedzRd_t_theta As Double


        Dim VRdy_c As Double
        Dim VRdz_c As Double
        ShearAffect_y = False
        ShearAffect_z = False
        ' Same half-resistance rule and y-before-z ElseIf order as the ambient check, but a
        ' failure raises error 1028 and names the temperature.
        If Vedy > 0.5 * NfRd_t_theta Then
            ShearAffect_y = True
            ' Example: Vedy = 0.8·NfRd_t_theta gives (1.6 − 1)² = 0.36, so 0.36·Aw_r is removed
            ' from Wply in the class 1 or 2 formula.
            VRdy_c = (2 * Vedy / NfRd_t_theta - 1) ^ 2
            If Profile.classeVMy() = 3 Then
                VedyRd_t_theta = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, NfRd_t_theta, False, False)
            ElseIf Profile.classeVMy() < 3 Then
                ' The plastic reduced moment here is scaled by kfy(temperature, False) and divided
                ' by gamaMfi rather than gamaM0.
                VedyRd_t_theta = (Profile.Wply - VRdy_c * Aw_r) * Profile.fy20 * kfy(temperature, False) / gamaMfi
            Else
                Message = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Message)
            End If
            ' Error 1028 ends the call when the moment exceeds the shear-reduced resistance at
            ' temperature.
            If Medy > VedyRd_t_theta Then
                Message = T.T("The design moment is higher than the design resistance moment at ") & CStr(temperature) & " ºC"
                Message &= vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(VedyRd_t_theta * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-2!")
                Message &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , Message)
            End If
        ElseIf Vedz > 0.5 * VfRd_t_theta Then
            ShearAffect_z = True
            VRdz_c = (2 * Vedz / VfRd_t_theta - 1) ^ 2
            If Profile.classeVMz() = 3 Then
                VedzRd_t_theta = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, VfRd_t_theta, False, False)
            ElseIf Profile.classeVMz() < 3 Then
                VedzRd_t_theta = (Profile.Wplz - VRdz_c * Afz_r) * Profile.fy20 * kfy(temperature, False) / gamaMfi
            Else
                Message = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Message)
            End If
            If Medz > VedzRd_t_theta Then
                Message = T.T("The design moment is higher than the design resistance moment at ") & CStr(temperature) & " ºC"
                Message &= vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(VedzRd_t_theta * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-2!")
                Message &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , Message)
            End If
        End If

        ' VB binds And tighter than Or, so this reads as four (load type And class = 3) pairs
        ' joined by Or, like the class 4 test above. This branch is tested before the class 1 or 2
        ' one, so a section that is class 3 about one axis and class 1 or 2 about the other is
        ' checked here.
        If AxialForceType = AxialForceEnum.Compression And Profile.classeNMy( _
            Ned) = 3 Or AxialForceType = AxialForceEnum.Compression And Profile.classeNMz( _
            Ned) = 3 Or AxialForceType = AxialForceEnum.Tension And Profile.classeFTy( _
            Ned, Medy) = 3 Or AxialForceType = AxialForceEnum.Tension And Profile.classeFTz(Ned _
            , Medz) = 3 Then

            ' Computation of the resistance under M/N/V for class 3 sections
            Dim Npl_t_theta_Rd As Double

            ' Plastic axial resistance at temperature, A·k_E_theta_fi·fy/gamaMfi, with Aorig
            ' replacing A under tension.
            Npl_t_theta_Rd = Profile.A * k_E_theta_fi * Profile.fy20 / gamaMfi
            If AxialForceType = AxialForceEnum.Tension Then Npl_t_theta_Rd *= Profile.Aorig / Profile.A

            ' Computation of the plastic shear resistance:
            NfRd_t_theta = Profile.Av(True, eta_shear) * Profile.fy20 * k_E_theta_fi / (Math.Sqrt(3) * gamaMfi)
            ' Shear resistances are recomputed with k_E_theta_fi, the same factors as the values
            ' computed before this branch.
            VfRd_t_theta = Profile.Av(False, eta_shear) * Profile.fy20 * k_E_theta_fi / (Math.Sqrt(3) * gamaMfi)

            ' Computation of the resistance moment:
            MedyRd_M_N0fi = Bending.Mrd(True, 1, 1, False, temperature, False)
            MedzRd_M_N0fi = Bending.Mrd(False, 1, 1, False, temperature, False)
            ' The four shear cases that follow cover every combination: neither, both, only z or
            ' only y above half its resistance. Each ends by setting u0 and the verdict fields.
            ShearAffect_y = False
            ShearAffect_z = False

            ' Test the presence of the shear force
            If (Vedy <= 0.5 * NfRd_t_theta) And (Vedz <= 0.5 * VfRd_t_theta) Then
                ' there is no combination

                If Medy = 0 Or Medz = 0 Then
                    ' With one moment zero, only the other enters the check. If both are zero,
                    ' Medz is chosen and u0 reduces to Ned/Npl_t_theta_Rd.
                    Dim Med_check As Double
                    Dim MRd_check As Double
                    If Medy = 0 Then
                        Med_check = Medz
                        MRd_check = MedzRd_M_N0fi
                    Else
                        Med_check = Medy
                        MRd_check = MedyRd_M_N0fi
                    End If
                    ' Linear class 3 interaction written to the class field u0. Example: Medy/MRd
                    ' = 0.5 and Ned/Npl = 0.3 give u0 = 0.8.
                    u0 = Math.Abs(Med_check) / MRd_check + Ned / Npl_t_theta_Rd
                Else
                    ' Both moments present, so three linear ratios are added; for example 0.4 +
                    ' 0.3 + 0.2 = 0.9, which passes.
                    u0 = Math.Abs(Medz) / MedzRd_M_N0fi + Math.Abs(Medy) / MedyRd_M_N0fi + Ned / Npl_t_theta_Rd
                End If

                ' u0 above 1 fails; exactly 1 takes the verified branch and is shown with "< 1.0".
                If u0 > 1 Then
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    ' message2 carries u0 with three decimals and the comparison sign; message
                    ' carries the temperature, the kfy factor taken without the class 4 flag, and
                    ' the verdict.
                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " > 1.0"
                    ReductionFactor_NMV.valid = False
                    ReductionFactor_NMV.message = Message
                Else
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " < 1.0"
                    ReductionFactor_NMV.valid = True
                    ReductionFactor_NMV.message = Message
                End If

                Message = T.T("bending moment. It was not necessary to take into account the effect of shear.")

            ElseIf (Vedy > 0.5 * NfRd_t_theta) And (Vedz > 0.5 * VfRd_t_theta) Then
                ' Combination Vz and Vy
                ShearAffect_y = True
                ' Both shear components exceed half their resistance, so both moment resistances
                ' come from Shear.Mrd_V_3 at temperature. Shear0y and Shear0z record which axes
                ' were shear-reduced for the closing summary.
                ShearAffect_z = True
                Shear0y = True
                Shear0z = True

                'Calculation of the co-existent moment due to the shear
                MeVRdy_obl = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, NfRd_t_theta, False, False)
                MeVRdz_obl = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, VfRd_t_theta, False, False)
                Message = T.T("bending moment, taking into account the effect of shear.")


                ' Same single-axis and biaxial rule as the no-shear case, now using the
                ' shear-reduced resistances.
                If Medy = 0 Or Medz = 0 Then
                    Dim Med_check As Double
                    Dim MRd_check As Double
                    If Medy = 0 Then
                        Med_check = Medz
                        MRd_check = MeVRdz_obl
                    Else
                        Med_check = Medy
                        MRd_check = MeVRdy_obl
                    End If
                    u0 = Math.Abs(Med_check) / MRd_check + Ned / Npl_t_theta_Rd
                Else
                    u0 = Math.Abs(Medz) / MeVRdz_obl + Math.Abs(Medy) / MeVRdy_obl + Ned / Npl_t_theta_Rd
                End If

                If u0 > 1 Then
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " > 1.0"
                    ReductionFactor_NMV.valid = False
                    ReductionFactor_NMV.message = Message
                Else
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " < 1.0"
                    ReductionFactor_NMV.valid = True
                    ReductionFactor_NMV.message = Message
                End If

            ElseIf (Vedy <= 0.5 * NfRd_t_theta) And (Vedz > 0.5 * VfRd_t_theta) Then
                ' Combination only with Vz :
                ShearAffect_y = False
                ' Only z shear is significant: the Mz resistance is shear-reduced, while the My
                ' resistance stays the plain value from Bending.Mrd.
                ShearAffect_z = True

                Shear0y = False
                Shear0z = True

                'Calculation of the co-existent Myd.
                MedyRd_M_N0fi = Bending.Mrd(True, 1, 1, False, temperature, False)

                Dim MzRd_V_t_theta As Double
                ' Class 3 z resistance reduced by shear; the y resistance recomputed just above
                ' carries no shear reduction.
                MzRd_V_t_theta = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, VfRd_t_theta, False, False)


                If Medy = 0 Or Medz = 0 Then
                    Dim Med_check As Double
                    Dim MRd_check As Double
                    If Medy = 0 Then
                        Med_check = Medz
                        MRd_check = MzRd_V_t_theta
                    Else
                        Med_check = Medy
                        MRd_check = MedyRd_M_N0fi
                    End If
                    ' Example: Medy = 0, Medz/MzRd_V_t_theta = 0.7 and Ned/Npl = 0.25 give u0 =
                    ' 0.95.
                    u0 = Math.Abs(Med_check) / MRd_check + Ned / Npl_t_theta_Rd
                Else
                    u0 = Math.Abs(Medz) / MzRd_V_t_theta + Math.Abs(Medy) / MedyRd_M_N0fi + Ned / Npl_t_theta_Rd
                End If

                If u0 > 1 Then
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " > 1.0"
                    ReductionFactor_NMV.valid = False
                    ReductionFactor_NMV.message = Message
                Else
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " < 1.0"
                    ReductionFactor_NMV.valid = True
                    ReductionFactor_NMV.message = Message
                End If

            ElseIf (Vedy > 0.5 * NfRd_t_theta) And (Vedz <= 0.5 * VfRd_t_theta) Then
                ' Combination only with Vy :

                ShearAffect_y = True
                ' Only y shear is significant: the My resistance comes from Shear.Mrd_V_3 and the
                ' Mz resistance from Bending.Mrd without reduction.
                ShearAffect_z = False

                Shear0y = True
                Shear0z = False

                ' Calculation of the co-existent bending moment due to shear
                Dim MyRd_V_t_theta As Double
                MyRd_V_t_theta = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, NfRd_t_theta, False, False)

                ' Calculation of the co-existent Mzd
                MedzRd_M_N0fi = Bending.Mrd(False, 1, 1, False, temperature, False)

                Message = T.T("bending moment, taking into account the effect of shear.")

                ' Example with both moments: Medz/MedzRd = 0.2, Medy/MyRd_V = 0.5 and Ned/Npl =
                ' 0.4 give u0 = 1.1, so the section fails.
                If Medy = 0 Or Medz = 0 Then
                    Dim Med_check As Double
                    Dim MRd_check As Double
                    If Medy = 0 Then
                        Med_check = Medz
                        MRd_check = MedzRd_M_N0fi
                    Else
                        Med_check = Medy
                        MRd_check = MyRd_V_t_theta
                    End If
                    u0 = Math.Abs(Med_check) / MRd_check + Ned / Npl_t_theta_Rd
                Else
                    u0 = Math.Abs(Medz) / MedzRd_M_N0fi + Math.Abs(Medy) / MyRd_V_t_theta + Ned / Npl_t_theta_Rd
                End If

                If u0 > 1 Then
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " > 1.0"
                    ReductionFactor_NMV.valid = False
                    ReductionFactor_NMV.message = Message
                Else
                    Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Message &= vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " < 1.0"
                    ReductionFactor_NMV.valid = True
                    ReductionFactor_NMV.message = Message
                End If

            End If             ' Combinations of the shear force


        ElseIf AxialForceType = AxialForceEnum.Compression And Profile.classeNMy( _
            Ned) < 3 Or AxialForceType = AxialForceEnum.Compression And Profile.classeNMz( _
            Ned) < 3 Or AxialForceType = AxialForceEnum.Tension And Profile.classeFTy( _
            Ned, Medy) < 3 Or AxialForceType = AxialForceEnum.Tension And Profile.classeFTz(Ned _
            , Medz) < 3 Then

            ' Computation of the resistance under M/N/V for class 1 or 2 sections
            Dim Npl_t_theta_Rd As Double

            ' Compute the plastic normal resistance:
            Npl_t_theta_Rd = Profile.A * k_E_theta_fi * Profile.fy20 / gamaMfi
            ' The class 1 or 2 branch runs only when no classification returned 3 and at least one
            ' returned less than 3; otherwise the final Else raises error 1022. Its plastic axial
            ' resistance uses the same A or Aorig rule as the class 3 block.
            If AxialForceType = AxialForceEnum.Tension Then Npl_t_theta_Rd *= Profile.Aorig / Profile.A

            ' Compute the plastic shear resistance:
            NfRd_t_theta = Profile.Av(True, eta_shear) * Profile.fy20 * k_E_theta_fi / (Math.Sqrt(3) * gamaMfi)
            VfRd_t_theta = Profile.Av(False, eta_shear) * Profile.fy20 * k_E_theta_fi / (Math.Sqrt(3) * gamaMfi)

            ShearAffect_y = False
            ShearAffect_z = False

            ' With neither shear above half its resistance, the whole result is replaced by
            ' ReductionFactor_NM's. Nothing in this branch assigns u0, so the value copied into
            ' the result at the end is the class field as it stands after that call.
            If Vedy <= 0.5 * NfRd_t_theta And Vedz <= 0.5 * VfRd_t_theta Then
                ' NO combination
                ReductionFactor_NMV = ReductionFactor_NM(AxialForceType, Ned, Medy, Medz, temperature, True)
                Message = T.T("bending moment. It was not necessary to take into account the effect of shear.")

            Else

                ' Local markers of whether the axial force lowered a moment resistance; they are
                ' cleared for any axis with zero moment before u0 is formed.
                Dim ShearAffect_y_Flag As Boolean = False
                Dim ShearAffect_z_Flag As Boolean = False
                ' ShearResult is reused for each Shear.Mrd_V call in the shear cases below.
                Dim ShearResult As DevolverResultadosBS

                ' Both shear components are significant, so both moment resistances start from
                ' Shear.Mrd_V and each may then be reduced further for axial force.
                If (Vedy > 0.5 * NfRd_t_theta) And (Vedz > 0.5 * VfRd_t_theta) Then
                    'combination Vz and Vy
                    ShearAffect_y = True
                    ShearAffect_z = True
                    Shear0y = True
                    Shear0z = True

                    ' Calculation of the co-existent moment due to the shear
                    Dim MeVRdy_V As Double
                    Dim MeVRdz_V As Double
                    ' Shear.Mrd_V returns a DevolverResultadosBS, and only its Mrd, the
                    ' shear-reduced moment resistance at temperature, is used. The EN 1993-1-5
                    ' options are passed through unchanged.
                    ShearResult = Shear.Mrd_V(True, Vedy, 1, 1, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    MeVRdy_V = ShearResult.Mrd

                    ShearResult = Shear.Mrd_V(False, Vedz, 1, 1, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    MeVRdz_V = ShearResult.Mrd

                    ' ro_y_0 is the area share outside the two flanges, (A − 2·b·tf)/A, capped at
                    ' 0.5. Example: A = 5000, b = 150, tf = 10 gives 2000/5000 = 0.4.
                    Dim ro_y_0 As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                    If (AxialForceType = clsCrossSectionTemp.AxialForceEnum.Tension) Then ro_y_0 = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)

                    ' Interaction factor between the moment and axial force:
                    Dim nd_y_t_theta As Double = Ned / (kfy(temperature, False) * Nd0_y_t_theta * gamaM0 / gamaMfi)

                    ' nd_y_t_theta, computed just above, is Ned over the axial resistance at
                    ' temperature: multiplying Nd0_y_t_theta by gamaM0/gamaMfi turns A·fy/gamaM0
                    ' into A·fy/gamaMfi, and kfy then scales it. Example: Ned = 300 kN against
                    ' 1000 kN gives 0.3.
                    Dim hw As Double = Profile.h - 2 * Profile.tf
                    Dim MeVRdy_oblDef As Double
                    Dim MeVRdz_oblDef As Double
                    Dim alfa_y As Double
                    Dim belta_y As Double
                    Message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    ' Hollow sections (CHS and RHS or SHS) reduce both axes with (1 − n)/(1 −
                    ' 0.5·ro) and take their exponents from n; other sections use separate y and z
                    ' rules.
                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        Dim ro_y As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        ' ro_z uses h and tw in place of b and tf, giving the share for the other
                        ' pair of walls.
                        Dim ro_z As Double = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)
                        If (AxialForceType = clsCrossSectionTemp.AxialForceEnum.Tension) Then
                            ro_y = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                            ro_z = Math.Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)
                        End If

                        ' The reduced resistance is capped at the unreduced one by the Min.
                        ' Example: n = 0.3, ro_y = 0.4 gives 0.7/0.8 = 0.875·MeVRdy_V; whenever n
                        ' ≤ 0.5·ro the factor is at least 1 and the cap applies.
                        Dim Med0_y_Rd_t_theta_red As Double = MeVRdy_V * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_y))
                        Dim Med0_y_Rd_t_theta_Induz As Double = MeVRdy_V
                        MeVRdy_oblDef = Math.Min(Med0_y_Rd_t_theta_red, Med0_y_Rd_t_theta_Induz)

                        Dim Med0_z_Rd_t_theta_red As Double = MeVRdz_V * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_z))
                        Dim Med0_z_Rd_t_theta_Induz As Double = MeVRdz_V
                        MeVRdz_oblDef = Math.Min(Med0_z_Rd_t_theta_red, Med0_z_Rd_t_theta_Induz)

                        ' The message reports an axial reduction when either Min picked the
                        ' reduced value; a tie also counts, so n = 0.5·ro selects the "taking into
                        ' account" wording.
                        If (MeVRdy_oblDef = Med0_y_Rd_t_theta_red) Or (MeVRdz_oblDef = Med0_z_Rd_t_theta_red) Then
                            Message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            Message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        ' The flags mark an axis whose resistance the axial reduction actually
                        ' lowered.
                        If MeVRdy_oblDef < MeVRdy_V Then
                            ShearAffect_y_Flag = True
                        End If

                        If MeVRdz_oblDef < MeVRdz_V Then
                            ShearAffect_z_Flag = True
                        End If

                        ' Circular sections replace both values with each axis's M·(1 − n^1.7) and
                        ' use exponent 2 on both axes. Example: n = 0.3 gives 0.3^1.7 ≈ 0.129, so
                        ' 0.871·M.
                        If Profile.Type = clsSection.ProfileType.CHS Then
                            MeVRdy_oblDef = MeVRdy_V * (1 - nd_y_t_theta ^ 1.7)
                            MeVRdz_oblDef = MeVRdz_V * (1 - nd_y_t_theta ^ 1.7)

                            ShearAffect_y_Flag = True
                            ShearAffect_z_Flag = True

                            ' Apply the critical section of the CHS:
                            alfa_y = 2
                            belta_y = 2
                            Message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            ' Exponent for RHS or SHS, capped at 6. Example: n = 0.3 gives 1.66/(1
                            ' − 0.1017) ≈ 1.848, used for both axes.
                            alfa_y = Math.Min(1.66 / (1 - 1.13 * nd_y_t_theta ^ 2), 6)
                            belta_y = alfa_y
                        End If

                    Else
                        ' Other section types, y axis: VB reads this as (Ned ≤ 0.25·Npl,fi And Ned
                        ' ≤ 0.5·hw·tw·k·fy/gamaMfi) Or factor ≥ 1, so either both axial limits
                        ' hold or the reduction factor would not lower the resistance. Otherwise
                        ' (1 − n)/(1 − 0.5·ro_y_0) is applied; n = 0.3 and ro_y_0 = 0.4 give
                        ' 0.875·MeVRdy_V.
                        If Ned <= 0.25 * Nd0_y_t_theta * kfy(temperature, False) * gamaM0 / gamaMfi And Ned <= 0.5 * hw * Profile.tw * kfy(temperature, False) * Profile.fy20 / gamaMfi Or (1 - nd_y_t_theta) / (1 - 0.5 * ro_y_0) >= 1 Then
                            ' No reduction of the resistance moment due to the axial force.
                            MeVRdy_oblDef = MeVRdy_V
                        Else
                            ' Reduction of the moment resistance by the axial force.
                            MeVRdy_oblDef = Math.Min(MeVRdy_V * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_y_0)), MeVRdy_V)
                            Message = T.T("bending moment, taking into account the effect of the axial force.")

                            If MeVRdy_oblDef < MeVRdy_V Then
                                ShearAffect_y_Flag = True
                            End If
                        End If

                        ' z axis: no reduction while Ned stays within the web's axial resistance
                        ' hw·tw·fy·k/gamaMfi.
                        If Ned <= hw * Profile.tw * Profile.fy20 * kfy(temperature, False) / gamaMfi Then
                            ' No reduction of the moment resistance due to the axial force.
                            MeVRdz_oblDef = MeVRdz_V
                        Else
                            ' Beyond that limit the z resistance is reduced only when n exceeds
                            ' ro_y_0, by 1 − ((n − ro)/(1 − ro))². Example: n = 0.4 and ro_y_0 =
                            ' 0.2 give 1 − 0.25² = 0.9375·MeVRdz_V.
                            If nd_y_t_theta <= ro_y_0 Then
                                MeVRdz_oblDef = MeVRdz_V
                            Else
                                ' Reduction of the moment resistance by the axial force.
                                MeVRdz_oblDef = MeVRdz_V * (1 - ((nd_y_t_theta - ro_y_0) / (1 - ro_y_0)) ^ 2)
                                Message = T.T("bending moment, taking into account the effect of the axial force.")
                                ShearAffect_z_Flag = True
                            End If
                        End If

                        alfa_y = 2
                        ' alfa_y is the exponent on the y ratio and belta_y the one on the z
                        ' ratio. Example: n = 0.3 gives belta_y = 1.5, and any n ≤ 0.2 gives 1.
                        belta_y = Math.Max(5 * nd_y_t_theta, 1)
                    End If

                    If Medy = 0 Then ShearAffect_y_Flag = False
                    If Medz = 0 Then ShearAffect_z_Flag = False
                    ' With a zero moment the exponents fall back to 1, and the single-axis path
                    ' below uses a plain ratio.
                    If (Medy = 0) Then belta_y = 1
                    If (Medz = 0) Then alfa_y = 1

                    ' No Ned term here, unlike class 3, because the axial force is already folded
                    ' into MeVRdy_oblDef and MeVRdz_oblDef. With both moments zero, u0 becomes 0.
                    If (Medy = 0) Or (Medz = 0) Then
                        Dim Med_check As Double
                        Dim MRd_check As Double
                        If Medy = 0 Then
                            Med_check = Medz
                            MRd_check = MeVRdz_oblDef
                        Else
                            Med_check = Medy
                            MRd_check = MeVRdy_oblDef
                        End If
                        u0 = Math.Abs(Med_check) / MRd_check
                    Else
                        ' Example: alfa_y = 2, belta_y = 1.5, Medy/MyRd = 0.6 and Medz/MzRd = 0.4
                        ' give 0.36 + 0.253 ≈ 0.613, which passes.
                        u0 = (Medz / MeVRdz_oblDef) ^ belta_y + (Medy / MeVRdy_oblDef) ^ alfa_y
                    End If

                    If u0 > 1 Then
                        Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                        Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                        Message &= vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                        ' Same verdict formatting as the class 3 blocks, including "< 1.0" for u0
                        ' equal to 1.
                        ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " > 1.0"
                        ReductionFactor_NMV.valid = False
                        ReductionFactor_NMV.message = Message
                    Else
                        Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                        Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                        Message &= vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                        ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " < 1.0"
                        ReductionFactor_NMV.valid = True
                        ReductionFactor_NMV.message = Message
                    End If

                ElseIf Vedy <= 0.5 * NfRd_t_theta And Vedz > 0.5 * VfRd_t_theta Then
                    ' combination Vz:
                    ShearAffect_y = False
                    ' Only z shear is significant: the y side starts from Bending.Mrd without
                    ' shear reduction and the z side from Shear.Mrd_V, and both then follow the
                    ' axial rules of the two-shear case.
                    ShearAffect_z = True

                    Shear0y = False
                    Shear0z = True

                    'Calculation of the co-existent Myd:
                    MedyRd_M_N0fi = Bending.Mrd(True, 1, 1, False, temperature, False)

                    ' Calculation of the co-existent moment due to the shear
                    Dim MeVRdz_V As Double
                    ShearResult = Shear.Mrd_V(False, Vedz, 1, 1, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    MeVRdz_V = ShearResult.Mrd

                    ' ro_y_0 and nd_y_t_theta are recomputed with the same formulas as in the
                    ' two-shear case, since each shear case declares its own locals.
                    Dim ro_y_0 As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                    If (AxialForceType = clsCrossSectionTemp.AxialForceEnum.Tension) Then ro_y_0 = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)

                    'Factor of interaction with the axial force
                    Dim nd_y_t_theta As Double = Ned / (kfy(temperature, False) * Nd0_y_t_theta * gamaM0 / gamaMfi)
                    Dim hw As Double = Profile.h - 2 * Profile.tf
                    Dim MeVRdy_oblDef As Double
                    Dim MeVRdz_oblDef As Double
                    Dim alfa_y As Double
                    Dim belta_y As Double
                    Message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        Dim ro_y As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        Dim ro_z As Double = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                        If (AxialForceType = clsCrossSectionTemp.AxialForceEnum.Tension) Then
                            ro_y = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                            ro_z = Math.Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)
                        End If

                        ' Same hollow-section reduction as above, applied to MedyRd_M_N0fi for y
                        ' and MeVRdz_V for z.
                        Dim Med0_y_Rd_t_theta_red As Double = MedyRd_M_N0fi * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_y))
                        Dim Med0_y_Rd_t_theta_Induz As Double = MedyRd_M_N0fi
                        MeVRdy_oblDef = Math.Min(Med0_y_Rd_t_theta_red, Med0_y_Rd_t_theta_Induz)
                        Dim Med0_z_Rd_t_theta_red As Double = MeVRdz_V * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_z))
                        Dim Med0_z_Rd_t_theta_Induz As Double = MeVRdz_V
                        MeVRdz_oblDef = Math.Min(Med0_z_Rd_t_theta_red, Med0_z_Rd_t_theta_Induz)

                        If (MeVRdy_oblDef = Med0_y_Rd_t_theta_red) Or (MeVRdz_oblDef = Med0_z_Rd_t_theta_red) Then
                            Message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            Message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        If MeVRdy_oblDef < MedyRd_M_N0fi Then
                            ShearAffect_y_Flag = True
                        End If

                        If MeVRdz_oblDef < MeVRdz_V Then
                            ShearAffect_z_Flag = True
                        End If

                        ' Circular hollow sections again replace both values with the 1 − n^1.7
                        ' form and use exponent 2 on both axes.
                        If Profile.Type = clsSection.ProfileType.CHS Then
                            MeVRdy_oblDef = MedyRd_M_N0fi * (1 - nd_y_t_theta ^ 1.7)
                            MeVRdz_oblDef = MeVRdz_V * (1 - nd_y_t_theta ^ 1.7)

                            ShearAffect_y_Flag = True
                            ShearAffect_z_Flag = True

                            ' Apply the critical section of the CHS:
                            alfa_y = 2
                            belta_y = 2
                            Message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            alfa_y = Math.Min(1.66 / (1 - 1.13 * nd_y_t_theta ^ 2), 6)
                            belta_y = alfa_y
                        End If


                    Else
                        ' Same grouping as in the two-shear case: both axial limits together, or a
                        ' factor not below 1, leave MedyRd_M_N0fi unreduced.
                        If Ned <= 0.25 * Nd0_y_t_theta * kfy(temperature, False) * gamaM0 / gamaMfi And Ned <= 0.5 * hw * Profile.tw * kfy(temperature, False) * Profile.fy20 / gamaMfi Or (1 - nd_y_t_theta) / (1 - 0.5 * ro_y_0) >= 1 Then
                            'No reduction of the moment resistance due to the axial force.
                            MeVRdy_oblDef = MedyRd_M_N0fi
                        Else
                            ' Reduction of the moment resistance due to the axial force:
                            MeVRdy_oblDef = Math.Min(MedyRd_M_N0fi * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_y_0)), MedyRd_M_N0fi)
                            Message = T.T("bending moment, taking into account the effect of the axial force.")

                            If MeVRdy_oblDef < MedyRd_M_N0fi Then
                                ShearAffect_y_Flag = True
                            End If
                        End If

                        ' The z resistance stays unreduced within the web resistance or while n ≤
                        ' ro_y_0.
                        If Ned <= hw * Profile.tw * Profile.fy20 * kfy(temperature, False) / gamaMfi Then
                            ' No reduction of the moment due to the axial force.
                            MeVRdz_oblDef = MeVRdz_V
                        Else
                            If nd_y_t_theta <= ro_y_0 Then
                                MeVRdz_oblDef = MeVRdz_V
                            Else
                                ' Reduction of the moment resistance due to the axial force:
                                MeVRdz_oblDef = MeVRdz_V * (1 - ((nd_y_t_theta - ro_y_0) / (1 - ro_y_0)) ^ 2)
                                Message = T.T("bending moment, taking into account the effect of the axial force.")
                                ShearAffect_z_Flag = True
                            End If
                        End If
                        alfa_y = 2
                        ' Exponents as in the two-shear case: 2 on the y ratio and max(5·n, 1) on
                        ' the z ratio.
                        belta_y = Math.Max(5 * nd_y_t_theta, 1)

                    End If

                    If Medy = 0 Then ShearAffect_y_Flag = False
                    If Medz = 0 Then ShearAffect_z_Flag = False
                    If (Medy = 0) Then belta_y = 1
                    If (Medz = 0) Then alfa_y = 1

                    ' Single-axis and biaxial combination identical to the two-shear case.
                    If (Medy = 0) Or (Medz = 0) Then
                        Dim Med_check As Double
                        Dim MRd_check As Double
                        If Medy = 0 Then
                            Med_check = Medz
                            MRd_check = MeVRdz_oblDef
                        Else
                            Med_check = Medy
                            MRd_check = MeVRdy_oblDef
                        End If
                        u0 = Math.Abs(Med_check) / MRd_check
                    Else
                        u0 = (Medz / MeVRdz_oblDef) ^ belta_y + (Medy / MeVRdy_oblDef) ^ alfa_y
                    End If

                    If u0 > 1 Then
                        Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                        Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                        Message &= vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                        ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " > 1.0"
                        ReductionFactor_NMV.valid = False
                        ReductionFactor_NMV.message = Message
                    Else
                        Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                        Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                        Message &= vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                        ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " < 1.0"
                        ReductionFactor_NMV.valid = True
                        ReductionFactor_NMV.message = Message
                    End If

                ElseIf Vedy > 0.5 * NfRd_t_theta And Vedz <= 0.5 * VfRd_t_theta Then
                    ' combination Vy
                    ShearAffect_y = True
                    ' Only y shear is significant: the My resistance comes from Shear.Mrd_V and
                    ' the Mz resistance from Bending.Mrd, and the axial reductions then follow the
                    ' same rules.
                    ShearAffect_z = False

                    Shear0y = True
                    Shear0z = False

                    'Calculation of the co-existent moment due to the shear.
                    Dim MeVRdy_V As Double
                    ShearResult = Shear.Mrd_V(True, Vedy, 1, 1, temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    MeVRdy_V = ShearResult.Mrd

                    'Calculation of the co-existent Mzd:
                    MedzRd_M_N0fi = Bending.Mrd(False, 1, 1, False, temperature, False)

                    Dim ro_y_0 As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                    If (AxialForceType = clsCrossSectionTemp.AxialForceEnum.Tension) Then ro_y_0 = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)

                    'Factor of the interaction with the axial force.
                    Dim nd_y_t_theta As Double = Ned / (kfy(temperature, False) * Nd0_y_t_theta * gamaM0 / gamaMfi)
                    Dim hw As Double = Profile.h - 2 * Profile.tf
                    Dim MeVRdy_oblDef As Double
                    Dim MeVRdz_oblDef As Double
                    Dim alfa_y As Double
                    Dim belta_y As Double
                    Message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        Dim ro_y As Double = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        Dim ro_z As Double = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)
                        If (AxialForceType = clsCrossSectionTemp.AxialForceEnum.Tension) Then
                            ro_y = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                            ro_z = Math.Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)
                        End If

                        ' Hollow-section reduction applied to MeVRdy_V for y and MedzRd_M_N0fi for
                        ' z.
                        Dim Med0_y_Rd_t_theta_red As Double = MeVRdy_V * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_y))
                        Dim Med0_y_Rd_t_theta_Induz As Double = MeVRdy_V
                        MeVRdy_oblDef = Math.Min(Med0_y_Rd_t_theta_red, Med0_y_Rd_t_theta_Induz)

                        Dim Med0_z_Rd_t_theta_red As Double = MedzRd_M_N0fi * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_z))
                        Dim Med0_z_Rd_t_theta_Induz As Double = MedzRd_M_N0fi
                        MeVRdz_oblDef = Math.Min(Med0_z_Rd_t_theta_red, Med0_z_Rd_t_theta_Induz)

                        If (MeVRdy_oblDef = Med0_y_Rd_t_theta_red) Or (MeVRdz_oblDef = Med0_z_Rd_t_theta_red) Then
                            Message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            Message = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        If MeVRdy_oblDef < MeVRdy_V Then
                            ShearAffect_y_Flag = True
                        End If

                        If MeVRdz_oblDef < MedzRd_M_N0fi Then
                            ShearAffect_z_Flag = True
                        End If

                        ' The CHS case again sets 1 − n^1.7 on both axes and exponent 2, as in the
                        ' other shear cases.
                        If Profile.Type = clsSection.ProfileType.CHS Then
                            MeVRdy_oblDef = MeVRdy_V * (1 - nd_y_t_theta ^ 1.7)
                            MeVRdz_oblDef = MedzRd_M_N0fi * (1 - nd_y_t_theta ^ 1.7)

                            ShearAffect_y_Flag = True
                            ShearAffect_z_Flag = True

                            ' Apply the critical section of the CHS:
                            alfa_y = 2
                            belta_y = 2
                            Message = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            alfa_y = Math.Min(1.66 / (1 - 1.13 * nd_y_t_theta ^ 2), 6)
                            belta_y = alfa_y
                        End If


                    Else
                        ' Same y-axis test and reduction as the other two shear cases, applied to
                        ' MeVRdy_V.
                        If Ned <= 0.25 * Nd0_y_t_theta * kfy(temperature, False) * gamaM0 / gamaMfi And Ned <= 0.5 * hw * Profile.tw * kfy(temperature, False) * Profile.fy20 / gamaMfi Or (1 - nd_y_t_theta) / (1 - 0.5 * ro_y_0) >= 1 Then
                            ' No reduction of the resistance moment due to axial force
                            MeVRdy_oblDef = MeVRdy_V
                        Else
                            ' Apply the reduction of the moment resistance due to the axial force.
                            MeVRdy_oblDef = Math.Min(MeVRdy_V * ((1 - nd_y_t_theta) / (1 - 0.5 * ro_y_0)), MeVRdy_V)
                            Message = T.T("bending moment, taking into account the effect of the axial force.")

                            If MeVRdy_oblDef < MeVRdy_V Then
                                ShearAffect_y_Flag = True
                            End If
                        End If

                        ' z reduction on the plain bending resistance. Example: n = 0.5 and ro_y_0
                        ' = 0.4 give 1 − (0.1/0.6)² ≈ 0.972·MedzRd_M_N0fi.
                        If Ned <= hw * Profile.tw * Profile.fy20 * kfy(temperature, False) / gamaMfi Then
                            ' No reduction of the moment resistance due to the axial force.
                            MeVRdz_oblDef = MedzRd_M_N0fi
                        Else
                            If nd_y_t_theta <= ro_y_0 Then
                                MeVRdz_oblDef = MedzRd_M_N0fi
                            Else
                                ' Reduction of the moment resistance due to the axial force.
                                MeVRdz_oblDef = MedzRd_M_N0fi * (1 - ((nd_y_t_theta - ro_y_0) / (1 - ro_y_0)) ^ 2)
                                Message = T.T("bending moment, taking into account the effect of the axial force.")
                                ShearAffect_z_Flag = True
                            End If
                        End If
                        alfa_y = 2
                        belta_y = Math.Max(5 * nd_y_t_theta, 1)
                    End If

                    If Medy = 0 Then ShearAffect_y_Flag = False
                    If Medz = 0 Then ShearAffect_z_Flag = False
                    If (Medy = 0) Then belta_y = 1
                    If (Medz = 0) Then alfa_y = 1

                    If (Medy = 0) Or (Medz = 0) Then
                        Dim Med_check As Double
                        Dim MRd_check As Double
                        If Medy = 0 Then
                            Med_check = Medz
                            MRd_check = MeVRdz_oblDef
                        Else
                            Med_check = Medy
                            MRd_check = MeVRdy_oblDef
                        End If
                        u0 = Math.Abs(Med_check) / MRd_check
                    Else
                        ' Biaxial combination; for example alfa_y = 2, belta_y = 1 and ratios 0.7
                        ' on y and 0.2 on z give 0.49 + 0.2 = 0.69.
                        u0 = (Medz / MeVRdz_oblDef) ^ belta_y + (Medy / MeVRdy_oblDef) ^ alfa_y
                    End If

                    If u0 > 1 Then
                        Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                        Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                        Message &= vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                        ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " > 1.0"
                        ReductionFactor_NMV.valid = False
                        ReductionFactor_NMV.message = Message
                    Else
                        Message = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                        Message &= vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                        Message &= vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                        ReductionFactor_NMV.message2 = FormatarNum(u0, 3) & " < 1.0"
                        ReductionFactor_NMV.valid = True
                        ReductionFactor_NMV.message = Message
                    End If

                End If             ' End of the combination of the shear

            End If
        Else
            ' Reached when no classification returned 3 or less, and the call ends with error
            ' 1022.
            Message = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
            Err.Raise(1022, , Message)
        End If

        ' Unification of the messages.

        If Shear0y And Shear0z Then
            ' Shear0y and Shear0z start False and are set only in the shear-interaction cases of
            ' the class blocks; they pick the summary sentence.
            Message = T.T("It was necessary to take into account the effect of shear on My,Rd and Mz,Rd.")
        ElseIf Shear0y Then
            Message = T.T("It was necessary to take into account the effect of shear on My,Rd.")
        ElseIf Shear0z Then
            Message = T.T("It was necessary to take into account the effect of shear on Mz,Rd.")
        Else
            Message = T.T("It was not necessary to take into account the effect of shear.")
        End If

        ' The shear buckling note from the start is the only text appended to the returned message
        ' after the verdict.
        If shearBucklingNote <> "" Then ReductionFactor_NMV.message = ReductionFactor_NMV.message & vbCr & vbCr & shearBucklingNote
        ' u0 here is the class-level field written by the class blocks, so its last value becomes
        ' the returned utilisation.
        ReductionFactor_NMV.u0 = u0
        Return ReductionFactor_NMV
    End Function

End Class
