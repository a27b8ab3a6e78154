' Finds the fire critical temperature of a steel cross-section under axial force, biaxial bending
' and shear, building on the NM result for axial force and bending without shear. NMV first
' classifies the section, switching the shared Profile to its class 4 properties and setting the
' shared isClass4 flag when needed. It then checks shear-reduced bending at 20 °C and calls
' checkNMV before choosing a class 3 or a class 1 and 2 path. On each path, shear above half its
' resistance starts a 0.1 °C temperature search until shear or the moment interaction fails.
' Failures are raised with Err.Raise using translated texts from T.T, and the shared ShearAffect_y
' and ShearAffect_z flags are left set.
Partial Public Class clsCrossSection
    Inherits clsGeneric



#Region "FUNCTIONS AND SUBROUTINES"

    ''' <summary>
    ''' Returns a DevolverResultadosCS whose tc is the critical temperature, TextRes the explanation
    ''' and messageInf a shear buckling notice. When Medy and Medz are both zero, every
    ''' classification test below is false, and tc stays 0 with empty texts. Shear signs are
    ''' dropped, but Ned, Medy and Medz are used as given. Errors 1010, 1022 and 1033 are raised
    ''' rather than returned, so callers need VB error handling.
    ''' </summary>
    Public Function NMV(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double) As DevolverResultadosCS

        ' Objetivo: Averigua la temperatura critica de una barra con

        '--------------------------------------------------------------------------

        ' Declaración de variables

        Dim ResM As DevolverResultadosBS

        ' whNM is the exponent applied to the z-axis moment term and wbNM the exponent applied to
        ' the y-axis term of the class 1 and 2 interaction. tLoop is the trial temperature in °C.
        Dim whNM As Double, wbNM As Double, tLoop As Double
        ' Per-step moment resistances used inside the class 3 loops and the one-sided shear loops,
        ' taken from Shear.Mrd_V_3 or Bending.Mrd.
        Dim MyRd As Double, MzRd As Double
        ' Shear-reduced moment resistances at 20 °C. They are set only in the first shear block,
        ' and only when the matching moment is nonzero.
        Dim MyRdV As Double, MzRdV As Double
        ' Shear resistances first at NM's critical temperature and then at each trial temperature
        ' inside the loops.
        Dim VyRd As Double, VzRd As Double
        ' Axial resistance at the trial temperature, used only by the linear class 3 interaction.
        Dim FyRd As Double
        ' Web depth between the flanges, h minus both flange thicknesses.
        Dim hwV As Double

        Dim TextoDevuelto As String

        ' Axial-reduced moment resistances that Medy and Medz are divided by in the class 1 and 2
        ' interaction.
        Dim NEd_MyRd As Double, NEd_MzRd As Double
        Dim TextoSalida As String
        Dim ShearTemp As Double
        ' ak is an area ratio capped at 0.5 that drives the axial reductions. Aux is reused: it
        ' first holds the axial resistance A·fy20/gamaM0, and in hollow sections it later holds a
        ' second area ratio for the z axis.
        Dim ak As Double, Aux As Double
        ' Shear-reduced moment resistances from Shear.Mrd_V at the trial temperature, taken before
        ' any axial reduction.
        Dim MyRdShN As Double, MzRdShN As Double
        ' Hollow-section axial reductions, held before the Min against the unreduced value.
        Dim MyRdN As Double, MzRdN As Double
        ' Yield strength reduction factor at the critical temperature NM finds for axial force and
        ' bending alone.
        Dim kyNM As Double

        ' True when any axis carrying a moment classifies as class 4 for the given axial force
        ' type.
        Dim blnAMP As Boolean

        ' Web and flange terms subtracted from the plastic moduli when shear at 20 °C exceeds half
        ' its resistance.
        Dim MpRdy As Double, MpRdz As Double
        ' Plastic shear resistances at 20 °C about y and z.
        Dim VpayRd As Double, VpazRd As Double

        ' Axial force ratios n, the axial force over the plastic axial resistance at the trial
        ' temperature. NpyRd and NpzRd are computed the same way, in different branches.
        Dim NpyRd As Double, NpzRd As Double

        ' These defaults are what the caller receives when no branch below sets a value, for
        ' example when both moments are zero.
        NMV.tc = 0
        NMV.TextRes = ""
        NMV.messageInf = ""

        ' Comprobar si es Clase 4 para aplicar las propiedades reducidas

        blnAMP = ((AxialForceType = AxialForceEnum.Compression) And (Medy <> 0) And (Profile.classeNMy(Ned) = 4)) _
        Or ((AxialForceType = AxialForceEnum.Compression) And (Medz <> 0) And (Profile.classeNMz(Ned) = 4)) _
        Or ((AxialForceType = AxialForceEnum.Tension) And (Medy <> 0) And (Profile.classeFTy(Ned, Medy) = 4)) _
        Or ((AxialForceType = AxialForceEnum.Tension) And (Medz <> 0) And (Profile.classeFTz(Ned, Medz) = 4))

        ' VB's And and Or do not short-circuit, so every Profile.classe call above runs even when
        ' the force type or a zero moment already settles that term. When any term holds, Profile
        ' is switched to class 4 properties before the resistances below read it, so this must
        ' come first.
        If blnAMP Then

            ' Guarda la variable global (Sección con sus propiedades con aplicación de Class 4)
            isClass4 = True
            ' Activa Propiedades sectoriales para Class 4
            Profile.Class4_Properties(Profile.SectionClass)
        Else

            ' Guarda la variable global (Sección con sus propiedades sin aplicación de Class 4)
            isClass4 = False

        End If
        'Continua las comprobaciones para Class 1,2,3

        'Cálculo del alma
        MpRdy = ((Profile.h - (2 * Profile.tf)) * Profile.tw) ^ 2 / (4 * Profile.tw)

        ' Cálculo del ala
        MpRdz = Profile.Av(False, eta_shear) ^ 2 / (8 * Profile.tf)

        ' Plastic shear resistance Av·kfy·fy20/(√3·gamaMfi) at 20 °C. For example, Av 2000 mm²,
        ' fy20 355, kfy 1 and gamaMfi 1 give about 409,900 N. Av(True, ...) is the y-axis shear
        ' area and Av(False, ...) the z-axis one.
        VpayRd = Profile.Av(True, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        VpazRd = Profile.Av(False, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)

        ' Esta variable solo cambia el Vbd de la tabla 7.4
        ShearAffect_y = False
        ' Both flags start False so values from an earlier call never carry over into this one.
        ShearAffect_z = False

        ' Shear forces count by their size, whatever their sign.
        Vedy = Math.Abs(Vedy)
        ' The 0.5·resistance comparisons and the loop shear checks below rely on these being
        ' non-negative.
        Vedz = Math.Abs(Vedz)

        ' Because this is If/ElseIf, the z-axis shear is checked at 20 °C only when y-axis shear
        ' is at or below half of VpayRd. When both are at or below half, no 20 °C moment reduction
        ' is made.
        If Vedy > 0.5 * VpayRd Then

            ShearAffect_y = True

            ' Reduction factor ((2·V/Vpl) − 1)². V at 0.75·Vpl gives (1.5 − 1)² = 0.25, and V
            ' equal to Vpl gives 1.
            ShearTemp = (((2 * Vedy / VpayRd) - 1) ^ 2) ' Shear temp

            ' Class 3 takes the shear-reduced elastic moment from Shear.Mrd_V_3, and classes 1 and
            ' 2 use the plastic formula below. Any other class carrying a moment raises error
            ' 1022. With Medy zero nothing is computed and MyRdV stays 0.
            If ((Medy <> 0) And (Vedy <> 0) And (Profile.classeVMy = 3)) Then

                MyRdV = Shear.Mrd_V_3(True, Vedy, VpayRd, True, False)

            ElseIf ((Medy <> 0) And (Vedy <> 0) And (Profile.classeVMy < 3)) Then

                ' Plastic modulus minus ShearTemp times the web term MpRdy, scaled by fy20/gamaM0.
                ' With ShearTemp 0.25, a quarter of the web term is removed before scaling.
                MyRdV = ((Profile.Wply - ShearTemp * MpRdy) * Profile.fy20 / gamaM0)

            ElseIf Medy <> 0 Then

                TextoDevuelto = T.T("This is a class 4 profile! The program only verifies the resistance for bending, shear and axial force for class 1, 2 or 3 sections.")

                ' Error 1022 ends the whole calculation and reaches the caller through VB error
                ' handling.
                Err.Raise(1022, , TextoDevuelto)

            End If

            ' The comparison uses the 20 °C resistance, so exceeding it means the section fails
            ' before any heating, and error 1010 is raised.
            If Medy > MyRdV Then

                TextoSalida = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                ' The resistance is multiplied by 0.000001 and formatted to three decimals under
                ' the kNm label, which treats moments as N·mm. For example, 150,000,000 prints as
                ' 150.000.
                TextoSalida = TextoSalida & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MyRdV * 0.000001, 3) & _
                T.T(" kNm) according to EN 1993-1-1!")

                TextoSalida = TextoSalida & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , TextoSalida)

            End If
        ElseIf Vedz > 0.5 * VpazRd Then

            ShearAffect_z = True

            ' Same factor for z. For example, Vedz at 0.6·VpazRd gives (1.2 − 1)² = 0.04.
            ShearTemp = ((2 * Vedz / VpazRd - 1) ^ 2) ' Shear temp

            If ((Medz <> 0) And (Vedz <> 0) And (Profile.classeVMz = 3)) Then

                MzRdV = Shear.Mrd_V_3(False, Vedz, VpazRd, True, False)

            ElseIf ((Medz <> 0) And (Vedz <> 0) And (Profile.classeVMz < 3)) Then

                ' Plastic modulus about z minus ShearTemp times MpRdz, where MpRdz equals
                ' Av(False)²/(8·tf).
                MzRdV = ((Profile.Wplz - ShearTemp * MpRdz) * Profile.fy20 / gamaM0)

            ElseIf Medz <> 0 Then

                TextoDevuelto = T.T("This is a class 4 profile! The program only verifies the resistance for bending, shear and axial force for class 1, 2 or 3 sections.")

                Err.Raise(1022, , TextoDevuelto)

            End If

            ' The z-axis counterpart of the 20 °C failure check, also raising error 1010.
            If Medz > MzRdV Then

                TextoSalida = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                TextoSalida = TextoSalida & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MzRdV * 0.000001, 3) & _
                                T.T(" kNm) according to EN 1993-1-1!")

                TextoSalida = TextoSalida & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , TextoSalida)

            End If

        End If

        ' Miro si desborda y da un error.
        checkNMV(AxialForceType, Ned, Medy, Medz, Vedy, Vedz, 20)

        ' Comprobar si es Clase 4 y si Med > MyRd o MzRd --------------------------------------

        blnAMP = ((AxialForceType = AxialForceEnum.Compression) And (Medy <> 0) And (Profile.classeNMy(Ned) = 4)) _
        Or ((AxialForceType = AxialForceEnum.Compression) And (Medz <> 0) And (Profile.classeNMz(Ned) = 4)) _
        Or ((AxialForceType = AxialForceEnum.Tension) And (Medy <> 0) And (Profile.classeFTy(Ned, Medy) = 4)) _
        Or ((AxialForceType = AxialForceEnum.Tension) And (Medz <> 0) And (Profile.classeFTz(Ned, Medz) = 4))

        ' Classification is repeated after the class 4 properties may have been applied above. If
        ' any loaded axis is still class 4, error 1022 ends the check. The class 3 branch is taken
        ' whenever any loaded axis is class 3, even if the other axis is class 1 or 2.
        If blnAMP Then

            TextoDevuelto = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")

            Err.Raise(1022, , TextoDevuelto)

        ElseIf (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 3) _
               Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 3) _
               Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 3) _
               Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 3) Then

            ' Inicial yield strength

            '=================================================================
            '20 Celcius---------------------------------------------------------
            '=================================================================
            NM(AxialForceType, Ned, Medy, Medz, True)
            ' kyNM is the strength factor at NM's shear-free critical temperature, and it sizes
            ' the shear resistances just below.
            kyNM = kfy(NM(AxialForceType, Ned, Medy, Medz, True).tc, isClass4)
            ' TextRes starts from NM's explanation, and the shear outcome is appended to it.
            NMV.TextRes = NM(AxialForceType, Ned, Medy, Medz, True).TextRes

            ' Shear force at critic temperature (No shear thickness Reduction)

            VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kyNM / (Math.Sqrt(3) * gamaMfi)
            ' VzRd uses the z shear area. Both resistances stay at kyNM unless a loop recomputes
            ' them.
            VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kyNM / (Math.Sqrt(3) * gamaMfi)


            ' No shear buckling resistance check respect to EN 1993-1-5. They tell you in other message.

            ShearAffect_y = False
            ' The flags are reset so they reflect only this branch's shear decision.
            ShearAffect_z = False

            ' Web slenderness hw/tw is compared with 72·epsilon/eta_shear. Above the limit only
            ' the informational notice is set, and the calculation continues.
            If ((Profile.h - (2 * Profile.tf)) / Profile.tw > (72 / eta_shear * Profile.epsilon)) Then

                NMV.messageInf = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")

            End If

            ' Comprobación, si no excede el 0.5 del VRd, no hay reducción del momento elástico al llegar la temp. crítica
            If (Vedy <= 0.5 * VyRd) And (Vedz <= 0.5 * VzRd) Then

                ' Moment modified value, if it´s necessary
                NMV.tc = tempcrit(kyNM, isClass4)
                ' Neither shear exceeds half its resistance at NM's critical temperature, so that
                ' temperature is kept: tempcrit turns kyNM back into a temperature and no loop
                ' runs.
                NMV.TextRes = NMV.TextRes & T.T(" And it was not necessary to take into account the effect of shear.")

                ' Shear-Bending-Axial force interaction combined with Majorization mode
            ElseIf (Vedy > 0.5 * VyRd) And (Vedz > 0.5 * VzRd) Then

                ' Both shears exceed half their resistance, so both moment resistances are
                ' shear-reduced inside the loop.
                ShearAffect_y = True
                ShearAffect_z = True

                ' The search steps from 20 °C in 0.1 °C increments, recomputing every resistance
                ' with kfy at tLoop. The first failing step ends the loop with tc one step back,
                ' the last temperature that passed. If nothing fails, tc keeps the loop's last
                ' assigned value, near 1199 °C, since the Double step accumulates rounding.
                For tLoop = 20 To 1199 Step 0.1

                    ' Majorization value
                    NMV.tc = tLoop

                    ' Shear force at critic temperature (No shear thickness Reduction)
                    VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    ' Axial force at critic temperature (No shear thickness Reduction)

                    FyRd = Profile.A * Profile.fy20 * kfy(NMV.tc, isClass4) / gamaMfi

                    If AxialForceType = AxialForceEnum.Tension Then

                        ' For tension the resistance is scaled by Profile.Aorig / Profile.A, so it
                        ' rests on Aorig rather than A. Compression keeps Profile.A.
                        FyRd = FyRd * (Profile.Aorig / Profile.A)

                    End If

                    ' Shear check

                    If Vedy >= VyRd Then

                        ' Shear failing at a step ends the search before any moment check. The y
                        ' test runs first, and the appended text is the same whichever axis fails.
                        NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                        ' Moment modified value, if it´s necessary
                        NMV.tc = NMV.tc - 0.1

                        Exit For

                    ElseIf Vedz >= VzRd Then

                        NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                        ' Moment modified value, if it´s necessary
                        NMV.tc = NMV.tc - 0.1

                        Exit For

                    Else

                        ' Moment shear check (With and without reduction of elastic module by temperature). 

                        ' Y-Y

                        MyRd = Shear.Mrd_V_3(True, 1, 1, NMV.tc, Vedy, VyRd, False, False)

                        ' Z-Z

                        MzRd = Shear.Mrd_V_3(False, 1, 1, NMV.tc, Vedz, VzRd, False, False)

                        ' Only the first step, at 20 °C, can raise error 1033. At higher steps an
                        ' exceeded interaction just ends the loop.
                        If tLoop = 20 Then

                            ' Check without reduction of elastic module by temperature. OK then don´t check at high temperatures.
                            If Ned / FyRd + Medy / MyRd + Medz / MzRd > 1 Then

                                TextoDevuelto = T.T("The design value of the resistance stress in case of fire")
                                TextoDevuelto = TextoDevuelto & vbCr & T.T("is greater than the yield strength for time t=0.")

                                TextoDevuelto = TextoDevuelto & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                                Err.Raise(1033, , TextoDevuelto)

                            End If

                        End If

                        ' Moment value modified, If It´s necessary
                        If Ned / FyRd + Medy / MyRd + Medz / MzRd >= 1 Then

                            ' The linear class 3 interaction Ned/FyRd + Medy/MyRd + Medz/MzRd has
                            ' reached 1 here. For example, 0.4 + 0.35 + 0.25 = 1.0 stops at this
                            ' step.
                            NMV.TextRes = NMV.TextRes & T.T(" And taking into account the effect of shear on My,Rd and Mz,Rd.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        End If

                    End If

                Next


            ElseIf ((Vedy <= 0.5 * VyRd) And (Vedz > 0.5 * VzRd)) Then

                ' Only z shear exceeds half its resistance. The y moment therefore comes from
                ' Bending.Mrd without shear reduction, while the z moment is shear-reduced.
                ShearAffect_y = False
                ShearAffect_z = True

                ' Same 0.1 °C search as the loop above. The only difference is that y-axis bending
                ' ignores shear.
                For tLoop = 20 To 1199 Step 0.1

                    ' Majorization value
                    NMV.tc = tLoop

                    ' Shear force at critic temperature (No shear thickness Reduction)
                    VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    ' Axial force at critic temperature (No shear thickness Reduction)

                    FyRd = Profile.A * Profile.fy20 * kfy(NMV.tc, isClass4) / gamaMfi

                    If AxialForceType = AxialForceEnum.Tension Then

                        FyRd = FyRd * (Profile.Aorig / Profile.A)

                    End If

                    ' Shear check

                    If Vedy >= VyRd Then

                        NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                        ' Moment modified value, if it´s necessary
                        NMV.tc = NMV.tc - 0.1

                        Exit For

                    ElseIf Vedz >= VzRd Then

                        NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                        ' Moment modified value, if it´s necessary
                        NMV.tc = NMV.tc - 0.1

                        Exit For

                    Else


                        ' Elastic moment. y-y reduced only by steel strength and z-z, reduced by steel strength and elastic module.

                        ' Y-Y
                        MyRd = Bending.Mrd(True, 1, 1, False, NMV.tc, False)

                        ' Z-Z

                        MzRd = Shear.Mrd_V_3(False, 1, 1, NMV.tc, Vedz, VzRd, False, False)

                        '-------------------------------------------------------------------------

                        If tLoop = 20 Then

                            ' Linear class 3 interaction at 20 °C, with only the z resistance
                            ' shear-reduced.
                            If Ned / FyRd + Medy / MyRd + Medz / MzRd > 1 Then

                                TextoDevuelto = T.T("The design value of the resistance stress in case of fire")
                                TextoDevuelto = TextoDevuelto & vbCr & T.T("is greater than the yield strength for time t=0.")

                                TextoDevuelto = TextoDevuelto & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                                Err.Raise(1033, , TextoDevuelto)

                            End If

                        End If

                        ' Moment value modified, If It´s necessary
                        If Ned / FyRd + Medy / MyRd + Medz / MzRd >= 1 Then

                            ' Here the reached interaction is blamed on the shear reduction of the
                            ' z resistance.
                            NMV.TextRes = NMV.TextRes & T.T(" And taking into account the effect of shear on Mz,Rd.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        End If

                    End If

                Next

            ElseIf (Vedy > 0.5 * VyRd) And (Vedz <= 0.5 * VzRd) Then

                ' Mirror of the z-only case: y shear exceeds half its resistance, so only the y
                ' moment is shear-reduced.
                ShearAffect_y = True
                ShearAffect_z = False

                For tLoop = 20 To 1199 Step 0.1

                    ' Majorization value
                    NMV.tc = tLoop

                    ' Shear force at critic temperature (No shear thickness Reduction)
                    VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    ' Axial force at critic temperature (No shear thickness Reduction)

                    FyRd = Profile.A * Profile.fy20 * kfy(NMV.tc, isClass4) / gamaMfi

                    If AxialForceType = AxialForceEnum.Tension Then

                        FyRd = FyRd * (Profile.Aorig / Profile.A)

                    End If

                    ' Shear check

                    If Vedy >= VyRd Then

                        NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                        ' Moment modified value, if it´s necessary
                        NMV.tc = NMV.tc - 0.1

                        Exit For

                    ElseIf Vedz >= VzRd Then

                        NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                        ' Moment modified value, if it´s necessary
                        NMV.tc = NMV.tc - 0.1

                        Exit For

                    Else


                        ' Elastic moment. z-z reduced only by steel strength and y-y, reduced by steel strength and elastic module.

                        ' Y-Y

                        MyRd = Shear.Mrd_V_3(True, 1, 1, NMV.tc, Vedy, VyRd, False, False)

                        ' Z-Z

                        MzRd = Bending.Mrd(False, 1, 1, False, NMV.tc, False)

                        '-------------------------------------------------------------------------------

                        If tLoop = 20 Then

                            ' Same 20 °C failure test, here with z-axis bending taken from
                            ' Bending.Mrd.
                            If Ned / FyRd + Medy / MyRd + Medz / MzRd > 1 Then

                                TextoDevuelto = T.T("The design value of the resistance stress in case of fire")
                                TextoDevuelto = TextoDevuelto & vbCr & T.T("is greater than the yield strength for time t=0.")

                                TextoDevuelto = TextoDevuelto & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                                Err.Raise(1033, , TextoDevuelto)

                            End If

                        End If

                        ' Moment value modified, If It´s necessary
                        If Ned / FyRd + Medy / MyRd + Medz / MzRd >= 1 Then

                            ' This text names only My,Rd because only the y resistance was
                            ' shear-reduced in this loop.
                            NMV.TextRes = NMV.TextRes & T.T(" And taking into account the effect of shear on My,Rd.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        End If

                    End If
                Next

            End If

            '=======================================================================================
            'OTHER CRITIC TEMPERATURES
            '=======================================================================================------------------------------

        Else
            ' Reached when no loaded axis is class 4 or 3. The test again needs a nonzero moment,
            ' so a section with both moments zero matches nothing and returns the defaults.
            If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) < 3) Or _
                    (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) < 3) Or _
                    (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) < 3) Or _
                    (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) < 3) Then

                ' Axial force at critic temperature (No shear thickness Reduction)

                Aux = Profile.A * Profile.fy20 / gamaMfi

                If AxialForceType = AxialForceEnum.Tension Then

                    Aux = Aux * (Profile.Aorig / Profile.A)

                End If

                'Inicial yield strength

                '=================================================================
                '20 Celcius---------------------------------------------------------
                '=================================================================

                NM(AxialForceType, Ned, Medy, Medz, True)
                ' Same start as the class 3 path: the shear-free critical temperature from NM sets
                ' kyNM for the shear resistances.
                kyNM = kfy(NM(AxialForceType, Ned, Medy, Medz, True).tc, isClass4)
                ' This explanation is kept only by the no-shear branch. The loops below overwrite
                ' TextRes.
                NMV.TextRes = NM(AxialForceType, Ned, Medy, Medz, True).TextRes

                ' Shear force at critic temperature (No shear thickness Reduction)

                VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kyNM / (Math.Sqrt(3) * gamaMfi)
                VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kyNM / (Math.Sqrt(3) * gamaMfi)

                ' No shear buckling resistance check respect to EN 1993-1-5. They tell you in other message.

                ShearAffect_y = False
                ShearAffect_z = False

                ' Same web slenderness notice as the class 3 path. It sets messageInf only and
                ' never stops the check.
                If ((Profile.h - (2 * Profile.tf)) / Profile.tw > (72 / eta_shear * Profile.epsilon)) Then

                    NMV.messageInf = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")

                End If

                ' Comprobación, si no excede el 0.5 del VRd, no hay reducción del momento elástico al llegar la temp. crítica
                If (Vedy <= 0.5 * VyRd) And (Vedz <= 0.5 * VzRd) Then

                    ' Moment modified value, if it´s necessary
                    NMV.tc = tempcrit(kyNM, isClass4)
                    ' NM's temperature stands because neither shear reaches half its resistance at
                    ' that temperature.
                    NMV.TextRes = NMV.TextRes & T.T(" And it was not necessary to take into account the effect of shear.")

                    ' Shear-Bending-Axial force interaction combined with Majorization mode
                ElseIf (Vedy > 0.5 * VyRd) And (Vedz > 0.5 * VzRd) Then

                    ShearAffect_y = True
                    ShearAffect_z = True

                    ' Same 0.1 °C stepping as the class 3 loops. The interaction, however, uses
                    ' plastic axial-moment reductions with exponents instead of FyRd.
                    For tLoop = 20 To 1199 Step 0.1

                        NMV.tc = tLoop

                        ' Shear force at critic temperature (No shear thickness Reduction)

                        VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                        VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                        ' Shear check

                        If Vedy >= VyRd Then

                            NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        ElseIf Vedz >= VzRd Then

                            NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        Else

                            ' Moment shear check (With and without reduction of elastic module by temperature). 

                            ' Y-Y
                            ResM = Shear.Mrd_V(True, Vedy, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            ' Shear.Mrd_V returns a DevolverResultadosBS, and only its Mrd, the
                            ' shear-reduced moment at tc, is used.
                            MyRdShN = ResM.Mrd

                            ' Z-Z
                            ResM = Shear.Mrd_V(False, Vedz, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            MzRdShN = ResM.Mrd

                            ' Area ratio (A − 2·b·tf)/A, capped at 0.5. For example, A 5000 mm², b
                            ' 150 mm and tf 10 mm give (5000 − 3000)/5000 = 0.4.
                            ak = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                            If AxialForceType = AxialForceEnum.Tension Then

                                ' For tension the ratio is taken on Aorig, matching the axial
                                ' resistance scaling used elsewhere.
                                ak = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)

                            End If

                            ' Aux·gamaM0/gamaMfi becomes A·fy20/gamaMfi when n is formed on the
                            ' next lines.
                            Aux = Profile.A * Profile.fy20 / gamaM0

                            If AxialForceType = AxialForceEnum.Tension Then

                                Aux = Aux * (Profile.Aorig / Profile.A)

                            End If

                            ' n = Ned/(kfy·A·fy20/gamaMfi). For example, Ned 500 kN against 2000
                            ' kN with kfy 0.5 gives 0.5. It uses kfy(tc, False) whatever isClass4
                            ' is. It must be computed before Aux is reused below.
                            NpyRd = Ned / (kfy(NMV.tc, False) * Aux * gamaM0 / gamaMfi)

                            hwV = (Profile.h - (2 * Profile.tf))

                            ' This replaces the text carried from NM with a default, which the
                            ' branches below swap out when an axial reduction governs.
                            NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                            ' Moment check, if it´s necessary
                            If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                                ' Hollow sections: ak uses the flanges, and Aux now becomes (A −
                                ' 2·h·tw)/A capped at 0.5 for the z reduction. From here on Aux no
                                ' longer holds the axial resistance.
                                ak = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                                Aux = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                                If AxialForceType = AxialForceEnum.Tension Then

                                    ak = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                                    Aux = Math.Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)

                                End If

                                ' Reduction M·(1 − n)/(1 − 0.5·a), capped at M by the Min. For
                                ' example, n 0.5 and a 0.4 give 0.5/0.8 = 0.625 of MyRdShN.
                                MyRdN = MyRdShN * ((1 - NpyRd) / (1 - 0.5 * ak))
                                NEd_MyRd = Math.Min(MyRdN, MyRdShN)
                                MzRdN = MzRdShN * ((1 - NpyRd) / (1 - 0.5 * Aux))
                                NEd_MzRd = Math.Min(MzRdN, MzRdShN)

                                ' Equality means the reduced value was at or below the unreduced
                                ' one, so the axial effect is reported.
                                If (NEd_MyRd = MyRdN) Or (NEd_MzRd = MzRdN) Then

                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                Else
                                    NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                                End If


                                ' Circular sections replace those values with M·(1 − n^1.7) and
                                ' fixed exponents of 2. For example, n 0.5 gives about 1 − 0.308 =
                                ' 0.69.
                                If Profile.Type = clsSection.ProfileType.CHS Then

                                    NEd_MyRd = MyRdShN * (1 - NpyRd ^ 1.7)
                                    NEd_MzRd = MzRdShN * (1 - NpyRd ^ 1.7)

                                    wbNM = 2 ' For CHS sections
                                    whNM = 2

                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                Else

                                    ' Rectangular hollow exponent 1.66/(1 − 1.13·n²), capped at 6
                                    ' and shared by both terms. For example, n 0.5 gives
                                    ' 1.66/0.7175 ≈ 2.31.
                                    wbNM = Math.Min((1.66 / ((1 - 1.13 * NpyRd ^ 2))), 6)
                                    whNM = wbNM

                                End If
                            Else
                                ' VB binds And tighter than Or. No y reduction applies when both
                                ' axial limits hold, or when the reduction factor is at least 1.
                                ' The limits are Ned up to a quarter of the axial resistance and
                                ' up to half the web resistance at tc. Aux is still A·fy20/gamaM0
                                ' here, since this path never reassigns it.
                                If (Ned <= 0.25 * Aux * kfy(NMV.tc, False) * gamaM0 / gamaMfi) And (Ned <= 0.5 * hwV * Profile.tw * kfy(NMV.tc, False) * Profile.fy20 / gamaMfi) Or (1 - NpyRd) / (1 - 0.5 * ak) >= 1 Then

                                    NEd_MyRd = MyRdShN

                                Else

                                    ' Same (1 − n)/(1 − 0.5·ak) reduction as for hollow sections,
                                    ' capped at the unreduced MyRdShN.
                                    NEd_MyRd = Math.Min(MyRdShN * ((1 - NpyRd) / (1 - 0.5 * ak)), MyRdShN)
                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                                End If

                                ' Moment check, if it´s necessary
                                If Ned <= hwV * Profile.tw * Profile.fy20 * kfy(NMV.tc, False) / gamaMfi Then
                                    ' No z reduction while Ned fits within the full web resistance
                                    ' hw·tw·fy20·kfy/gamaMfi.
                                    NEd_MzRd = MzRdShN
                                Else
                                    ' Beyond the web limit, z is reduced only when n exceeds ak.
                                    ' For example, n 0.6 and ak 0.4 give 1 − (0.2/0.6)² ≈ 0.889 of
                                    ' MzRdShN.
                                    If NpyRd <= ak Then
                                        NEd_MzRd = MzRdShN
                                    Else

                                        NEd_MzRd = MzRdShN * (1 - ((NpyRd - ak) / (1 - ak)) ^ 2)
                                        NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                    End If
                                End If

                                ' Open sections use an exponent of 2 on the y term and max(5n, 1)
                                ' on the z term. For example, n 0.5 gives 2.5, and any n below 0.2
                                ' gives 1.
                                wbNM = 2
                                whNM = Math.Max(5 * NpyRd, 1)

                            End If


                            ' I can´t analise the axial force when Medy=0 and Medz<>0, and conversely (Condition NM).

                            ' Why?. Analising this condition, You don´t consider y or z moment effecte after hte other plane.

                            If Medy = 0 Then whNM = 1
                            ' With one moment zero, its term is 0 and the other term's exponent
                            ' becomes 1, so the check is the plain ratio of the remaining moment.
                            ' With both zero the sum stays 0, and only shear can end the loop.
                            If Medz = 0 Then wbNM = 1

                            ' Only the 20 °C step can raise error 1033. Later steps just stop the
                            ' search.
                            If tLoop = 20 Then

                                ' Check without reduction of elastic module by temperature. OK then don´t check at high temperatures.
                                If ((Medz / NEd_MzRd) ^ whNM + (Medy / NEd_MyRd) ^ wbNM) > 1 Then

                                    TextoDevuelto = T.T("The design value of the resistance stress in case of fire")
                                    TextoDevuelto = TextoDevuelto & vbCr & T.T("is greater than the yield strength for time t=0.")

                                    TextoDevuelto = TextoDevuelto & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                                    Err.Raise(1033, , TextoDevuelto)

                                End If

                            End If


                            ' Moment value modified, If It´s necessary
                            If ((Medz / NEd_MzRd) ^ whNM + (Medy / NEd_MyRd) ^ wbNM) >= 1 Then

                                ' The interaction (Medz/NEd_MzRd)^whNM + (Medy/NEd_MyRd)^wbNM has
                                ' reached 1. For example, ratios of 0.6 and 0.8, both with
                                ' exponent 2, give 0.36 + 0.64 = 1.0.
                                NMV.TextRes = NMV.TextRes & T.T(" And taking into account the effect of shear on My,Rd and Mz,Rd.")

                                ' Moment modified value, if it´s necessary
                                NMV.tc = NMV.tc - 0.1

                                Exit For

                            End If

                        End If

                    Next


                ElseIf ((Vedy <= 0.5 * VyRd) And (Vedz > 0.5 * VzRd)) Then

                    ' Only z shear exceeds half its resistance. The y moment comes from
                    ' Bending.Mrd unreduced by shear, and the z moment is shear-reduced, before
                    ' both get the same axial reductions as above.
                    ShearAffect_y = False
                    ShearAffect_z = True

                    For tLoop = 20 To 1199 Step 0.1

                        ' Majorization value
                        NMV.tc = tLoop

                        ' Shear force at critic temperature (No shear thickness Reduction)
                        VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                        VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)


                        ' Shear check

                        If Vedy >= VyRd Then

                            NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        ElseIf Vedz >= VzRd Then

                            NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        Else

                            '--------------------------------------------------------------

                            ' Elastic moment Y-Y reduced only by steel strength.

                            ' Axial force reduced by shear force.

                            ' Moment shear check (With elastic module modified by temperature). 

                            ' Y-Md reduced only by steel strength.
                            MyRd = Bending.Mrd(True, 1, 1, False, NMV.tc, False)

                            ' Z-Z (With elastic module modified by temperature).
                            ResM = Shear.Mrd_V(False, Vedz, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            ' Only the z resistance goes through Shear.Mrd_V in this loop.
                            MzRdShN = ResM.Mrd

                            ak = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                            If AxialForceType = AxialForceEnum.Tension Then

                                ak = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)

                            End If

                            Aux = Profile.A * Profile.fy20 / gamaM0

                            If AxialForceType = AxialForceEnum.Tension Then

                                Aux = Aux * (Profile.Aorig / Profile.A)

                            End If

                            ' As before, n must be formed while Aux still holds the axial
                            ' resistance, because the hollow-section block overwrites Aux with an
                            ' area ratio.
                            NpyRd = Ned / (kfy(NMV.tc, False) * Aux * gamaM0 / gamaMfi)

                            hwV = (Profile.h - (2 * Profile.tf))

                            NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                            ' Moment check, if it´s necessary
                            If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                                ak = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                                Aux = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                                If AxialForceType = AxialForceEnum.Tension Then

                                    ak = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                                    Aux = Math.Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)

                                End If

                                ' Here the hollow y reduction is applied to MyRd, which carries no
                                ' shear reduction.
                                MyRdN = MyRd * ((1 - NpyRd) / (1 - 0.5 * ak))
                                NEd_MyRd = Math.Min(MyRdN, MyRd)
                                MzRdN = MzRdShN * ((1 - NpyRd) / (1 - 0.5 * Aux))
                                NEd_MzRd = Math.Min(MzRdN, MzRdShN)

                                If (NEd_MyRd = MyRdN) Or (NEd_MzRd = MzRdN) Then

                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                Else
                                    NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                                End If


                                If Profile.Type = clsSection.ProfileType.CHS Then

                                    NEd_MyRd = MyRd * (1 - NpyRd ^ 1.7)
                                    NEd_MzRd = MzRdShN * (1 - NpyRd ^ 1.7)

                                    wbNM = 2 ' For CHS sections
                                    whNM = 2

                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                Else

                                    wbNM = Math.Min((1.66 / ((1 - 1.13 * NpyRd ^ 2))), 6)
                                    whNM = wbNM

                                End If
                            Else
                                ' Same And-before-Or test as the two-shear loop, applied to the
                                ' shear-free MyRd.
                                If (Ned <= 0.25 * Aux * kfy(NMV.tc, False) * gamaM0 / gamaMfi) And (Ned <= 0.5 * hwV * Profile.tw * kfy(NMV.tc, False) * Profile.fy20 / gamaMfi) Or (1 - NpyRd) / (1 - 0.5 * ak) >= 1 Then

                                    NEd_MyRd = MyRd

                                Else

                                    NEd_MyRd = Math.Min(MyRd * ((1 - NpyRd) / (1 - 0.5 * ak)), MyRd)
                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                                End If

                                ' Moment check, if it´s necessary
                                If Ned <= hwV * Profile.tw * Profile.fy20 * kfy(NMV.tc, False) / gamaMfi Then
                                    NEd_MzRd = MzRdShN
                                Else
                                    If NpyRd <= ak Then
                                        NEd_MzRd = MzRdShN
                                    Else

                                        NEd_MzRd = MzRdShN * (1 - ((NpyRd - ak) / (1 - ak)) ^ 2)
                                        NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                    End If
                                End If

                                wbNM = 2
                                ' Open-section exponents again: 2 for the y term and max(5n, 1)
                                ' for the z term.
                                whNM = Math.Max(5 * NpyRd, 1)

                            End If

                            '--------------------------------------------------------------


                            ' I can´t analise the axial force when Medy=0 and Medz<>0, and conversely (Condition NM).

                            ' Why?. Analising this condition, You don´t consider y or z moment effecte after hte other plane.

                            If Medy = 0 Then whNM = 1
                            ' A single nonzero moment reduces the check to a linear ratio, as in
                            ' the two-shear loop.
                            If Medz = 0 Then wbNM = 1

                            If tLoop = 20 Then

                                ' Check without reduction of elastic module by temperature. OK then don´t check at high temperatures.
                                If ((Medz / NEd_MzRd) ^ whNM + (Medy / NEd_MyRd) ^ wbNM) > 1 Then

                                    TextoDevuelto = T.T("The design value of the resistance stress in case of fire")
                                    TextoDevuelto = TextoDevuelto & vbCr & T.T("is greater than the yield strength for time t=0.")

                                    TextoDevuelto = TextoDevuelto & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                                    Err.Raise(1033, , TextoDevuelto)

                                End If

                            End If


                            ' Moment value modified, If It´s necessary
                            If ((Medz / NEd_MzRd) ^ whNM + (Medy / NEd_MyRd) ^ wbNM) >= 1 Then

                                ' A failure here is reported against Mz,Rd, the only shear-reduced
                                ' resistance in this loop.
                                NMV.TextRes = NMV.TextRes & T.T(" And taking into account the effect of shear on Mz,Rd.")

                                ' Moment modified value, if it´s necessary
                                NMV.tc = NMV.tc - 0.1

                                Exit For

                            End If

                        End If


                    Next

                ElseIf (Vedy > 0.5 * VyRd) And (Vedz <= 0.5 * VzRd) Then

                    ' Mirror case: only y shear exceeds half its resistance, so y is shear-reduced
                    ' and z comes from Bending.Mrd.
                    ShearAffect_y = True
                    ShearAffect_z = False

                    For tLoop = 20 To 1199 Step 0.1

                        ' Majorization value
                        NMV.tc = tLoop

                        ' Shear force at critic temperature (No shear thickness Reduction)
                        VyRd = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                        VzRd = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(NMV.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                        ' Shear check

                        If Vedy >= VyRd Then

                            NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        ElseIf Vedz >= VzRd Then

                            NMV.TextRes = NMV.TextRes & T.T(" And It is due to the shear force.")

                            ' Moment modified value, if it´s necessary
                            NMV.tc = NMV.tc - 0.1

                            Exit For

                        Else

                            '--------------------------------------------------------------

                            ' Elastic moment Z-Z reduced only by steel strength.

                            ' Moment shear check (With elastic module modified by temperature). 
                            ResM = Shear.Mrd_V(True, Vedy, 1, 1, NMV.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            ' Only the y resistance is shear-reduced through Shear.Mrd_V in this
                            ' loop.
                            MyRdShN = ResM.Mrd

                            ' Z-Md reduced only by steel strength.
                            MzRd = Bending.Mrd(False, 1, 1, False, NMV.tc, False)

                            ak = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)

                            If AxialForceType = AxialForceEnum.Tension Then

                                ak = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)

                            End If

                            Aux = Profile.A * Profile.fy20 / gamaM0

                            If AxialForceType = AxialForceEnum.Tension Then

                                Aux = Aux * (Profile.Aorig / Profile.A)

                            End If

                            ' Same n as NpyRd in the other loops, stored in NpzRd. It drives the
                            ' reductions on both axes here.
                            NpzRd = Ned / (kfy(NMV.tc, False) * Aux * gamaM0 / gamaMfi)

                            hwV = (Profile.h - (2 * Profile.tf))

                            NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")

                            ' Moment check, if it´s necessary
                            If Profile.Type = clsSection.ProfileType.CHS Or Profile.Type = clsSection.ProfileType.RHS_or_SHS Then

                                ak = Math.Min((Profile.A - 2 * Profile.b * Profile.tf) / Profile.A, 0.5)
                                Aux = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                                If AxialForceType = AxialForceEnum.Tension Then

                                    ak = Math.Min((Profile.Aorig - 2 * Profile.b * Profile.tf) / Profile.Aorig, 0.5)
                                    Aux = Math.Min((Profile.Aorig - 2 * Profile.h * Profile.tw) / Profile.Aorig, 0.5)

                                End If

                                MyRdN = MyRdShN * ((1 - NpzRd) / (1 - 0.5 * ak))
                                NEd_MyRd = Math.Min(MyRdN, MyRdShN)
                                ' Hollow z reduction applied to MzRd, which carries no shear
                                ' reduction, using the web ratio now held in Aux.
                                MzRdN = MzRd * ((1 - NpzRd) / (1 - 0.5 * Aux))
                                NEd_MzRd = Math.Min(MzRdN, MzRd)

                                If (NEd_MyRd = MyRdN) Or (NEd_MzRd = MzRdN) Then

                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                Else
                                    NMV.TextRes = T.T("bending moment. It was not necessary to take into account the effect of the axial force.")
                                End If


                                If Profile.Type = clsSection.ProfileType.CHS Then

                                    NEd_MyRd = MyRdShN * (1 - NpzRd ^ 1.7)
                                    NEd_MzRd = MzRd * (1 - NpzRd ^ 1.7)

                                    wbNM = 2 ' For CHS sections
                                    whNM = 2

                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                Else

                                    wbNM = Math.Min((1.66 / ((1 - 1.13 * NpzRd ^ 2))), 6)
                                    whNM = wbNM

                                End If
                            Else
                                ' Same no-reduction test as above, here using NpzRd and the
                                ' shear-reduced MyRdShN.
                                If (Ned <= 0.25 * Aux * kfy(NMV.tc, False) * gamaM0 / gamaMfi) And (Ned <= 0.5 * hwV * Profile.tw * kfy(NMV.tc, False) * Profile.fy20 / gamaMfi) Or (1 - NpzRd) / (1 - 0.5 * ak) >= 1 Then

                                    NEd_MyRd = MyRdShN

                                Else

                                    NEd_MyRd = Math.Min(MyRdShN * ((1 - NpzRd) / (1 - 0.5 * ak)), MyRdShN)
                                    NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")

                                End If

                                ' Moment check, if it´s necessary
                                If Ned <= hwV * Profile.tw * Profile.fy20 * kfy(NMV.tc, False) / gamaMfi Then
                                    NEd_MzRd = MzRd
                                Else
                                    If NpzRd <= ak Then
                                        NEd_MzRd = MzRd
                                    Else

                                        NEd_MzRd = MzRd * (1 - ((NpzRd - ak) / (1 - ak)) ^ 2)
                                        NMV.TextRes = T.T("bending moment, taking into account the effect of the axial force.")
                                    End If
                                End If

                                wbNM = 2
                                ' The z-term exponent is max(5n, 1), so for example n 0.3 gives
                                ' 1.5.
                                whNM = Math.Max(5 * NpzRd, 1)

                            End If

                            '---------------------------------------------------------------------------------------------------------

                            ' I can´t analise the axial force when Medy=0 and Medz<>0, and conversely (Condition NM).

                            ' Why?. Analising this condition, You don´t consider z or z moment effecte after hte other plane.

                            If Medy = 0 Then whNM = 1
                            ' A zero moment again makes the other term linear, so with both zero
                            ' only shear can stop the search.
                            If Medz = 0 Then wbNM = 1

                            If tLoop = 20 Then

                                ' Check without reduction of elastic module by temperature. OK then don´t check at high temperatures.
                                If ((Medz / NEd_MzRd) ^ whNM + (Medy / NEd_MyRd) ^ wbNM) > 1 Then

                                    TextoDevuelto = T.T("The design value of the resistance stress in case of fire")
                                    TextoDevuelto = TextoDevuelto & vbCr & T.T("is greater than the yield strength for time t=0.")

                                    TextoDevuelto = TextoDevuelto & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                                    Err.Raise(1033, , TextoDevuelto)

                                End If

                            End If

                            ' Moment value modified, If It´s necessary
                            If ((Medz / NEd_MzRd) ^ whNM + (Medy / NEd_MyRd) ^ wbNM) >= 1 Then

                                ' A failure here is reported against My,Rd, the only shear-reduced
                                ' resistance in this loop.
                                NMV.TextRes = NMV.TextRes & T.T(" And taking into account the effect of shear on My,Rd.")

                                ' Moment modified value, if it´s necessary
                                NMV.tc = NMV.tc - 0.1

                                Exit For

                            End If

                        End If

                    Next


                End If

            End If
        End If
        ' NMV returns whatever the taken branch last set. A loop that stops on a failure leaves
        ' exactly one appended reason in TextRes.
        Return NMV ' Return the value
    End Function


#End Region


End Class
