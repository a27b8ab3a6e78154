' Checks a steel cross-section under combined axial force and bending in fire, and can also check
' it at ambient (20 ºC) resistances, returning a result record with a utilisation ratio and
' messages. The single method classifies the section through the Profile class functions. For
' class 3 or 4 it uses elastic or effective properties, otherwise plastic ones, then runs
' gross-overload guards that raise errors before any interaction is computed. It reads and writes
' shared state: the Profile object, the isClass4, u0, Mnyrd and MfiEd members, and the shared
' clsSection.perfil_invertido flag, so a Class 4 monosymmetric check can permanently invert the
' profile it works on.
Partial Public Class clsCrossSection : Inherits clsGeneric
    ''' <summary>
    ''' The result carries the utilisation in u0 plus valid, message, message2, TextRes, ClasseCS
    ''' and zpl_NM. Gross overloads and failed check20 ambient checks do not return; they raise an
    ''' error with code 1033, 1038, 1039 or 1040. Forces are in N and moments in N·mm, as the 0.001
    ''' and 0.000001 factors in the messages convert them to kN and kNm.
    ''' </summary>
    Public Function ReductionFactor_NM(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal temperature As Double, ByVal check20 As Boolean) As clsGeneric.DevolverResultados
        Dim i As DevolverResultados
        i.u0 = 0
        i.message = ""
        Dim fw As String
        Dim kEfc As Double
        Dim WyEff_sup As Double
        Dim WyEff_inf As Double
        Dim Wy As Double
        Dim Wz As Double
        ' zpl_NM stays 0 except in the monosymmetric plastic branch, which records the
        ' stress-change position there.
        i.zpl_NM = 0

        ' One direction being class 4 makes the whole section class 4; compression uses
        ' classeNMy/classeNMz, tension uses classeFTy/classeFTz with the signed moment.
        ' Class4_Properties refreshes Class4Properties here, before the effective moduli below
        ' read it.
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 4) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4) Then
            isClass4 = True
            'Section properties of class 4
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' ClasseCS takes the higher of the two bending classes when both moments act and is left
        ' untouched when both are zero; it is always taken from the compression class functions,
        ' also under tension.
        If Medy <> 0 And Medz = 0 Then
            i.ClasseCS = Profile.classeNMy(Ned)
        ElseIf Medz <> 0 And Medy = 0 Then
            i.ClasseCS = Profile.classeNMz(Ned)
        ElseIf Medz <> 0 And Medy <> 0 Then
            i.ClasseCS = Math.Max(Profile.classeNMz(Ned), Profile.classeNMy(Ned))
        End If

        fw = ""

        ' Absolute values are taken only after the class functions above have seen the signed
        ' moments; from here on sign matters only through Ned*zs in the Class 4 monosymmetric
        ' branch.
        Medy = Math.Abs(Medy)
        Medz = Math.Abs(Medz)

        ' kEfc multiplies fy20 in every fire resistance below and is computed with isClass4, so
        ' the class decision above must come first.
        kEfc = kfy(temperature, isClass4)

        Dim NplRd20, Nfi_Rd, h_2tf As Double

        ' Ambient plastic axial resistance; in tension the ratio swaps A for Aorig, giving
        ' Aorig*fy20/gamaM0.
        NplRd20 = Profile.A * Profile.fy20 / gamaM0
        If AxialForceType = AxialForceEnum.Tension Then
            NplRd20 *= Profile.Aorig / Profile.A

        End If

        ' Fire plastic axial resistance, with the same Aorig swap in tension; it is used only by
        ' the I-section limits in the plastic branch.
        Nfi_Rd = Profile.A * Profile.fy20 * kEfc / gamaMfi
        If AxialForceType = AxialForceEnum.Tension Then
            Nfi_Rd *= Profile.Aorig / Profile.A

        End If


        ' Clear web height between the flanges, used for the web axial capacity in the I-section
        ' plastic branch.
        h_2tf = Profile.h - 2 * Profile.tf


        ' Wy and Wz hold resistances (modulus times fy20/gamaM0), not moduli: elastic or effective
        ' for class 3 or 4 in a loaded direction, plastic otherwise.
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) >= 3) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) >= 3) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) >= 3) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) >= 3) Then
            ' For a compressed class 4 Iass section the smaller of the top and bottom effective
            ' resistances governs Wy, while Wz stays gross elastic.
            If Profile.Type = clsSection.ProfileType.Iass And isClass4 = True And AxialForceType = AxialForceEnum.Compression Then
                'Warping deformation effects - for class 4 beams
                WyEff_sup = Profile.Class4Properties.WyEff_sup * Profile.fy20 / gamaM0
                WyEff_inf = Profile.Class4Properties.WyEff_inf * Profile.fy20 / gamaM0
                Wy = Math.Min(WyEff_sup, WyEff_inf)
                Wz = Profile.Wz * Profile.fy20 / gamaM0
            Else
                Wy = Profile.Wy * Profile.fy20 / gamaM0
                Wz = Profile.Wz * Profile.fy20 / gamaM0
            End If
        Else
            Wy = Profile.Wply * Profile.fy20 / gamaM0
            Wz = Profile.Wplz * Profile.fy20 / gamaM0
        End If


        ' NplRd20*kEfc*gamaM0/gamaMfi reduces to A*fy20*kEfc/gamaMfi, the same value as Nfi_Rd.
        ' Example: A = 5000 mm², fy20 = 355, kEfc = 0.5, gamaMfi = 1 give 887 500 N, reported as
        ' 887.5 kN; a larger Ned stops the method with error 1038.
        If Ned > NplRd20 * kEfc * gamaM0 / gamaMfi Then
            fw = T.T("The design axial load is higher than the design resistance axial load at ") & temperature & " ºC" & " (=" & FormatarNum(NplRd20 * kEfc * gamaM0 / gamaMfi * 0.001, 1) & " kN)"
            fw &= vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
            fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
            Err.Raise(1038, , fw)
        End If

        ' Multiplying by gamaM0 cancels it, leaving modulus × fy20/gamaMfi with no kEfc, which is
        ' why the message speaks of normal temperature. This guard runs before the Wy guard, so a
        ' section failing both reports 1040.
        If Medz > Wz * gamaM0 / gamaMfi Then
            fw = T.T("The design moment is higher than the design resistance moment")
            fw &= vbCr & T.T("at normal temperature (=") & FormatarNum(Wz * gamaM0 / gamaMfi * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-2!")
            fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
            Err.Raise(1040, , fw)
        End If

        ' The axial force acts at the gross centroid zgg while effective bending is about zgg_eff,
        ' so Ned*zs is added to Medy; a negative zs lowers the moment checked.
        If Profile.Type = clsSection.ProfileType.Iass And isClass4 = True And AxialForceType = AxialForceEnum.Compression Then
            'Warping deformation effects - for class 4 beams
            Dim zs As Double = Profile.zgg - Profile.Class4Properties.zgg_eff

            If Medy + Ned * zs > Wy * gamaM0 / gamaMfi Then
                fw = T.T("The design moment is higher than the design resistance moment")
                fw &= vbCr & T.T("at normal temperature (=") & FormatarNum(Wy * gamaM0 / gamaMfi * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-2!")
                fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , fw)
            End If

        Else
            If Medy > Wy * gamaM0 / gamaMfi Then
                fw = T.T("The design moment is higher than the design resistance moment")
                fw &= vbCr & T.T("at normal temperature (=") & FormatarNum(Wy * gamaM0 / gamaMfi * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-2!")
                fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , fw)
            End If
        End If

        ' Called as a statement, so nothing it returns is used; it runs after the overload guards
        ' and before the interaction checks.
        checkNM(AxialForceType, Ned, Medy, Medz, 20, check20)

        ' Same four-way class test as for Wy/Wz: class 3 or 4 in a loaded direction takes the
        ' linear interaction, anything else the reduced plastic moments further down. With both
        ' moments zero the test fails, so pure axial load goes to the plastic branch.
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) >= 3) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) >= 3) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) >= 3) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) >= 3) Then

            If Not Profile.Type = clsSection.ProfileType.Iass Then

                ' Each term divides by an ambient resistance with the fire factor, since gamaM0
                ' cancels. Example: 0.3 + 0.5 + 0.3 = 1.1 > 1 raises 1033.
                If check20 Then
                    If Ned / (NplRd20 * gamaM0 / gamaMfi) + Medy / (Wy * gamaM0 / gamaMfi) + Medz / (Wz * gamaM0 / gamaMfi) > 1 Then
                        fw = T.T("The design value of the resistance stress in case of fire")
                        fw &= vbCr & T.T("is greater than the yield strength for time t=0.")
                        fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                        Err.Raise(1033, , fw)
                    End If
                End If

                If isClass4 Then
                    ' Linear class 4 utilisation at temperature using the properties currently
                    ' held by Profile; in tension the next assignment replaces it with the Aorig
                    ' version.
                    u0 = Ned / (Profile.A * kEfc * Profile.fy20 / gamaMfi) + Medy / (Profile.Wy * kEfc * Profile.fy20 / gamaMfi) + Medz / (Profile.Wz * kEfc * Profile.fy20 / gamaMfi)
                    If AxialForceType = AxialForceEnum.Tension Then
                        u0 = Ned / (Profile.Aorig * kEfc * Profile.fy20 / gamaMfi) + Medy / (Profile.Wy * kEfc * Profile.fy20 / gamaMfi) + Medz / (Profile.Wz * kEfc * Profile.fy20 / gamaMfi)
                    End If
                    ' message2 shows u0 to three decimals; a ratio of exactly 1 counts as
                    ' verified.
                    If u0 > 1 Then
                        fw = T.T("Cross-sectional resistance is not verified!")
                        fw &= vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(u0, 3) & " > 1.0"
                        i.valid = False
                        i.message = fw
                    Else
                        fw = T.T("The cross-sectional resistance is verified!")
                        fw &= vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(u0, 3) & " < 1.0"
                        i.valid = True
                        i.message = fw
                    End If
                Else

                    Dim NMy, NRd As Double
                    ' Class 3 works in stresses: each load divided by its property over gamaMfi
                    ' gives N/mm², compared with kEfc*fy20. Example: Ned = 200 000 N, A = 5000
                    ' mm², gamaMfi = 1 give 40 MPa; adding 60 and 20 MPa from the moments gives
                    ' 120 MPa against 0.5 × 355 = 177.5 MPa, verified.
                    NMy = Ned / (Profile.A / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                    If AxialForceType = AxialForceEnum.Tension Then
                        NMy = Ned / (Profile.Aorig / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                    End If
                    NRd = kEfc * Profile.fy20
                    ' In this path u0 holds a stress in MPa rather than a ratio.
                    u0 = NMy
                    If NMy > NRd Then
                        fw = T.T("Cross-sectional resistance is not verified!")
                        fw &= vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(NMy, 1) & " MPa > " & FormatarNum(NRd, 1) & " MPa"
                        i.valid = False
                        i.message = fw
                    Else
                        fw = T.T("The cross-sectional resistance is verified!")
                        fw &= vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(NMy, 1) & " MPa < " & FormatarNum(NRd, 1) & " MPa"
                        i.valid = True
                        i.message = fw
                    End If
                End If

            Else
                ' Class 3 Iass sections follow the same stress check as the other shapes.
                If Not isClass4 Then

                    If check20 Then
                        If Ned / (NplRd20 * gamaM0 / gamaMfi) + Medy / (Wy * gamaM0 / gamaMfi) + Medz / (Wz * gamaM0 / gamaMfi) > 1 Then
                            fw = T.T("The design value of the resistance stress in case of fire")
                            fw &= vbCr & T.T("is greater than the yield strength for time t=0.")
                            fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , fw)
                        End If

                    End If

                    Dim NMy, NRd As Double
                    NMy = Ned / (Profile.A / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                    If AxialForceType = AxialForceEnum.Tension Then
                        NMy = Ned / (Profile.Aorig / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                    End If
                    NRd = kEfc * Profile.fy20
                    u0 = NMy
                    If NMy > NRd Then
                        fw = T.T("Cross-sectional resistance is not verified!")
                        fw &= vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(NMy, 1) & " MPa > " & FormatarNum(NRd, 1) & " MPa"
                        i.valid = False
                        i.message = fw
                    Else
                        fw = T.T("The cross-sectional resistance is verified!")
                        fw &= vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(NMy, 1) & " MPa < " & FormatarNum(NRd, 1) & " MPa"
                        i.valid = True
                        i.message = fw
                    End If
                Else
                    'Warping deformation effects - for class 4 beams
                    Dim b1_ As Double = Profile.b1
                    Dim b2_ As Double = Profile.b2

                    Dim zs As Double = Profile.zgg - Profile.Class4Properties.zgg_eff
                    ' Medy is already non-negative, so MyzEd turns negative only when zs*Ned
                    ' outweighs it.
                    Dim MyzEd As Double = Medy + zs * Ned

                    ' When the shifted moment goes negative under compression and the shared flag
                    ' is not yet set, the flanges are swapped on Profile itself and the flag is
                    ' set so this happens at most once while it stays set. The designation is
                    ' tagged, effective properties are recomputed, and zs and MyzEd are rebuilt
                    ' with Medy negated.
                    If isClass4 And AxialForceType = AxialForceEnum.Compression And Not clsSection.perfil_invertido And MyzEd < 0 Then
                        clsSection.perfil_invertido = True

                        Dim aux As Double

                        aux = b2_
                        b2_ = b1_
                        b1_ = aux

                        Profile.b1 = b1_
                        Profile.b2 = b2_

                        Profile.Designation &= " (inverted)"
                        Profile.Class4_Properties(Profile.SectionClass)

                        zs = Profile.zgg - Profile.Class4Properties.zgg_eff
                        MyzEd = -Medy + zs * Ned

                        MsgBox(T.T("Due to the shift of the centroid axis of the Class 4 Monossymmetric cross-section, the profile has been inverted."), MsgBoxStyle.Information)

                        ' Only the effective resistances are refreshed; the compression checks
                        ' below use these and Wz, not the Wy chosen before inversion.
                        WyEff_sup = Profile.Class4Properties.WyEff_sup * Profile.fy20 / gamaM0
                        WyEff_inf = Profile.Class4Properties.WyEff_inf * Profile.fy20 / gamaM0
                    End If

                    If check20 Then

                        If AxialForceType = AxialForceEnum.Tension Then
                            If Ned / (NplRd20 * gamaM0 / gamaMfi) + Medy / (Wy * gamaM0 / gamaMfi) + Medz / (Wz * gamaM0 / gamaMfi) > 1 Then
                                fw = T.T("The design value of the resistance stress in case of fire")
                                fw &= vbCr & T.T("is greater than the yield strength for time t=0.")
                                fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                                Err.Raise(1033, , fw)
                            End If

                        Else


                            ' Both extreme fibres are tested at ambient: top with +MyzEd over
                            ' WyEff_sup, bottom with −MyzEd over WyEff_inf, and either sum above 1
                            ' raises 1033.
                            If Ned / (NplRd20 * gamaM0 / gamaMfi) + MyzEd / (WyEff_sup * gamaM0 / gamaMfi) + Medz / (Wz * gamaM0 / gamaMfi) > 1 Then
                                fw = T.T("The design value of the resistance stress in case of fire")
                                fw &= vbCr & T.T("is greater than the yield strength for time t=0.")
                                fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                                Err.Raise(1033, , fw)
                            ElseIf Ned / (NplRd20 * gamaM0 / gamaMfi) - MyzEd / (WyEff_inf * gamaM0 / gamaMfi) + Medz / (Wz * gamaM0 / gamaMfi) > 1 Then
                                fw = T.T("The design value of the resistance stress in case of fire")
                                fw &= vbCr & T.T("is greater than the yield strength for time t=0.")
                                fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                                Err.Raise(1033, , fw)
                            End If
                        End If
                    End If

                    ' Fibre utilisations at temperature, and the larger governs. Example: axial
                    ' term 0.4, with top and bottom moment terms of 0.3 and 0.35, gives u01 = 0.7
                    ' and u02 = 0.05, so u0 = 0.7.
                    Dim u01 As Double = Ned / (Profile.A * kEfc * Profile.fy20 / gamaMfi) + MyzEd / (Profile.Class4Properties.WyEff_sup * kEfc * Profile.fy20 / gamaMfi) + Medz / (Profile.Wz * kEfc * Profile.fy20 / gamaMfi)
                    Dim u02 As Double = Ned / (Profile.A * kEfc * Profile.fy20 / gamaMfi) - MyzEd / (Profile.Class4Properties.WyEff_inf * kEfc * Profile.fy20 / gamaMfi) + Medz / (Profile.Wz * kEfc * Profile.fy20 / gamaMfi)
                    u0 = Math.Max(u01, u02)
                    ' In tension the fibre result is discarded for a gross linear sum with Aorig
                    ' that ignores MyzEd.
                    If AxialForceType = AxialForceEnum.Tension Then
                        u0 = Ned / (Profile.Aorig * kEfc * Profile.fy20 / gamaMfi) + Medy / (Profile.Wy * kEfc * Profile.fy20 / gamaMfi) + Medz / (Profile.Wz * kEfc * Profile.fy20 / gamaMfi)
                    End If

                    If u0 > 1 Then
                        fw = T.T("Cross-sectional resistance is not verified!")
                        fw &= vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(u0, 3) & " > 1.0"
                        i.valid = False
                        i.message = fw
                    Else
                        fw = T.T("The cross-sectional resistance is verified!")
                        fw &= vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(u0, 3) & " < 1.0"
                        i.valid = True
                        i.message = fw
                    End If
                End If


            End If
        Else

            ' Reduced plastic moments for shapes other than Iass.
            If Not Profile.Type = clsSection.ProfileType.Iass Then

                ' Despite its name NRd is the ratio n, because kEfc*NplRd20*gamaM0/gamaMfi equals
                ' Nfi_Rd. With the earlier figures, Ned = 266 250 N gives n = 0.3.
                Dim NRd As Double = Ned / (kEfc * NplRd20 * gamaM0 / gamaMfi)
                Dim aux_ As String = T.T("Other")
                ' multi1 marks a reduced Mz and multi2 a reduced My; they only choose the TextRes
                ' wording.
                Dim multi1, multi2 As Boolean
                multi1 = False
                multi2 = False

                Dim alfa_y, alfa_z, MNy, MNz, ny, nz As Double

                If Not Profile.Type = clsSection.ProfileType.I Then


                    ' Area shares for shapes that are not I: (A−2b·tf)/A and (A−2h·tw)/A, each
                    ' capped at 0.5.
                    alfa_z = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                    alfa_y = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                    Dim MNzRd As Double = Wy * kEfc * gamaM0 / gamaMfi * ((1.0 - NRd) / (1.0 - 0.5 * alfa_z))
                    Dim n_ As Double = (1 - NRd) / (1 - 0.5 * alfa_z)

                    ' Example: n = 0.3 and alfa_z = 0.5 give 0.7/0.75 = 0.933 of the full
                    ' resistance. With n = 0.1 the factor is 1.2, so Min caps it at full and
                    ' multi2 stays false.
                    MNy = Math.Min(Wy * kEfc * gamaM0 / gamaMfi * ((1 - NRd) / (1 - 0.5 * alfa_z)), Wy * kEfc * gamaM0 / gamaMfi) 'Eq 6.36
                    MNz = Math.Min(Wz * kEfc * gamaM0 / gamaMfi * ((1 - NRd) / (1 - 0.5 * alfa_y)), Wz * kEfc * gamaM0 / gamaMfi)

                    If MNy < Wy * kEfc * gamaM0 / gamaMfi Then multi2 = True

                    If MNz < Wz * kEfc * gamaM0 / gamaMfi Then multi1 = True

                    ' CHS overrides the moments with full × (1 − n^1.7), marks both as reduced and
                    ' uses exponent 2; n = 0.3 gives about 0.871 of full.
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        MNy = Wy * kEfc * gamaM0 / gamaMfi * (1.0 - NRd ^ 1.7)
                        MNz = MNy
                        multi1 = True
                        multi2 = True
                        ny = 2
                        nz = 2
                    Else
                        ' Exponent for the other shapes, capped at 6; n = 0.5 gives 1.66/0.7175 ≈
                        ' 2.31.
                        ny = Math.Min(1.66 / (1 - 1.13 * NRd ^ 2), 6)
                        nz = ny
                    End If

                Else
                    alfa_y = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                    ' My stays unreduced only while Ned is at most a quarter of Nfi_Rd and at most
                    ' half the web's fire axial capacity; both must hold.
                    If Ned <= 0.25 * Nfi_Rd And Ned <= 0.5 * h_2tf * Profile.tw * Profile.fy20 * kEfc / gamaMfi Then
                        MNy = Wy * kEfc * gamaM0 / gamaMfi 'Eq. 6.36
                    Else
                        MNy = Math.Min(Wy * kEfc * gamaM0 / gamaMfi * ((1.0 - NRd) / (1.0 - 0.5 * alfa_y)), Wy * kEfc * gamaM0 / gamaMfi)
                        If MNy < Wy * kEfc * gamaM0 / gamaMfi Then multi2 = True
                    End If

                    ' Mz stays unreduced while Ned fits within the web's fire axial capacity or n
                    ' ≤ alfa_y. Otherwise it falls quadratically: n = 0.6 and alfa_y = 0.4 give
                    ' (0.2/0.6)² ≈ 0.111, leaving 0.889 of full.
                    If Ned <= h_2tf * Profile.tw * Profile.fy20 * kEfc / gamaMfi Then
                        MNz = Wz * kEfc * gamaM0 / gamaMfi 'Eq. 6.40
                    Else
                        If NRd <= alfa_y Then
                            MNz = Wz * kEfc * gamaM0 / gamaMfi 'Eq. 6.32
                        Else
                            MNz = Wz * kEfc * gamaM0 / gamaMfi * (1.0 - ((NRd - alfa_y) / (1.0 - alfa_y)) ^ 2)  '(Eq 6.37)
                            multi1 = True
                        End If
                    End If

                    ny = 2
                    nz = Math.Max(5 * NRd, 1)
                End If

                If check20 Then

                    ' Dividing the fire moments by kEfc gives ambient resistances, tested with the
                    ' same exponents.
                    If (Medz / (MNz / kEfc)) ^ nz + (Medy / (MNy / kEfc)) ^ ny > 1 Then
                        fw = T.T("The design value of the resistance stress in case of fire")
                        fw &= vbCr & T.T("is greater than the yield strength for time t=0.")
                        fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                        Err.Raise(1033, , fw)
                    End If
                End If

                ' A zero moment clears its flag, so TextRes only mentions reductions of moments
                ' that act.
                If Medy = 0 Then
                    multi2 = False
                End If
                If Medz = 0 Then
                    multi1 = False
                End If

                If multi2 And multi1 Then
                    i.TextRes = T.T("It was considered the effect of axial force on My,Rd and Mz,Rd.")
                ElseIf multi2 Then
                    i.TextRes = T.T("It was considered the effect of axial force on My,Rd.")
                ElseIf multi1 Then
                    i.TextRes = T.T("It was considered the effect of axial force on Mz,Rd.")
                Else
                    i.TextRes = T.T("It was not considered the effect of axial force.")
                End If

                ' With one moment the check is that moment over its reduced resistance. With both
                ' zero the Medy = 0 path takes Medz = 0, so u0 = 0 and the result is verified.
                If Medy = 0 Or Medz = 0 Then
                    Dim MzsedRd As Double
                    Dim MNRd As Double
                    If Medy = 0 Then
                        MzsedRd = Medz
                        MNRd = MNz
                    Else
                        MzsedRd = Medy
                        MNRd = MNy
                    End If

                    u0 = Math.Abs(MzsedRd) / MNRd
                    If u0 > 1 Then
                        fw = T.T("Cross-sectional resistance is not verified!")
                        fw &= vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(MzsedRd * 0.000001, 1) & " kNm > " & FormatarNum(MNRd * 0.000001, 1) & " kNm"
                        i.valid = False
                        i.message = fw
                    Else
                        fw = T.T("The cross-sectional resistance is verified!")
                        fw &= vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(MzsedRd * 0.000001, 1) & " kNm < " & FormatarNum(MNRd * 0.000001, 1) & " kNm"
                        i.valid = True
                        i.message = fw
                    End If
                Else
                    ' Example: Medz/MNz = 0.5 with nz = 1 gives 0.5, and Medy/MNy = 0.6 with ny =
                    ' 2 gives 0.36; the total of 0.86 is verified.
                    u0 = (Math.Abs(Medz) / MNz) ^ nz + (Math.Abs(Medy) / MNy) ^ ny
                    If u0 > 1 Then
                        fw = T.T("Cross-sectional resistance is not verified!")
                        fw &= vbCr & T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(u0, 3) & " > 1.0"
                        i.valid = False
                        i.message = fw
                    Else
                        fw = T.T("The cross-sectional resistance is verified!")
                        fw &= vbCr & T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        i.message2 = FormatarNum(u0, 3) & " < 1.0"
                        i.valid = True
                        i.message = fw
                    End If
                End If
            Else

                ' Negating Ned in tension lets the same z_lim expression serve both directions;
                ' only this local copy changes.
                If AxialForceType = AxialForceEnum.Tension Then
                    Ned = -Ned
                End If

                ' Depth of the stress-change line, found by balancing Ned/(fy20·kEfc/gamaMfi)
                ' against the b1·t1 and b2·t2 flange areas and a web strip of width tw; z_s2 is
                ' the depth left on the other side.
                Dim z_lim As Double = 1 / (2.0 * Profile.tw) * (Ned / (Profile.fy20 * kEfc / gamaMfi) - Profile.b1 * Profile.t1 + Profile.b2 * Profile.t2 + Profile.tw * (Profile.t1 + Profile.h - Profile.t2))
                Dim z_s2, bpl2 As Double
                z_s2 = Profile.h - z_lim
                Dim Wlim2 As Double

                If AxialForceType = AxialForceEnum.Compression Then
                    ' t1 + (h − t1 − t2) equals h − t2, so the line lies in the web unless it
                    ' reaches the t2 flange. In that case bpl2 locates it inside that flange.
                    If z_lim < Profile.t1 + (Profile.h - Profile.t1 - Profile.t2) Then
                        ' Moment of the stress blocks about the t2 face, minus Ned·zgg to refer it
                        ' to the centroid. The result goes to the Mnyrd member and its position to
                        ' zpl_NM.
                        Wlim2 = Profile.fy20 * kEfc / gamaMfi * (Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2) + (z_lim - Profile.t1) * Profile.tw * (z_s2 + (z_lim - Profile.t1) / 2) - Profile.b2 * Profile.t2 * (Profile.t2 / 2) - Profile.tw * (z_s2 - Profile.t2) * (Profile.t2 + (z_s2 - Profile.t2) / 2)) - Ned * Profile.zgg
                        Mnyrd = Wlim2
                        i.zpl_NM = z_s2
                    Else
                        bpl2 = 1 / (2.0 * Profile.b2) * (Profile.A - Ned / (Profile.fy20 * kEfc / gamaMfi))
                        Dim z_i As Double = Profile.h - bpl2
                        Dim Wlim20 As Double = Profile.fy20 * kEfc / gamaMfi * (Profile.b1 * Profile.t1 * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) + Profile.t1 / 2.0) + (Profile.h - Profile.t1 - Profile.t2) * Profile.tw * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2) + Profile.b2 * (Profile.t2 - bpl2) * (bpl2 + (Profile.t2 - bpl2) / 2) - Profile.b2 * (bpl2 ^ 2 / 2)) - Ned * Profile.zgg
                        Mnyrd = Wlim20
                        i.zpl_NM = bpl2
                    End If
                Else
                    ' In tension the web case holds while z_lim exceeds t1; otherwise the line
                    ' lies inside the b1 flange at depth al2.
                    If z_lim > Profile.t1 Then
                        Wlim2 = Profile.fy20 * kEfc / gamaMfi * (Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2) + (z_lim - Profile.t1) * Profile.tw * (z_s2 + (z_lim - Profile.t1) / 2) - Profile.b2 * Profile.t2 * (Profile.t2 / 2) - Profile.tw * (z_s2 - Profile.t2) * (Profile.t2 + (z_s2 - Profile.t2) / 2)) - Ned * Profile.zgg
                        Mnyrd = Wlim2
                        i.zpl_NM = z_s2
                    Else
                        Dim al2 As Double = 1 / (2.0 * Profile.b1) * (Ned / (Profile.fy20 * kEfc / gamaMfi) + Profile.A)
                        Dim zl2 As Double = Profile.h - al2
                        Dim Wlim2_0 As Double = Profile.fy20 * kEfc / gamaMfi * (Profile.b1 * al2 * (zl2 + al2 / 2.0) - Profile.b1 * (Profile.t1 - al2) * (zl2 - (Profile.t1 - al2) / 2) - Profile.tw * (Profile.h - Profile.t1 - Profile.t2) * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2) - Profile.b2 * Profile.t2 * (Profile.t2 / 2)) - Ned * Profile.zgg
                        Mnyrd = Wlim2_0
                        i.zpl_NM = zl2
                    End If
                End If


                ' Only My is checked for Iass sections here; Medz does not enter this branch.
                Dim MyedRd As Double = Medy
                Dim Mny_NRd As Double = Mnyrd

                i.TextRes = T.T("It was considered the effect of axial force on My,Rd.")

                If check20 Then
                    ' Dividing Mnyrd by kEfc removes the temperature reduction, giving the ambient
                    ' check.
                    If Medy / (Mnyrd / kEfc) > 1 Then
                        fw = T.T("The design value of the resistance stress in case of fire")
                        fw &= vbCr & T.T("is greater than the yield strength for time t=0.")
                        fw &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                        Err.Raise(1033, , fw)
                    End If
                End If

                fw = T.T("It was considered the effect of axial force on My,Rd.")

                ' MfiEd is a member and receives the absolute moment.
                MfiEd = Medy
                ' Medy is already non-negative, so no Abs is needed in this ratio.
                u0 = MyedRd / Mny_NRd
                If u0 > 1 Then
                    fw = T.T("Cross-sectional resistance is not verified!")
                    fw &= vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                    i.message2 = FormatarNum(MfiEd * 0.000001, 1) & " kNm > " & FormatarNum(Mny_NRd * 0.000001, 1) & " kNm"
                    i.valid = False
                    i.message = fw
                Else
                    fw = T.T("The cross-sectional resistance is verified!")
                    fw &= vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                    i.message2 = FormatarNum(MfiEd * 0.000001, 1) & " kNm < " & FormatarNum(Mny_NRd * 0.000001, 1) & " kNm"
                    i.valid = True
                    i.message = fw
                End If
            End If
        End If
        ' Each branch above assigns the u0 member before it is copied into the result here.
        i.u0 = u0

        Return i


    End Function

End Class
