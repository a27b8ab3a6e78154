' Finds the critical temperature of a steel cross-section under axial force, bending about both
' axes and shear, and returns it in tc together with a text naming the effect that governs. NMV
' first classifies the section for each axis that carries a moment. It then checks the
' shear-reduced bending resistance at normal temperature and calls checkNMV at 20 degrees. Next it
' screens each shear force against half of a plastic shear resistance scaled by the utilization u0
' that NM leaves behind. If neither shear is significant, the result comes straight from tempcrit;
' otherwise a loop raises the temperature from 20 in steps of 0.1 until shear or the interaction
' check fails, and it reports the last temperature that passed. Class 3 sections use a linear N +
' My + Mz sum, classes 1 and 2 use axial-reduced moments in a power-law interaction, and failures
' are reported through Err.Raise codes 1010, 1022 and 1033.
Imports System.Math
Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric


    ''' <summary>
    ''' Ned is the axial force, Medy and Medz are the moments about y and z, and Vedy and Vedz are
    ''' the shears. Resistance moments are printed as value × 10^-6 in kNm, so moments are handled
    ''' in N·mm. Every failure leaves through Err.Raise rather than a return value, so callers must
    ''' trap VB errors. The returned structure carries tc (the temperature in degrees) and TextRes
    ''' (the end of a sentence naming the governing effect).
    ''' </summary>
    Public Function NMV(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double) As DevolverResultadosCSTemp

        NMV.tc = 0
        ' TextRes stays empty if a class 3 temperature loop runs to its end without any exit,
        ' because those loops only write the text when they stop.
        NMV.TextRes = ""

        ' Each clause only counts for an axis whose moment is non-zero. Compression classifies
        ' with classeNMy/classeNMz (from Ned alone), while tension uses classeFTy/classeFTz, which
        ' also take the moment. One class 4 axis is enough to set isClass4.
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 4) Or _
           (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) Or _
           (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 4) Or _
           (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4) Then
            ' isClass4 is read by every kfy call below and by tempcrit, so it must be decided
            ' before any resistance is computed.
            isClass4 = True
            ' Class4_Properties runs before any Profile property below is read, so the shear areas
            ' and moduli used afterwards come after this call.
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' Af is the web area, clear depth h - 2·tf times tw. For a 200 mm clear web 6 mm thick, Af
        ' = 1200 mm².
        Dim Af As Double = (Profile.h - 2 * Profile.tf) * Profile.tw
        ' Map is the amount subtracted, weighted by pw, from Wply in the class 1/2 shear-reduced y
        ' moment. For the web above, 1200² / (4·6) = 60000 mm³.
        Dim Map As Double = Af ^ 2 / (4 * Profile.tw)
        ' Maf plays the same role for the z axis, built from the z shear area Av(False) and the
        ' flange thickness.
        Dim Maf As Double = Profile.Av(False, eta_shear) ^ 2 / (8 * Profile.tf)

        ' These are the plastic shear resistances at 20 degrees (kfy at 20) with the fire partial
        ' factor gamaMfi. They are only used for the normal-temperature moment check that follows.
        Dim Vplyd_ini As Double = (Profile.Av(True, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Sqrt(3) * gamaMfi))
        Dim Vplzd_ini As Double = (Profile.Av(False, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Sqrt(3) * gamaMfi))

        ' The flags are fields, so they are cleared here before this call decides which axes are
        ' shear-affected. They are cleared again before the temperature search.
        ShearAffect_y = False : ShearAffect_z = False

        ' Because of the ElseIf, the z axis is only checked here when the y shear is not
        ' significant. When both shears exceed half their resistance, only the y moment is
        ' verified at this stage.
        If Vedy > 0.5 * Vplyd_ini Then 'We take Vplyd_ini = Vplyd(tc = 20) because we only evaluate the shear influence for Ved > 0.5 * Vplyd(tc = 20). The same for z.

            ShearAffect_y = True

            ' pw grows from 0 at half the shear resistance to 1 at full resistance. For Vedy /
            ' Vplyd_ini = 0.75 it is (1.5 - 1)² = 0.25, so a quarter of Map is removed from Wply.
            Dim pw_init As Double = (2 * Vedy / Vplyd_ini - 1) ^ 2

            Dim Mdyv_ini As Double
            ' Class 3 uses Shear.Mrd_V_3. Classes 1 and 2 use the plastic modulus reduced by
            ' pw_init. Every other case with a non-zero Medy raises error 1022.
            If Medy <> 0 And Vedy <> 0 And Profile.classeVMy = 3 Then
                Mdyv_ini = Shear.Mrd_V_3(True, Vedy, Vplyd_ini, True, False)
            ElseIf Medy <> 0 And Vedy <> 0 And Profile.classeVMy < 3 Then
                Mdyv_ini = (Profile.Wply - pw_init * Map) * Profile.fy20 / gamaM0
            ElseIf Medy <> 0 Then
                Dim Unsuitable As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Unsuitable)
            End If

            ' When Medy is zero no branch above assigns Mdyv_ini, so it keeps its default of 0 and
            ' the comparison 0 > 0 raises nothing.
            If Medy > Mdyv_ini Then

                Dim ErrMdyv As String = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                ErrMdyv &= vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mdyv_ini * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")
                ErrMdyv &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' Error 1010 stops the whole calculation before any temperature is searched.
                Err.Raise(1010, , ErrMdyv)

            End If

        ElseIf Vedz > 0.5 * Vplzd_ini Then

            ShearAffect_z = True

            ' Same weighting as for y: Vedz at 0.75 of Vplzd_ini gives pw = 0.25.
            Dim pw_init As Double = (2 * Vedz / Vplzd_ini - 1) ^ 2

            Dim Mdzv_ini As Double
            If Medz <> 0 And Vedz <> 0 And Profile.classeVMz = 3 Then
                Mdzv_ini = Shear.Mrd_V_3(False, Vedz, Vplzd_ini, True, False)
            ElseIf Medz <> 0 And Vedz <> 0 And Profile.classeVMz < 3 Then
                ' For z, the weighted amount is taken from Wplz with Maf instead of Map.
                Mdzv_ini = (Profile.Wplz - pw_init * Maf) * Profile.fy20 / gamaM0
            ElseIf Medz <> 0 Then
                Dim Unsuitable As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Unsuitable)
            End If

            If Medz > Mdzv_ini Then

                Dim ErrMdzv As String = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                ErrMdzv &= vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mdzv_ini * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")
                ErrMdzv &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , ErrMdzv)

            End If

        End If

        ' checkNMV runs at 20 degrees after the shear-reduced moment checks, so those specific
        ' errors (1010, 1022) are raised first.
        checkNMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, 20) 'Check the data!

        ' This branch handles class 3 on any axis that carries a moment, and it is tested before
        ' the class 1/2 branch. A section that is class 3 on one axis and class 1 or 2 on the
        ' other therefore follows the class 3 method.
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 3) Or _
           (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 3) Or _
           (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 3) Or _
           (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 3) Then

            'We have a significant axial force for a class 3 profile: Section classification at normal temperature!

            NM(AxialForceType, Ned, Medy, Medz, True)
            Dim u0_ini As Double = u0 'We obtain the the degree of utilization u0_ini at normal temperature!

            ' The screening resistances here use u0_ini in place of kfy, so the 0.5 threshold
            ' shrinks with utilization. With u0_ini = 0.6, a shear counts as significant once it
            ' exceeds 0.3 of the unreduced 20 degree plastic shear resistance. Inside the loops
            ' these values are recomputed with kfy at each temperature.
            Dim Vply20 As Double = Profile.Av(True, eta_shear) * Profile.fy20 * u0_ini / (Sqrt(3) * gamaMfi)
            Dim Vplz20 As Double = Profile.Av(False, eta_shear) * Profile.fy20 * u0_ini / (Sqrt(3) * gamaMfi)

            ShearAffect_y = False : ShearAffect_z = False

            Dim MsgShear As String
            ' The web slenderness (h - 2·tf) / tw is compared with 72·epsilon / eta_shear. When
            ' the test fails, MsgShear stays Nothing, and VB string comparison treats Nothing as
            ' equal to "", so nothing is appended later.
            If (Profile.h - 2 * Profile.tf) / Profile.tw > 72 / eta_shear * Profile.epsilon Then
                MsgShear = ""
                MsgShear = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
            End If

            ' With no significant shear, the critical temperature comes directly from tempcrit for
            ' the normal-temperature utilization, without any stepping.
            If Vedy <= 0.5 * Vply20 And Vedz <= 0.5 * Vplz20 Then

                NMV.tc = tempcrit(u0_ini, isClass4)

                NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of shear.")

            ElseIf Vedy > 0.5 * Vply20 And Vedz > 0.5 * Vplz20 Then

                ShearAffect_y = True : ShearAffect_z = True

                ' The loop steps tc by 0.1 from 20 up to 1199. On any failure tc is stepped back
                ' by 0.1, so the result is the last temperature that passed: a first failure at
                ' 550.3 reports 550.2. tc accumulates in Double, so reported values carry binary
                ' rounding.
                For tc As Double = 20 To 1199 Step 0.1

                    NMV.tc = tc
                    ' The shear resistances now use kfy at the current temperature, so they fall
                    ' as tc rises.
                    Vply20 = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vplz20 = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    ' NEd_Rd_tc is the axial resistance at tc. For tension it is rescaled by Aorig
                    ' / A, so it is based on Aorig rather than the area A used for compression.
                    Dim NEd_Rd_tc As Double = Profile.A * Profile.fy20 * kfy(NMV.tc, isClass4) / gamaMfi

                    If AxialForceType = AxialForceEnum.Tension Then
                        NEd_Rd_tc = NEd_Rd_tc * Profile.Aorig / Profile.A
                    End If

                    ' Shear exhaustion is tested before the moments. Vedz is only examined when
                    ' Vedy still passes, and either failure ends the search with the text "shear
                    ' force".
                    If Vedy >= Vply20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    ElseIf Vedz >= Vplz20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    End If

                    ' Both moments are shear-reduced by Shear.Mrd_V_3 at the current temperature,
                    ' using that temperature's shear resistance.
                    Dim MdyVpl_tc As Double = Shear.Mrd_V_3(True, 1, 1, NMV.tc, Vedy, Vply20, False, False)
                    Dim MdzVpl_tc As Double = Shear.Mrd_V_3(False, 1, 1, NMV.tc, Vedz, Vplz20, False, False)

                    ' The loop starts exactly at 20, so this test is true only on the first pass.
                    ' A failure there means the section already fails before heating.
                    If tc = 20 Then

                        ' Class 3 interaction is a linear sum of the three utilizations. For
                        ' example, 0.4 + 0.3 + 0.2 = 0.9 passes, while any sum above 1 at 20
                        ' degrees raises error 1033.
                        If Ned / NEd_Rd_tc + Medy / MdyVpl_tc + Medz / MdzVpl_tc > 1 Then

                            Dim ErrNormalTemp As String = T.T("The design value of the resistance stress in case of fire")
                            ErrNormalTemp &= vbCr & T.T("is greater than the yield strength for time t=0.")
                            ErrNormalTemp &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , ErrNormalTemp)

                        End If

                    End If

                    ' Reaching exactly 1 counts as failure here, while at 20 degrees only values
                    ' above 1 raise the error. A sum of exactly 1 on the first pass therefore
                    ' returns 19.9.
                    If Ned / NEd_Rd_tc + Medy / MdyVpl_tc + Medz / MdzVpl_tc >= 1 Then

                        NMV.TextRes = T.T("bending moment, taking into account the effect of shear.")

                        NMV.tc -= 0.1
                        Exit For

                    End If

                Next tc

            ElseIf Vedy <= 0.5 * Vply20 And Vedz > 0.5 * Vplz20 Then

                ' Only the z shear is significant, so the y moment comes from plain Bending.Mrd
                ' while the z moment is shear-reduced. The shear-exhaustion test still covers both
                ' axes.
                ShearAffect_y = False
                ShearAffect_z = True

                For tc As Double = 20 To 1199 Step 0.1

                    NMV.tc = tc
                    Vply20 = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vplz20 = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    Dim NEd_Rd_tc As Double = Profile.A * Profile.fy20 * kfy(NMV.tc, isClass4) / gamaMfi

                    If AxialForceType = AxialForceEnum.Tension Then
                        NEd_Rd_tc = NEd_Rd_tc * Profile.Aorig / Profile.A
                    End If

                    If Vedy >= Vply20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    ElseIf Vedz >= Vplz20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    End If

                    ' Bending.Mrd gives the y moment resistance at tc with no shear reduction.
                    Dim MdyM_tc As Double = Bending.Mrd(True, 1, 1, False, NMV.tc, False)
                    Dim MdzVpl_tc As Double = Shear.Mrd_V_3(False, 1, 1, NMV.tc, Vedz, Vplz20, False, False)

                    If tc = 20 Then

                        If Ned / NEd_Rd_tc + Medy / MdyM_tc + Medz / MdzVpl_tc > 1 Then

                            Dim ErrNormalTemp As String = T.T("The design value of the resistance stress in case of fire")
                            ErrNormalTemp &= vbCr & T.T("is greater than the yield strength for time t=0.")
                            ErrNormalTemp &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , ErrNormalTemp)

                        End If

                    End If

                    If Ned / NEd_Rd_tc + Medy / MdyM_tc + Medz / MdzVpl_tc >= 1 Then

                        NMV.TextRes = T.T("bending moment, taking into account the effect of shear.")

                        NMV.tc -= 0.1
                        Exit For

                    End If

                Next tc

            ElseIf Vedy > 0.5 * Vply20 And Vedz <= 0.5 * Vplz20 Then

                ' This is the mirror of the previous case: y is shear-reduced and z uses plain
                ' Bending.Mrd.
                ShearAffect_y = True
                ShearAffect_z = False

                For tc As Double = 20 To 1199 Step 0.1

                    NMV.tc = tc
                    Vply20 = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vplz20 = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    Dim NEd_Rd_tc As Double = Profile.A * Profile.fy20 * kfy(NMV.tc, isClass4) / gamaMfi

                    If AxialForceType = AxialForceEnum.Tension Then
                        NEd_Rd_tc = NEd_Rd_tc * Profile.Aorig / Profile.A
                    End If

                    If Vedy >= Vply20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    ElseIf Vedz >= Vplz20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    End If

                    Dim MdyVpl_tc As Double = Shear.Mrd_V_3(True, 1, 1, NMV.tc, Vedy, Vply20, False, False)
                    Dim MdzM_tc As Double = Bending.Mrd(False, 1, 1, False, NMV.tc, False)

                    If tc = 20 Then

                        If Ned / NEd_Rd_tc + Medy / MdyVpl_tc + Medz / MdzM_tc > 1 Then

                            Dim ErrNormalTemp As String = T.T("The design value of the resistance stress in case of fire")
                            ErrNormalTemp &= vbCr & T.T("is greater than the yield strength for time t=0.")
                            ErrNormalTemp &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , ErrNormalTemp)

                        End If

                    End If

                    If Ned / NEd_Rd_tc + Medy / MdyVpl_tc + Medz / MdzM_tc >= 1 Then

                        NMV.TextRes = T.T("bending moment, taking into account the effect of shear.")

                        NMV.tc -= 0.1
                        Exit For

                    End If

                Next tc

            End If

            ' The slenderness note is appended whatever the governing effect was, including when
            ' tempcrit gave the result.
            If MsgShear <> "" Then NMV.TextRes &= vbCr & MsgShear

        ElseIf (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) < 3) Or _
               (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) < 3) Or _
               (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) < 3) Or _
               (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) < 3) Then

            'We have a significant axial force for Classes 1 and 2 profiles and no axial force for class 3 profiles:

            'Note: The iteration continues to the same tc identified for the bending moment!

            Dim NEd_Rd_20 As Double = Profile.A * Profile.fy20 / gamaMfi

            If AxialForceType = AxialForceEnum.Tension Then
                NEd_Rd_20 = NEd_Rd_20 * Profile.Aorig / Profile.A
            End If

            ' This branch handles classes 1 and 2. NM is called to leave the normal-temperature
            ' utilization in u0, which is read immediately after and drives both the shear
            ' screening and tempcrit.
            NM(AxialForceType, Ned, Medy, Medz, True)
            Dim u0_ini As Double = u0 'We obtain the the degree of utilization u0_ini at normal temperature!

            ' These are the same u0-scaled screening resistances as in the class 3 branch, with
            ' the same 0.5 threshold.
            Dim Vply20 As Double = Profile.Av(True, eta_shear) * Profile.fy20 * u0_ini / (Sqrt(3) * gamaMfi)
            Dim Vplz20 As Double = Profile.Av(False, eta_shear) * Profile.fy20 * u0_ini / (Sqrt(3) * gamaMfi)

            ShearAffect_y = False : ShearAffect_z = False

            Dim MsgShear As String
            If (Profile.h - 2 * Profile.tf) / Profile.tw > 72 / eta_shear * Profile.epsilon Then
                MsgShear = ""
                MsgShear = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
            End If

            ' With no significant shear, the result again comes straight from tempcrit, with no
            ' reduction of the moments for axial force.
            If Vedy <= 0.5 * Vply20 And Vedz <= 0.5 * Vplz20 Then

                NMV.tc = tempcrit(u0_ini, isClass4)

                NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of shear.")

            ElseIf Vedy > 0.5 * Vply20 And Vedz > 0.5 * Vplz20 Then

                ShearAffect_y = True : ShearAffect_z = True

                ' The search rule matches the class 3 loops (step 0.1, stop one step back on
                ' failure). Here, however, TextRes is rewritten on every pass, so a search that
                ' never fails ends with the axial-force text of the last step.
                For tc As Double = 20 To 1199 Step 0.1

                    NMV.tc = tc
                    Vply20 = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vplz20 = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    ' Full shear exhaustion on either axis ends the search before any moment is
                    ' computed.
                    If Vedy >= Vply20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    ElseIf Vedz >= Vplz20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    End If

                    'Normally for class 1 or 2 and temperature 20ºC, it is not necessary to verify Ved <= 0.5 * Vplyd or Zed <= 0.5 * Vplzd but
                    'for Ned > 0.25 * Npld or Ned > 0.5 * Nwa * fyd, it can happen that 0.5 * Vplyd(tc) or 0.5 * Vplzd(tc) < Ved.
                    'And for temperature tc > 20, the shear resistance reduces what could lead to 0.5 * Vplyd(tc20) or 0.5 * Vplzd(tc20) < Ved.

                    Dim MdydV_tc As Double = Shear.Mrd_V(True, Vedy, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                    ' Shear.Mrd_V returns a result whose Mrd is the shear-reduced moment at tc.
                    ' Both axes use it here because both shears are significant.
                    Dim MdzdV_tc As Double = Shear.Mrd_V(False, Vedz, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd

                    ' n is the share of the area outside the two flanges, capped at 0.5. For A =
                    ' 5000, b = 150 and tf = 10 it is (5000 - 3000) / 5000 = 0.4. Tension bases it
                    ' on Aorig.
                    Dim n As Double = Min(1 * (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                    If AxialForceType = AxialForceEnum.Tension Then
                        n = Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                    End If

                    ' Npl_tc is the 20 degree resistance with gamaM0. The next ratio multiplies by
                    ' kfy·gamaM0/gamaMfi, so gamaM0 cancels and the denominator is
                    ' A·fy20·kfy/gamaMfi. With kfy = 0.5, an Ned of 0.3 times that 20 degree value
                    ' gives a ratio of 0.6.
                    Dim Npl_tc As Double = (Profile.A * Profile.fy20 / gamaM0)

                    If AxialForceType = AxialForceEnum.Tension Then
                        Npl_tc = Npl_tc * Profile.Aorig / Profile.A
                    End If

                    ' kfy is called with False here, so the axial ratio does not depend on
                    ' isClass4, unlike the shear resistances above.
                    Dim NEd_Npl_tc As Double = (Ned / (kfy(NMV.tc, False) * Npl_tc * gamaM0 / gamaMfi))

                    ' Aw holds only the clear web depth. Every use below multiplies it by tw to
                    ' get an area.
                    Dim Aw As Double = (Profile.h - 2 * Profile.tf)

                    ' This is the default text for this step. The reductions below overwrite it
                    ' whenever axial force actually lowers a moment.
                    NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    Dim MdyN As Double
                    Dim MdzN As Double

                    Dim alfay As Double, betay As Double

                    ' Hollow sections reduce both moments with the capped (1 - ratio)/(1 - 0.5·a)
                    ' rule. FactorAy is built from b·tf and FactorAz from h·tw.
                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        Dim FactorAy As Double
                        Dim FactorAz As Double

                        FactorAy = Min(1 * (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        FactorAz = Min(1 * (Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                        If AxialForceType = AxialForceEnum.Tension Then
                            FactorAy = Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                            FactorAz = Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)
                        End If

                        ' Min keeps the reduced moment from exceeding the unreduced one. If the
                        ' ratio is 0.1 and FactorAy is 0.4, the factor 0.9 / 0.8 = 1.125 is capped
                        ' to 1.
                        Dim MdyNCHS As Double = MdydV_tc * ((1 - NEd_Npl_tc) / (1 - 0.5 * FactorAy))
                        Dim MdyCHS_ = MdydV_tc
                        MdyN = Min(MdyNCHS, MdyCHS_)

                        Dim MdzNCHS As Double = MdzdV_tc * ((1 - NEd_Npl_tc) / (1 - 0.5 * FactorAz))
                        Dim MdzCHS_ = MdzdV_tc
                        MdzN = Min(MdzNCHS, MdzCHS_)

                        ' Exact equality tells whether the reduced value was selected by Min. If
                        ' the two values coincide, the axial-force text is still chosen.
                        If MdyN = MdyNCHS Or MdzN = MdzNCHS Then
                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        If Profile.Type = clsSection.ProfileType.CHS Then

                            ' Circular hollow sections override the capped values above with M *
                            ' (1 - ratio^1.7) on each axis, with exponents of
                            ' 2. A ratio of 0.364 gives 0.364^1.7 ≈ 0.179, so the factor is about
                            ' 0.821.
                            MdyN = MdydV_tc * (1 - NEd_Npl_tc ^ 1.7)
                            MdzN = MdzdV_tc * (1 - NEd_Npl_tc ^ 1.7)
                            alfay = 2
                            betay = 2

                            ' For circular sections the axial-force text is reported on every
                            ' step, whatever the ratio.
                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                        Else

                            'alfa(y) e betay
                            alfay = Min(1.66 / (1 - 1.13 * NEd_Npl_tc ^ 2), 6)
                            ' At a ratio of 0.5, 1.66 / (1 - 1.13·0.25) = 1.66 / 0.7175 ≈ 2.31. As
                            ' the ratio grows the denominator nears zero, and Min caps the
                            ' exponent at 6. The same value is used for both axes.
                            betay = alfay

                        End If

                    Else

                        ' VB evaluates And before Or, so the y moment is left unreduced when both
                        ' axial limits hold, or when the reduction factor is at least 1.
                        If Ned <= 0.25 * Npl_tc * kfy(NMV.tc, False) * gamaM0 / gamaMfi And _
                           Ned <= 0.5 * Aw * Profile.tw * kfy(NMV.tc, False) * Profile.fy20 / gamaMfi Or _
                           (1 - NEd_Npl_tc) / (1 - 0.5 * n) >= 1 Then

                            MdyN = MdydV_tc

                        Else

                            ' The same capped rule as for hollow sections, with n as the web
                            ' share. A ratio of 0.5 and n = 0.4 give 0.5 / 0.8 = 0.625 of the
                            ' shear-reduced moment.
                            MdyN = Min(MdydV_tc * ((1 - NEd_Npl_tc) / (1 - 0.5 * n)), MdydV_tc)
                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                        End If

                        ' The z moment is left unreduced while Ned stays within the full web
                        ' resistance at tc, or while the axial ratio does not exceed n.
                        If Ned <= Aw * Profile.tw * Profile.fy20 * kfy(NMV.tc, False) / gamaMfi Then
                            MdzN = MdzdV_tc
                        Else
                            If NEd_Npl_tc <= n Then
                                MdzN = MdzdV_tc
                            Else
                                ' The z reduction is quadratic beyond n. A ratio of 0.6 with n =
                                ' 0.3 gives 1 - (0.3/0.7)² ≈ 0.816 of the shear-reduced moment.
                                MdzN = MdzdV_tc * (1 - ((NEd_Npl_tc - n) / (1 - n)) ^ 2)
                                NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                            End If
                        End If

                        betay = 2
                        ' alfay scales with the axial ratio but never drops below 1. A ratio of
                        ' 0.3 gives 1.5, and a ratio of 0.1 gives 1.
                        alfay = Max(5 * NEd_Npl_tc, 1)

                    End If

                    ' alfay is the exponent on the z term and betay the exponent on the y term. A
                    ' zero moment on one axis therefore makes the other axis's term linear.
                    If Medy = 0 Then alfay = 1
                    If Medz = 0 Then betay = 1

                    If tc = 20 Then
                        ' This uses the same first-pass rule as the class 3 loops: failing at 20
                        ' degrees raises error 1033 instead of returning a temperature.
                        If (Medz / MdzN) ^ alfay + (Medy / MdyN) ^ betay > 1 Then

                            Dim ErrNormalTemp As String = T.T("The design value of the resistance stress in case of fire")
                            ErrNormalTemp &= vbCr & T.T("is greater than the yield strength for time t=0.")
                            ErrNormalTemp &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , ErrNormalTemp)

                        End If
                    End If

                    ' When the search stops here, the shear text replaces any axial-force text
                    ' written earlier in this step.
                    If (Medz / MdzN) ^ alfay + (Medy / MdyN) ^ betay >= 1 Then

                        NMV.TextRes = T.T("bending moment, taking into account the effect of shear.")

                        NMV.tc -= 0.1
                        Exit For

                    End If

                Next tc

            ElseIf Vedy <= 0.5 * Vply20 And Vedz > 0.5 * Vplz20 Then

                ' Only the z shear is significant, so the y moment starts from Bending.Mrd and is
                ' then reduced for axial force in the same way as the shear-reduced moments above.
                ShearAffect_y = False
                ShearAffect_z = True

                For tc As Double = 20 To 1199 Step 0.1

                    NMV.tc = tc
                    Vply20 = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vplz20 = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    If Vedy >= Vply20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    ElseIf Vedz >= Vplz20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    End If

                    'Normally for class 1 or 2 and temperature 20ºC, it is not necessary to verify Ved <= 0.5 * Vplyd or Zed <= 0.5 * Vplzd but
                    'for Ned > 0.25 * Npld or Ned > 0.5 * Nwa * fyd, it can happen that 0.5 * Vplyd(tc) or 0.5 * Vplzd(tc) < Ved.
                    'And for temperature tc > 20, the shear resistance reduces what could lead to 0.5 * Vplyd(tc20) or 0.5 * Vplzd(tc20) < Ved.

                    Dim MdyN_ini As Double = Bending.Mrd(True, 1, 1, False, NMV.tc, False)
                    ' The z moment comes from Shear.Mrd_V and is then reduced for axial force like
                    ' the y moment.
                    Dim MdzdV As Double = Shear.Mrd_V(False, Vedz, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd

                    Dim n As Double = Min(1 * (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                    If AxialForceType = AxialForceEnum.Tension Then
                        n = Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                    End If

                    Dim Npl_tc As Double = (Profile.A * Profile.fy20 / gamaM0)

                    If AxialForceType = AxialForceEnum.Tension Then
                        Npl_tc = Npl_tc * Profile.Aorig / Profile.A
                    End If

                    Dim NEd_Npl_tc As Double = Ned / (kfy(NMV.tc, False) * Npl_tc * gamaM0 / gamaMfi)

                    Dim Aw As Double = (Profile.h - 2 * Profile.tf)

                    NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    Dim MdyN As Double
                    Dim MdzN As Double
                    Dim alfay As Double, betay As Double

                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        Dim FactorAy As Double
                        Dim FactorAz As Double

                        FactorAy = Min(1 * (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        FactorAz = Min(1 * (Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                        If AxialForceType = AxialForceEnum.Tension Then
                            FactorAy = Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                            FactorAz = Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)
                        End If

                        ' These are the same hollow-section reductions, applied to the unreduced y
                        ' moment and the shear-reduced z moment.
                        Dim MdyNCHS As Double = MdyN_ini * ((1 - NEd_Npl_tc) / (1 - 0.5 * FactorAy))
                        Dim MdyCHS_ = MdyN_ini
                        MdyN = Min(MdyNCHS, MdyCHS_)

                        Dim MdzNCHS As Double = MdzdV * ((1 - NEd_Npl_tc) / (1 - 0.5 * FactorAz))
                        Dim MdzCHS_ = MdzdV
                        MdzN = Min(MdzNCHS, MdzCHS_)

                        If MdyN = MdyNCHS Or MdzN = MdzNCHS Then
                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        If Profile.Type = clsSection.ProfileType.CHS Then

                            ' Circular sections again replace the capped values with the 1.7 power
                            ' rule on both axes.
                            MdyN = MdyN_ini * (1 - NEd_Npl_tc ^ 1.7)
                            MdzN = MdzdV * (1 - NEd_Npl_tc ^ 1.7)
                            alfay = 2
                            betay = 2

                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                        Else

                            'alfa(y) e betay
                            alfay = Min(1.66 / (1 - 1.13 * NEd_Npl_tc ^ 2), 6)
                            betay = alfay

                        End If

                    Else

                        ' The same precedence applies: both axial limits together, or a factor of
                        ' at least 1, leave the y moment unreduced.
                        If Ned <= 0.25 * Npl_tc * kfy(NMV.tc, False) * gamaM0 / gamaMfi And _
                            Ned <= 0.5 * Aw * Profile.tw * kfy(NMV.tc, False) * Profile.fy20 / gamaMfi Or _
                            (1 - NEd_Npl_tc) / (1 - 0.5 * n) >= 1 Then

                            MdyN = MdyN_ini

                        Else

                            MdyN = Min(MdyN_ini * ((1 - NEd_Npl_tc) / (1 - 0.5 * n)), MdyN_ini)
                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                        End If

                        If Ned <= Aw * Profile.tw * Profile.fy20 * kfy(NMV.tc, False) / gamaMfi Then

                            MdzN = MdzdV

                        Else

                            If NEd_Npl_tc <= n Then

                                MdzN = MdzdV

                            Else

                                ' This is the same quadratic z reduction beyond n as in the
                                ' both-shear case.
                                MdzN = MdzdV * (1 - ((NEd_Npl_tc - n) / (1 - n)) ^ 2)
                                NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                            End If

                        End If

                        betay = 2
                        alfay = Max(5 * NEd_Npl_tc, 1)

                    End If

                    If Medy = 0 Then alfay = 1
                    If Medz = 0 Then betay = 1

                    If tc = 20 Then
                        If (Medz / MdzN) ^ alfay + (Medy / MdyN) ^ betay > 1 Then

                            Dim ErrNormalTemp As String = T.T("The design value of the resistance stress in case of fire")
                            ErrNormalTemp &= vbCr & T.T("is greater than the yield strength for time t=0.")
                            ErrNormalTemp &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , ErrNormalTemp)

                        End If
                    End If

                    ' Stopping here also replaces the axial-force text with the shear text, even
                    ' though only the z shear was significant.
                    If (Medz / MdzN) ^ alfay + (Medy / MdyN) ^ betay >= 1 Then

                        NMV.TextRes = T.T("bending moment, taking into account the effect of shear.")

                        NMV.tc -= 0.1
                        Exit For

                    End If

                Next tc

            ElseIf Vedy > 0.5 * Vply20 And Vedz <= 0.5 * Vplz20 Then

                ' This is the mirror case: the y moment is shear-reduced by Shear.Mrd_V and the z
                ' moment starts from plain Bending.Mrd.
                ShearAffect_y = True
                ShearAffect_z = False

                For tc As Double = 20 To 1199 Step 0.1

                    NMV.tc = tc
                    Vply20 = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vplz20 = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    If Vedy >= Vply20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    ElseIf Vedz >= Vplz20 Then

                        NMV.TextRes = T.T("shear force.")
                        NMV.tc -= 0.1
                        Exit For

                    End If

                    'Normally for class 1 or 2 and temperature 20ºC, it is not necessary to verify Ved <= 0.5 * Vplyd or Zed <= 0.5 * Vplzd but
                    'for Ned > 0.25 * Npld or Ned > 0.5 * Nwa * fyd, it can happen that 0.5 * Vplyd(tc) or 0.5 * Vplzd(tc) < Ved.
                    'And for temperature tc > 20, the shear resistance reduces what could lead to 0.5 * Vplyd(tc20) or 0.5 * Vplzd(tc20) < Ved.

                    'We will consider that Npl,a,d(tc) >= Npl,d(tc = 20) and so we will verify always that Ned <= 0.25 * Npl,d(tc = 20) or Ned <= 0.5 * Aw * fyd

                    Dim MdyV As Double = Shear.Mrd_V(True, Vedy, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                    ' Bending.Mrd gives the unreduced z moment at tc, which is later reduced only
                    ' for axial force.
                    Dim MdzN_ini As Double = Bending.Mrd(False, 1, 1, False, NMV.tc, False)

                    Dim n As Double = Min(1 * (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                    If AxialForceType = AxialForceEnum.Tension Then
                        ' The tension variant of n is based on Aorig, as in the other branches.
                        n = Min(1 * (Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                    End If

                    Dim Npl_tc As Double = (Profile.A * Profile.fy20 / gamaM0)

                    If AxialForceType = AxialForceEnum.Tension Then
                        Npl_tc = Npl_tc * Profile.Aorig / Profile.A
                    End If

                    Dim NEd_Npl_tc As Double = Ned / (kfy(NMV.tc, False) * Npl_tc * gamaM0 / gamaMfi)

                    Dim Aw As Double = (Profile.h - 2 * Profile.tf)

                    NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                    Dim MdyN As Double
                    Dim MdzN As Double
                    Dim alfay As Double, betay As Double

                    If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                        Dim FactorAy As Double
                        Dim FactorAz As Double

                        FactorAy = Min(1 * (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                        FactorAz = Min(1 * (Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                        If AxialForceType = AxialForceEnum.Tension Then
                            FactorAy = Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                            FactorAz = Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)
                        End If

                        ' The hollow-section reductions are applied to the shear-reduced y moment
                        ' and the unreduced z moment.
                        Dim MdyNCHS As Double = MdyV * ((1 - NEd_Npl_tc) / (1 - 0.5 * FactorAy))
                        Dim MdyCHS_ = MdyV
                        MdyN = Min(MdyNCHS, MdyCHS_)

                        Dim MdzNCHS As Double = MdzN_ini * ((1 - NEd_Npl_tc) / (1 - 0.5 * FactorAz))
                        Dim MdzCHS_ = MdzN_ini
                        MdzN = Min(MdzNCHS, MdzCHS_)

                        If MdyN = MdyNCHS Or MdzN = MdzNCHS Then
                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                        Else
                            NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                        End If

                        If Profile.Type = clsSection.ProfileType.CHS Then

                            MdyN = MdyV * (1 - NEd_Npl_tc ^ 1.7)
                            MdzN = MdzN_ini * (1 - NEd_Npl_tc ^ 1.7)
                            alfay = 2
                            betay = 2

                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                        Else

                            'alfa(y) e betay
                            alfay = Min(1.66 / (1 - 1.13 * NEd_Npl_tc ^ 2), 6)
                            betay = alfay

                        End If

                    Else

                        ' The same precedence applies: (limit And limit) Or factor ≥ 1 decides
                        ' whether the y moment is left unreduced.
                        If Ned <= 0.25 * Npl_tc * kfy(NMV.tc, False) * gamaM0 / gamaMfi And _
                           Ned <= 0.5 * Aw * Profile.tw * kfy(NMV.tc, False) * Profile.fy20 / gamaMfi Or _
                           (1 - NEd_Npl_tc) / (1 - 0.5 * n) >= 1 Then

                            MdyN = MdyV

                        Else

                            MdyN = Min(MdyV * ((1 - NEd_Npl_tc) / (1 - 0.5 * n)), MdyV)
                            NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                        End If

                        If Ned <= Aw * Profile.tw * Profile.fy20 * kfy(NMV.tc, False) / gamaMfi Then

                            MdzN = MdzN_ini

                        Else

                            If NEd_Npl_tc <= n Then

                                MdzN = MdzN_ini

                            Else

                                ' This is the same quadratic z reduction beyond n, applied here to
                                ' the unreduced z moment.
                                MdzN = MdzN_ini * (1 - ((NEd_Npl_tc - n) / (1 - n)) ^ 2)
                                NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                            End If

                        End If

                        betay = 2
                        alfay = Max(5 * NEd_Npl_tc, 1)

                    End If

                    If Medy = 0 Then alfay = 1
                    If Medz = 0 Then betay = 1

                    If tc = 20 Then
                        If (Medz / MdzN) ^ alfay + (Medy / MdyN) ^ betay > 1 Then

                            Dim ErrNormalTemp As String = T.T("The design value of the resistance stress in case of fire")
                            ErrNormalTemp &= vbCr & T.T("is greater than the yield strength for time t=0.")
                            ErrNormalTemp &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                            Err.Raise(1033, , ErrNormalTemp)

                        End If
                    End If

                    ' The stop condition and its step back of 0.1 match the other loops.
                    If (Medz / MdzN) ^ alfay + (Medy / MdyN) ^ betay >= 1 Then

                        NMV.TextRes = T.T("bending moment, taking into account the effect of shear.")

                        NMV.tc -= 0.1
                        Exit For

                    End If

                Next tc

            End If

            ' The slenderness note is appended for classes 1 and 2 as well, after whichever case
            ' produced the result.
            If MsgShear <> "" Then NMV.TextRes &= vbCr & MsgShear

        Else

            ' Error 1022 is also raised when both moments are zero, because every classification
            ' test above requires a non-zero moment.
            Dim Unsuitable As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
            Err.Raise(1022, , Unsuitable)

        End If

    End Function


End Class
