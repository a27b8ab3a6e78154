' Finds the temperature at which a steel cross-section under bending moments and shear forces
' about its y and z axes stops resisting, and returns that temperature with a text naming the
' effect that governs. It first flags class 4 sections. At normal temperature it raises error 1010
' when a shear above half the plastic shear resistance lowers a moment resistance below the design
' moment. It then runs checkMV and M, reads u0 to size the fire shear resistances, and picks one
' of four paths according to which shears exceed half of those resistances. All but the first path
' step the temperature up from 20 in 0.1 increments until a shear or interaction check fails. The
' class fields isClass4, ShearAffect_y and ShearAffect_z are written along the way.
Partial Public Class clsCrossSection
    Inherits clsGeneric

    Public Function MV(ByVal Medy As Double, _
                       ByVal Medz As Double, _
                       ByVal Vedy As Double, _
                       ByVal Vedz As Double) As DevolverResultadosCS

        ' hw2 is Aw^2/(4 tw), with the web area Aw = (h - 2 tf) tw, and hwz2 is Av^2/(8 tf) for
        ' the z axis; each is the part of the plastic modulus that rho scales away when the shear
        ' is high.
        Dim hw2 As Double
        Dim hwz2 As Double
        Dim temp As Double
        ' All three result fields start as 0 or empty, so messageInf stays empty unless the web
        ' slenderness check below fills it.
        Dim ares As DevolverResultadosCS 'para devolver valores
        ares.tc = 0
        ares.TextRes = ""
        ares.messageInf = ""

        Dim Vplrd_y_fire As Double
        Dim Vplrd_z_fire As Double
        Dim Vplrd_y As Double
        Dim Vplrd_z As Double
        Dim MRd_y_shear As Double
        Dim rho_y As Double
        Dim messRdy As String
        Dim messMy As String
        Dim MRd_z_shear As Double
        Dim rho_z As Double
        Dim messRdz As String
        Dim messMz As String
        Dim MRd_V_y As Double
        Dim MRd_V_z As Double
        Dim Mrdy As Double
        Dim Mrdz As Double
        Dim Mrd_ShearY_temp As Double
        Dim Mrd_ShearZ_temp As Double
        Dim ResEC3_1_5 As DevolverResultadosBS


        ' And binds tighter than Or, so an axis counts only with a nonzero moment, a nonzero shear
        ' and class 4 from its classeVM call; VB's And and Or evaluate every operand, so both
        ' classeVM methods always run. isClass4 is then passed to every kfy call in this method.
        If Medy <> 0 And Vedy <> 0 _
           And Profile.classeVMy() = 4 Or _
           Medz <> 0 And Vedz <> 0 _
           And Profile.classeVMz() = 4 Then

            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' Shear forces count by their size, whatever their sign.
        Vedy = Math.Abs(Vedy)
        Vedz = Math.Abs(Vedz)

        'Verificação se existe esforço transverso elevado (Eurocódigo 3)
        'e se é preciso tomar em conta o seu efeito
        '...que afecta na maioria dos casos o Mdy,rd e Mdz,rd--> P3 pag 60 tb 5.1

        hw2 = ((Profile.h - 2 * Profile.tf) * Profile.tw) ^ 2 / (4 * Profile.tw)
        hwz2 = Profile.Av(False, eta_shear) ^ 2 / (8 * Profile.tf)

        ' Plastic shear resistance Av fy20 / sqrt(3), scaled by kfy(20, isClass4) and divided by
        ' gamaMfi; Av(True, ...) serves the y axis and Av(False, ...) the z axis.
        Vplrd_y = Profile.Av(True, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        Vplrd_z = Profile.Av(False, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)

        ShearAffect_y = False
        ShearAffect_z = False

        ' The z axis is checked at normal temperature whether or not the y shear
        ' is high.
        If Vedy > 0.5 * Vplrd_y Then
            ShearAffect_y = True
            rho_y = (2 * Vedy / Vplrd_y - 1) ^ 2

            ' Class 3 takes Shear.Mrd_V_3 and classes 1 and 2 the reduced plastic modulus. Any
            ' other class with a moment raises error 1022. With Medy = 0, MRd_y_shear stays 0 and
            ' the check below cannot trip.
            If Medy <> 0 And Vedy <> 0 And Profile.classeVMy() = 3 Then
                MRd_y_shear = Shear.Mrd_V_3(True, Vedy, Vplrd_y, True, False)
            ElseIf Medy <> 0 And Vedy <> 0 And Profile.classeVMy() < 3 Then
                MRd_y_shear = (Profile.Wply - rho_y * hw2) * Profile.fy20 / gamaM0
            ElseIf Medy <> 0 Then
                messRdy = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , messRdy)
            End If

            ' Error 1010 ends the calculation; the factor 0.000001 scales the stored moment to the
            ' kNm figure shown in the message.
            If Medy > MRd_y_shear Then
                messMy = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                messMy = messMy & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MRd_y_shear * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-1!")
                messMy = messMy & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , messMy)
            End If

        End If

        ' Same steps for the z axis, using Wplz and hwz2 in place of Wply and hw2.
        If Vedz > 0.5 * Vplrd_z Then
            ShearAffect_z = True
            rho_z = (2 * Vedz / Vplrd_z - 1) ^ 2

            If Medz <> 0 And Vedz <> 0 And Profile.classeVMz() = 3 Then
                MRd_z_shear = Shear.Mrd_V_3(False, Vedz, Vplrd_z, True, False)
            ElseIf Medz <> 0 And Vedz <> 0 And Profile.classeVMz() < 3 Then
                MRd_z_shear = (Profile.Wplz - rho_z * hwz2) * Profile.fy20 / gamaM0
            ElseIf Medz <> 0 Then
                messRdz = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , messRdz)
            End If

            If Medz > MRd_z_shear Then
                messMz = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                messMz = messMz & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MRd_z_shear * 0.000001, 3) & T.T(" kNm) according to EN 1993-1-1!")
                messMz = messMz & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , messMz)
            End If
        End If

        'Check Normal Temperature values are correct
        checkMV(Medy, Medz, Vedy, Vedz, 20)
        ' temp takes u0 only after M has run with the same moments. Below, u0 multiplies fy20 in
        ' the place that kfy takes inside the loops.
        M(Medy, Medz)
        temp = u0

#Region "Risco de Encurvadura devido à tensão de corte na tempetatura crítica"
        ' These fire shear resistances at u0 decide which of the four paths runs; each loop then
        ' recomputes them at its own trial temperature.
        Vplrd_y_fire = Profile.Av(True, eta_shear) * Profile.fy20 * temp / (Math.Sqrt(3) * gamaMfi)
        Vplrd_z_fire = Profile.Av(False, eta_shear) * Profile.fy20 * temp / (Math.Sqrt(3) * gamaMfi)

        ' The flags are cleared so the fire stage overwrites whatever the normal-temperature check
        ' set.
        ShearAffect_y = False
        ShearAffect_z = False

        'risco de encurvadura devido à tensão de corte--> no eixo secundário ao longo da alma do perfil base
        'EC1993-1-5 5.1 pag 17
        '---> Если в 5.1(1) не выполняется, напряжение проверяют в соотвествии с EN 1993-1-5
        If (Profile.h - 2 * Profile.tf) / Profile.tw > 72 / eta_shear * Profile.epsilon() Then
            ' Example: with eta_shear = 1.2 and epsilon = 1 the limit is 60, so a 400 mm web of 8
            ' mm thickness (ratio 50) passes. This only sets a note and the calculation goes on.
            ares.messageInf = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
        End If

        ' With neither shear above half its resistance, tempcrit gives tc straight from temp with
        ' no stepping loop.
        If Vedy <= (0.5 * Vplrd_y_fire) And Vedz <= (0.5 * Vplrd_z_fire) Then

            ares.tc = tempcrit(temp, False)
            ares.TextRes = T.T("bending moment. It was not necessary to take into account the effect of shear on My,Rd and Mz,Rd.")

        ElseIf Vedy > (0.5 * Vplrd_y_fire) And Vedz > (0.5 * Vplrd_z_fire) Then

            ShearAffect_y = True 'is necessary to calculate MrdTv
            ShearAffect_z = True 'is necessary to calculate MrdTv

            ' The first match wins: class 3 on either axis selects the linear interaction even if
            ' the other axis is class 1 or 2. Classes 1 and 2 use the exponent form, and anything
            ' else reaches error 1022.
            If Medy <> 0 And Vedy <> 0 _
                    And Profile.classeVMy() = 3 Or _
                    Medz <> 0 And Vedz <> 0 _
                    And Profile.classeVMz() = 3 Then

                ' Steps from 20 to 1199 in 0.1 increments, about 11,790 trials. On the first
                ' failure 0.1 is subtracted, so tc is the last temperature that passed; a failure
                ' at the first step gives 19.9. If nothing fails, tc keeps the last loop value.
                For tcrit As Double = 20 To 1199 Step 0.1
                    ares.tc = tcrit
                    'the shear force do not affected the flexural one for class 1:As Vz ~= hf*tf*fdy etc and rho = 0 
                    Vplrd_y_fire = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    Vplrd_z_fire = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    ' Shear is tested before bending, so a step where both fail reports shear.
                    If Vedy >= Vplrd_y_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    If Vedz >= Vplrd_z_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    ' The eight-argument Mrd_V_3 gives the shear-reduced moment resistance at the
                    ' trial temperature, using the fire shear resistance from this step.
                    MRd_V_y = Shear.Mrd_V_3(True, 1, 1, ares.tc, Vedy, Vplrd_y_fire, False, False)
                    MRd_V_z = Shear.Mrd_V_3(False, 1, 1, ares.tc, Vedz, Vplrd_z_fire, False, False)

                    ' Linear sum: ratios of 0.6 and 0.5 give 1.1 and stop the loop, while 0.5 and
                    ' 0.4 give 0.9 and it continues.
                    If (Medy / MRd_V_y + Medz / MRd_V_z) >= 1.0 Then
                        ares.TextRes = T.T("bending moment, taking into account the effect of shear on My,Rd and Mz,Rd.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If
                Next

            ElseIf Medy <> 0 And Vedy <> 0 _
                And Profile.classeVMy() < 3 Or _
                Medz <> 0 And Vedz <> 0 _
                And Profile.classeVMz() < 3 Then

                ' Same stepping and shear checks as the class 3 loop; only the moment resistances
                ' and the interaction rule differ.
                For tcrit As Double = 20 To 1199 Step 0.1
                    ares.tc = tcrit

                    Vplrd_y_fire = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    Vplrd_z_fire = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    If Vedy >= Vplrd_y_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    If Vedz >= Vplrd_z_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    ' Mrd_V returns a DevolverResultadosBS, of which only Mrd is used; the
                    ' ShearEC3_1_5 settings pass straight through.
                    ResEC3_1_5 = Shear.Mrd_V(True, Vedy, 1, 1, ares.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    Mrd_ShearY_temp = ResEC3_1_5.Mrd
                    ResEC3_1_5 = Shear.Mrd_V(False, Vedz, 1, 1, ares.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    Mrd_ShearZ_temp = ResEC3_1_5.Mrd

                    Dim beta As Double
                    Dim n As Double
                    Dim psi_avg As Double = 0

                    'Check Section Type
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        beta = 2
                        n = 2
                    ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        beta = Math.Min(1.66 / (1 - 1.13 * psi_avg ^ 2), 6)
                        n = beta  'Overwriten because of the In-plane direction
                    Else 'I or H section
                        beta = 2
                        n = Math.Max(5 * psi_avg, 1)
                    End If

                    If (Medz / Mrd_ShearZ_temp) ^ n + (Medy / Mrd_ShearY_temp) ^ beta >= 1 Then
                        ares.TextRes = T.T("bending moment, taking into account the effect of shear on My,Rd and Mz,Rd")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                Next

            Else

                ' This branch is reached when neither axis has a nonzero moment and shear at class
                ' 3 or below.
                Dim messExcept As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , messExcept)

            End If


        ElseIf Vedy <= (0.5 * Vplrd_y_fire) And Vedz > (0.5 * Vplrd_z_fire) Then
            ShearAffect_y = False
            ShearAffect_z = True

            If Medy <> 0 _
                    And Profile.classeVMy() = 3 Or _
                    Medz <> 0 _
                    And Profile.classeVMz() = 3 Then

                For tcrit As Double = 20 To 1199 Step 0.1
                    ares.tc = tcrit

                    Vplrd_y_fire = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    Vplrd_z_fire = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    If Vedy >= Vplrd_y_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    If Vedz >= Vplrd_z_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    ' Mrdy is recomputed at each trial temperature; the z resistance includes the
                    ' shear effect at this step's Vplrd_z_fire.
                    Mrdy = Bending.Mrd(True, 1, 1, False, ares.tc, False)
                    MRd_V_z = Shear.Mrd_V_3(False, 1, 1, ares.tc, Vedz, Vplrd_z_fire, False, False)

                    If (Medy / Mrdy + Medz / MRd_V_z) >= 1.0 Then
                        ares.TextRes = T.T("bending moment, taking into account the effect of shear on Mz,Rd.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                Next

            ElseIf Medy <> 0 _
                    And Profile.classeVMy() < 3 Or _
                    Medz <> 0 _
                    And Profile.classeVMz() < 3 Then

                For tcrit As Double = 20 To 1199 Step 0.1
                    ares.tc = tcrit

                    Vplrd_y_fire = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    Vplrd_z_fire = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    If Vedy >= Vplrd_y_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    If Vedz >= Vplrd_z_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    ' The same exponent rule as the two-shear case, with the unreduced y
                    ' resistance set against the shear-reduced z resistance.
                    Mrdy = Bending.Mrd(True, 1, 1, False, ares.tc, False)

                    ResEC3_1_5 = Shear.Mrd_V(False, Vedz, 1, 1, ares.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    Mrd_ShearZ_temp = ResEC3_1_5.Mrd

                    Dim beta As Double
                    Dim n As Double
                    Dim psi_avg As Double = 0

                    'Check Section Type
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        beta = 2
                        n = 2
                    ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        beta = Math.Min(1.66 / (1 - 1.13 * psi_avg ^ 2), 6)
                        n = beta  'Overwriten because of the In-plane direction
                    Else 'I or H section
                        beta = 2
                        n = Math.Max(5 * psi_avg, 1)
                    End If

                    If (Medz / Mrd_ShearZ_temp) ^ n + (Medy / Mrdy) ^ beta >= 1 Then
                        ares.TextRes = T.T("bending moment, taking into account the effect of shear on Mz,Rd")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                Next
            Else

                Dim messExcept As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , messExcept)

            End If

        ElseIf Vedy > (0.5 * Vplrd_y_fire) And Vedz <= (0.5 * Vplrd_z_fire) Then
            ' Mirror of the previous case: the y shear is high, so My,Rd carries the shear
            ' reduction and Mz,Rd comes from Bending.Mrd.
            ShearAffect_y = True
            ShearAffect_z = False

            If Medy <> 0 _
                    And Profile.classeVMy() = 3 Or _
                Medz <> 0 _
                    And Profile.classeVMz() = 3 Then

                For tcrit As Double = 20 To 1199 Step 0.1
                    ares.tc = tcrit

                    Vplrd_y_fire = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    Vplrd_z_fire = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    If Vedy >= Vplrd_y_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    If Vedz >= Vplrd_z_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    ' MRd_V_y includes the shear effect at this step's resistance, while Mrdz is
                    ' the plain bending resistance at the same temperature.
                    MRd_V_y = Shear.Mrd_V_3(True, 1, 1, ares.tc, Vedy, Vplrd_y_fire, False, False)
                    Mrdz = Bending.Mrd(False, 1, 1, False, ares.tc, False)

                    If (Medy / MRd_V_y + Medz / Mrdz) >= 1.0 Then
                        ares.TextRes = T.T("bending moment, taking into account the effect of shear on My,Rd.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                Next

            ElseIf Medy <> 0 _
                And Profile.classeVMy() < 3 Or _
                Medz <> 0 _
                    And Profile.classeVMz() < 3 Then

                For tcrit As Double = 20 To 1199 Step 0.1
                    ares.tc = tcrit

                    Vplrd_y_fire = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)
                    Vplrd_z_fire = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(ares.tc, isClass4) / (Math.Sqrt(3) * gamaMfi)

                    If Vedy >= Vplrd_y_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    If Vedz >= Vplrd_z_fire Then
                        ares.TextRes = T.T("shear force.")
                        ares.tc = ares.tc - 0.1
                        Exit For
                    End If

                    ' Only the y axis goes through Mrd_V; the z axis uses the plain bending
                    ' resistance at the trial temperature.
                    ResEC3_1_5 = Shear.Mrd_V(True, Vedy, 1, 1, ares.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                    Mrd_ShearY_temp = ResEC3_1_5.Mrd
                    Mrdz = Bending.Mrd(False, 1, 1, False, ares.tc, False)

                    Dim beta As Double
                    Dim n As Double
                    Dim psi_avg As Double = 0

                    'Check Section Type
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        beta = 2
                        n = 2
                    ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        beta = Math.Min(1.66 / (1 - 1.13 * psi_avg ^ 2), 6)
                        n = beta  'Overwriten because of the In-plane direction
                    Else 'I or H section
                        beta = 2
                        n = Math.Max(5 * psi_avg, 1)
                    End If

                    ' Same exponents as above, with the shear-reduced resistance now on the y
                    ' term; the z term uses exponent n.
                    If (Medz / Mrdz) ^ n + (Medy / Mrd_ShearY_temp) ^ beta >= 1 Then
                        ares.TextRes = T.T("bending moment, taking into account the effect of shear on My,Rd.")
                        ares.tc = ares.tc - 0.1

                        Exit For
                    End If

                Next

            Else

                Dim messExcept As String = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , messExcept)

            End If
        End If

#End Region

        ' Each of the four paths sets tc and TextRes before this point, unless an error was
        ' raised.
        Return ares

    End Function
End Class
