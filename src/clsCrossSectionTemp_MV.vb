' Finds the critical temperature of a steel section under bending about both axes combined with
' shear, as one method of a partial class. It first checks the section at 20 °C and raises error
' 1010 if the shear-reduced moment resistance is already exceeded. It then runs checkMV and M and
' reads u0 into N, which scales the shear resistances that choose one of four paths. With low
' shear, tempcrit gives the temperature directly; otherwise the temperature is raised in 0.1 steps
' until shear or the moment interaction fails. Class 4 shear-moment cases raise error 1022, and a
' shear buckling note is appended when the web is slender.
Imports System.Math

Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

    ''' <summary>
    ''' Returns tc and TextRes; tc starts at 0 and is replaced only by tempcrit or by one of the
    ''' temperature scans below.
    ''' </summary>
    Public Function MV(Medy As Double, Medz As Double, Vedy As Double, Vedz As Double) As clsGeneric.DevolverResultadosCSTemp

        'QUERO FAZER UMA INTERACÇÃO DE MV POR tc Critica
        'Para cada tc calculo a redução produzida pela temperatura no:
        ' mrd, forças normais, forças tangenciais
        'e depois vou reduzir a resistencia ao momento em funçao dessas tensões
        Dim CheckEffectOfShear As Boolean
        Dim Alfa1 As Double
        Dim Alfa2 As Double
        Dim Beta As Double
        Dim Beta_z As Double
        Dim N As Double
        Dim ShearBucklingIsNecessary As Boolean
        MV.tc = 0

        '-------> ANALISE DE PRIMEIRA ORDEM E DE SEGUNDA ORDEM COM EXPONENCIAL <------

        CheckEffectOfShear = (Medy <> 0 And Vedy <> 0 And Profile.classeVMy = 4) Or (Medz <> 0 And Vedz <> 0 And Profile.classeVMz = 4)
        ' Only a class 4 shear-moment case, on an axis carrying both moment and shear, switches
        ' the section to class 4 properties; isClass4 then also feeds every kfy call below.
        If CheckEffectOfShear Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If
        'Calculo do alfa
        Alfa1 = ((Profile.h - 2 * Profile.tf) * Profile.tw) ^ 2 / (4 * Profile.tw)
        ' Alfa1 (above) is the squared web area over 4·tw and Alfa2 is the squared z shear area
        ' over 8·tf; they are the plastic modulus deductions that Beta scales in the class 1 and 2
        ' formulas below.
        Alfa2 = Profile.Av(False, eta_shear) ^ 2 / (8 * Profile.tf)

        'Calculo do Mnd
        Dim Mndy20 As Double
        Dim Mndz20 As Double
        Dim Vplrd_y As Double
        Dim Vplrd_z As Double

        ' Plastic shear resistances at 20 °C, using kfy at 20 and gamaMfi; they decide whether
        ' shear reduces the normal-temperature moment resistance.
        Vplrd_y = Profile.Av(True, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Sqrt(3) * gamaMfi)
        Vplrd_z = Profile.Av(False, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Sqrt(3) * gamaMfi)
        ShearAffect_y = False
        ShearAffect_z = False

        ' Above half of Vplrd the moment resistance is reduced by Beta: for Vedy = 0.75·Vplrd_y,
        ' Beta = (1.5 − 1)^2 = 0.25, so a quarter of Alfa1 is taken off Wply. The z axis is tested
        ' in the ElseIf only when this y test is false.
        If Vedy > 0.5 * Vplrd_y Then
            ShearAffect_y = True
            Beta = (2 * Vedy / Vplrd_y - 1) ^ 2

            ' Class 3 goes to Shear.Mrd_V_3, classes 1 and 2 use the reduced plastic modulus, and
            ' any other class with a moment raises 1022; with Medy = 0 no branch runs, Mndy20
            ' stays 0 and the check below cannot fail.
            If Medy <> 0 And Vedy <> 0 And Profile.classeVMy = 3 Then
                Mndy20 = Shear.Mrd_V_3(True, Vedy, Vplrd_y, True, False)

            ElseIf Medy <> 0 And Vedy <> 0 And Profile.classeVMy < 3 Then
                Mndy20 = (Profile.Wply - Beta * Alfa1) * Profile.fy20 / (gamaM0)
            ElseIf Medy <> 0 Then
                Dim Msg As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")

                Err.Raise(1022, , Msg)
            End If

            ' The 0.000001 factor turns the resistance into the kNm value shown in the message.
            If Medy > Mndy20 Then
                Dim Msg As String = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                Msg = Msg & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mndy20 * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-1!")
                Msg = Msg & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Msg)
            End If

        ElseIf Vedz > 0.5 * Vplrd_z Then
            ShearAffect_z = True
            ' Same reduction for z with Alfa2: Vedz equal to Vplrd_z gives Beta_z = (2 − 1)^2 = 1,
            ' so all of Alfa2 is deducted from Wplz.
            Beta_z = (2 * Vedz / Vplrd_z - 1) ^ 2

            If Medz <> 0 And Vedz <> 0 And Profile.classeVMz = 3 Then
                Mndz20 = Shear.Mrd_V_3(False, Vedz, Vplrd_z, True, False)
            ElseIf Medz <> 0 And Vedz <> 0 And Profile.classeVMz < 3 Then
                Mndz20 = (Profile.Wplz - Beta_z * Alfa2) * Profile.fy20 / (gamaM0)
            ElseIf Medz <> 0 Then
                Dim Msg As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Msg)
            End If

            If Medz > Mndz20 Then
                Dim Msg As String = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                Msg = Msg & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mndz20 * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-1!")
                Msg = Msg & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Msg)
            End If
        End If

        Call checkMV(Medy, Medz, Vedy, Vedz, 20)

        Call M(Medy, Medz)

        ' N is read from u0 only after checkMV and M have run, and it takes the place of kfy in
        ' the shear resistances below, so the branch chosen depends on it.
        N = u0

        'Calculo do Vrd
        Dim Vrd_y As Double
        Dim Vrd_z As Double

        Vrd_y = Profile.Av(True, eta_shear) * Profile.fy20 * N / (Sqrt(3) * gamaMfi)
        Vrd_z = Profile.Av(False, eta_shear) * Profile.fy20 * N / (Sqrt(3) * gamaMfi)
        ' The flags set by the 20 °C check are cleared; each branch below sets them again for the
        ' fire check.
        ShearAffect_y = False
        ShearAffect_z = False

        ' Web slenderness test: with eta_shear = 1.2 and epsilon = 1 the limit is 72/1.2 = 60, so
        ' a web with hw/tw = 65 adds the buckling note to the result.
        ShearBucklingIsNecessary = (Profile.h - 2 * Profile.tf) / Profile.tw > 72 / eta_shear * Profile.epsilon

        Dim TextAux As String = ""
        If ShearBucklingIsNecessary Then
            TextAux = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
        End If


        ' The four branches cover every combination of Vedy and Vedz against half of their
        ' resistances. With both low, shear is ignored and tempcrit gives the critical temperature
        ' from N directly.
        If Vedy <= 0.5 * Vrd_y And Vedz <= 0.5 * Vrd_z Then
            MV.tc = tempcrit(N, False)

            MV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of shear.")

        ElseIf Vedy > 0.5 * Vrd_y And Vedz > 0.5 * Vrd_z Then
            ShearAffect_y = True
            ShearAffect_z = True

            '--------> MVV <-------
            'Calculo da temperatura critica

            If Medy <> 0 And Profile.classeVMy = 3 Or Medz <> 0 And Profile.classeVMz = 3 Then
                ' And binds tighter than Or, so this path is taken when either axis carrying a
                ' moment is class 3. The scan raises tc by 0.1 from 20, checking shear first and
                ' then the linear sum of moment ratios. On the first failure tc steps back 0.1 to
                ' the last temperature that passed, so a failure at 20 gives 19.9.
                For tc As Double = 20 To 1199 Step 0.1
                    MV.tc = tc
                    Vrd_y = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vrd_z = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    If Vedy >= Vrd_y Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For

                    ElseIf Vedz >= Vrd_z Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For

                    Else
                        ' Both moment resistances are recomputed at the current tc with the Vrd of
                        ' that same temperature.
                        Mndy20 = Shear.Mrd_V_3(True, 1, 1, MV.tc, Vedy, Vrd_y, False, False)
                        Mndz20 = Shear.Mrd_V_3(False, 1, 1, MV.tc, Vedz, Vrd_z, False, False)

                        'Calculo da temperatura critica

                        If Medy / Mndy20 + Medz / Mndz20 >= 1 Then
                            MV.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            MV.tc -= 0.1
                            Exit For
                        End If
                    End If
                Next
            ElseIf Medy <> 0 And Profile.classeVMy < 3 Or Medz <> 0 And Profile.classeVMz < 3 Then
                ' Classes 1 and 2 use the same scan but take the shear-reduced moments from
                ' Shear.Mrd_V and combine them with exponents instead of a linear sum. If no check
                ' fails before 1199, tc keeps the last scanned value and the scan sets no TextRes.
                For tc As Double = 20 To 1199 Step 0.1
                    MV.tc = tc

                    Vrd_y = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vrd_z = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    If Vedy >= Vrd_y Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    ElseIf Vedz >= Vrd_z Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    Else
                        Dim DevolverResultados As clsGeneric.DevolverResultadosBS

                        DevolverResultados = Shear.Mrd_V(True, Vedy, 1, 1, MV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        Mndy20 = DevolverResultados.Mrd

                        DevolverResultados = Shear.Mrd_V(False, Vedz, 1, 1, MV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        Mndz20 = DevolverResultados.Mrd

                        ' tau is fixed at 0, so the exponents are constants: CHS uses 2 and 2, RHS
                        ' or SHS uses min(1.66/1, 6) = 1.66 for both, and other profiles use axc =
                        ' 2 and axs = max(0, 1) = 1.
                        Dim tau As Double = 0

                        Dim axc As Double
                        Dim axs As Double

                        If Profile.Type = clsSection.ProfileType.CHS Then
                            axc = 2
                            axs = 2
                        ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            axc = Min(1.66 / (1 - 1.13 * tau ^ 2), 6)
                            axs = axc
                        Else
                            ' For these profiles, ratios of 0.8 on y and 0.3 on z give 0.8^2 + 0.3
                            ' = 0.94 in the test below, which stays under 1, so the scan goes on.
                            axc = 2
                            axs = Max(5 * tau, 1)
                        End If

                        'Calculo da temperatura critica
                        If (Medz / Mndz20) ^ axs + (Medy / Mndy20) ^ axc >= 1 Then
                            MV.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            MV.tc -= 0.1
                            Exit For
                        End If

                    End If
                Next
            Else
                ' Reached when no axis carrying a moment is class 3 or lower, which includes both
                ' moments being zero.
                Dim Msg As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Msg)
            End If

        ElseIf Vedy <= 0.5 * Vrd_y And Vedz > 0.5 * Vrd_z Then
            ' Only z shear is high here: the y moment resistance comes from Bending.Mrd without
            ' shear reduction, while z still goes through the shear routines.
            ShearAffect_y = False
            ShearAffect_z = True
            'Calculo da temperatura critica

            If Medy <> 0 And Profile.classeVMy = 3 Or Medz <> 0 And Profile.classeVMz = 3 Then

                ' Same stepping and step-back rule as the class 3 scan above, with the linear
                ' interaction sum.
                For tc As Double = 20 To 1199 Step 0.1
                    MV.tc = tc
                    Vrd_y = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vrd_z = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    If Vedy >= Vrd_y Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    ElseIf Vedz >= Vrd_z Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    Else
                        Mndy20 = Bending.Mrd(True, 1, 1, False, MV.tc, False)
                        Mndz20 = Shear.Mrd_V_3(False, 1, 1, MV.tc, Vedz, Vrd_z, False, False)

                        If Medy / Mndy20 + Medz / Mndz20 >= 1 Then
                            MV.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            MV.tc -= 0.1
                            Exit For
                        End If
                    End If
                Next

            ElseIf Medy <> 0 And Profile.classeVMy < 3 Or Medz <> 0 And Profile.classeVMz < 3 Then
                ' Same exponent interaction as in the branch with both shears high, but y uses the
                ' unreduced Bending.Mrd.
                For tc As Double = 20 To 1199 Step 0.1
                    MV.tc = tc
                    Vrd_y = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vrd_z = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    If Vedy >= Vrd_y Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    ElseIf Vedz >= Vrd_z Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    Else
                        Mndy20 = Bending.Mrd(True, 1, 1, False, MV.tc, False)
                        Dim DevolverResultados As clsGeneric.DevolverResultadosBS

                        DevolverResultados = Shear.Mrd_V(False, Vedz, 1, 1, MV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        Mndz20 = DevolverResultados.Mrd

                        ' tau is 0 here as well, giving the same constant exponents as above.
                        Dim tau As Double = 0

                        Dim axc As Double
                        Dim axs As Double

                        If Profile.Type = clsSection.ProfileType.CHS Then
                            axc = 2
                            axs = 2
                        ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            axc = Min(1.66 / (1 - 1.13 * tau ^ 2), 6)
                            axs = axc
                        Else
                            axc = 2
                            axs = Max(5 * tau, 1)
                        End If

                        If (Medz / Mndz20) ^ axs + (Medy / Mndy20) ^ axc >= 1 Then
                            MV.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            MV.tc -= 0.1
                            Exit For
                        End If
                    End If
                Next
            Else
                Dim Msg As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Msg)
            End If

        ElseIf Vedy > 0.5 * Vrd_y And Vedz <= 0.5 * Vrd_z Then
            ' Mirror of the previous branch: y keeps the shear reduction and z uses plain
            ' Bending.Mrd.
            ShearAffect_y = True
            ShearAffect_z = False
            'Calculo da temperatura critica

            If Medy <> 0 And Profile.classeVMy = 3 Or Medz <> 0 And Profile.classeVMz = 3 Then

                ' Both shear resistances are still checked at every step, even though only y shear
                ' was above half its resistance.
                For tc As Double = 20 To 1199 Step 0.1
                    MV.tc = tc
                    Vrd_y = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vrd_z = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    If Vedy >= Vrd_y Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    ElseIf Vedz >= Vrd_z Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    Else
                        Mndy20 = Shear.Mrd_V_3(True, 1, 1, MV.tc, Vedy, Vrd_y, False, False)
                        Mndz20 = Bending.Mrd(False, 1, 1, False, MV.tc, False)

                        If Medy / Mndy20 + Medz / Mndz20 >= 1 Then
                            MV.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            MV.tc -= 0.1
                            Exit For
                        End If
                    End If
                Next
            ElseIf Medy <> 0 And Profile.classeVMy < 3 Or Medz <> 0 And Profile.classeVMz < 3 Then
                ' The class 1 and 2 scan with only the y moment reduced for shear; the exponents
                ' below follow the same tau = 0 rule.
                For tc As Double = 20 To 1199 Step 0.1
                    MV.tc = tc
                    Vrd_y = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)
                    Vrd_z = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(MV.tc, isClass4) / (Sqrt(3) * gamaMfi)

                    If Vedy >= Vrd_y Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    ElseIf Vedz >= Vrd_z Then
                        MV.TextRes = T.T("shear force.")
                        MV.tc -= 0.1
                        Exit For
                    Else
                        Dim DevolverResultados As clsGeneric.DevolverResultadosBS

                        DevolverResultados = Shear.Mrd_V(True, Vedy, 1, 1, MV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        Mndy20 = DevolverResultados.Mrd
                        Mndz20 = Bending.Mrd(False, 1, 1, False, MV.tc, False)

                        Dim tau As Double = 0

                        Dim axc As Double
                        Dim axs As Double

                        If Profile.Type = clsSection.ProfileType.CHS Then
                            axc = 2
                            axs = 2
                        ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            axc = Min(1.66 / (1 - 1.13 * tau ^ 2), 6)
                            axs = axc
                        Else
                            axc = 2
                            axs = Max(5 * tau, 1)
                        End If

                        If (Medz / Mndz20) ^ axs + (Medy / Mndy20) ^ axc >= 1 Then
                            MV.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            MV.tc -= 0.1
                            Exit For
                        End If

                    End If
                Next
            Else
                ' As in the other branches, a section with no moment-carrying axis of class 3 or
                ' lower stops here with error 1022.
                Dim Msg As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Msg)
            End If

        End If

        ' The buckling note goes on a new line after the governing failure text and does not
        ' change tc.
        If TextAux <> "" Then MV.TextRes &= vbCr & TextAux
        Return MV
    End Function
End Class
