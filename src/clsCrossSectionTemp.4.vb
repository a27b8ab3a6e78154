' Checks a steel cross-section in fire under axial force with bending about y and z, and returns a
' DevolverResultados whose u0, valid, message and message2 report the result. Tension takes one
' branch and every other force type takes the other. Each branch picks the section class, switches
' Profile to class 4 properties when needed, scales fy20 by kfy, and stops through Err.Raise when
' the axial force or a moment is over its limit. After checkNM is called with temperature 20,
' class 3 and 4 sections get an elastic stress sum and lower classes get a plastic interaction
' with moment resistances reduced for axial force. The members isClass4, classe and u0 carry state
' between these steps.
Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

    ''' <summary>
    ''' Forces are in N and moments in N·mm, since the messages scale them by 0.001 to kN and by
    ''' 10^-6 to kNm. Each path either raises through Err.Raise, so nothing is returned, or sets
    ''' valid, message and message2 before u0 is copied at the end. Medy and Medz are ByVal, so
    ''' taking their absolute values below leaves the caller's values unchanged.
    ''' </summary>
    Public Function ReductionFactor_NM(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, _
                                       ByVal Medz As Double, ByVal temperature As Double, ByVal check20 As Boolean) As DevolverResultados
        ' u0 and message start cleared; valid and message2 are set only by the verification
        ' branches further down.
        ReductionFactor_NM.u0 = 0
        ReductionFactor_NM.message = ""

        Dim StrMessage As String

        ' Only Tension takes this branch; Compression and any other AxialForceEnum value go to the
        ' Else branch, which classifies with the temperature-dependent class functions.
        If AxialForceType = AxialForceEnum.Tension Then

            Dim Wpl_y As Double
            Dim Wpl_z As Double

            Dim hw As Double
            Dim ksy As Double
            Dim alphay_1 As Double
            Dim NplRd_1 As Double
            Dim NplvRd_1 As Double
            Dim RolandPy_1 As Double
            Dim RolandPz_1 As Double

            Dim NofireRd As Double

            ' A zero moment is left out of the classification, so a pure axial load never makes
            ' the section class 4 here; one loaded axis in class 4 is enough.
            If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 4) Or _
               (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) Or _
               (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 4) Or _
               (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4) Then
                isClass4 = True
                ' This must run before kfy is called and before A, Wy and Wz are read, because
                ' every resistance below is built from the properties Profile holds after this
                ' call.
                Profile.Class4_Properties(Profile.SectionClass)
            Else
                isClass4 = False
            End If

            StrMessage = "" 'No class 4

            'Auxiliar functions for classes 1-3 and 4
            Medy = System.Math.Abs(Medy)
            ' Both moments are now magnitudes, so the limit checks, the interaction sums and the
            ' zero tests below never see a negative moment; the class tests above received the
            ' signed values.
            Medz = System.Math.Abs(Medz)

            ' ksy is the one temperature factor applied to fy20 in every fire resistance below; it
            ' depends on isClass4, which is why the class is settled first.
            ksy = kfy(temperature, isClass4)

            'at the normal temperature
            NofireRd = Profile.A * Profile.fy20 / gamaM0
            ' Multiplying by Aorig/A cancels A, so in tension the resistance is Aorig·fy20/gamaM0
            ' and rests on Aorig rather than the current A.
            If AxialForceType = AxialForceEnum.Tension Then NofireRd *= Profile.Aorig / Profile.A

            'at an elevated temperature
            NplRd_1 = Profile.A * Profile.fy20 * ksy / gamaMfi
            If AxialForceType = AxialForceEnum.Tension Then NplRd_1 *= Profile.Aorig / Profile.A

            ' Clear web depth between the flanges; h = 300 and tf = 10 give hw = 280.
            hw = Profile.h - 2 * Profile.tf

            'special for class 4 with element in exterior compression - at the normal temperature
            If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) >= 3) Or _
               (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) >= 3) Or _
               (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) >= 3) Or _
               (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) >= 3) Then
                ' If any loaded axis is class 3 or higher, both axes use the elastic moduli Wy and
                ' Wz; otherwise they use the plastic Wply and Wplz. Wpl_y and Wpl_z therefore hold
                ' ambient moment resistances in N·mm (modulus·fy20/gamaM0), not moduli.
                Wpl_y = Profile.Wy * Profile.fy20 / gamaM0
                Wpl_z = Profile.Wz * Profile.fy20 / gamaM0
            Else
                Wpl_y = Profile.Wply * Profile.fy20 / gamaM0
                Wpl_z = Profile.Wplz * Profile.fy20 / gamaM0
            End If

            ' gamaM0 cancels, so the limit is ksy·A·fy20/gamaMfi (with Aorig in tension), the fire
            ' axial resistance. A larger Ned raises 1038, and passing this check keeps alphay_1 at
            ' or below 1 further down.
            If Ned > NofireRd * ksy * gamaM0 / gamaMfi Then
                StrMessage = mdlGlobal.T.T("The design axial load is higher than the design resistance axial load at ") _
                                            & temperature & " " & ChrW(186) & "C (=" _
                                            & FormatarNum(NofireRd * ksy * gamaM0 / gamaMfi * 0.001, 3) _
                                            & " kN)"
                StrMessage = StrMessage & vbCr & mdlGlobal.T.T("from clause 4.2.3 of EN 1993-1-2!")
                StrMessage = StrMessage & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , StrMessage)
            End If
            ' The limit Wpl_y·gamaM0/gamaMfi equals W·fy20/gamaMfi: ambient yield strength with
            ' the fire partial factor and without ksy. A larger My raises 1039; the next check
            ' raises 1040 for Mz.
            If Medy > Wpl_y * gamaM0 / gamaMfi Then
                StrMessage = mdlGlobal.T.T("The design moment is higher than the design resistance moment")
                StrMessage = StrMessage & vbCr _
                         & mdlGlobal.T.T("at normal temperature (=") & _
                         FormatarNum(Wpl_y * gamaM0 / gamaMfi * 10 ^ -6, 3) _
                                    & mdlGlobal.T.T(" kNm) according to EN 1993-1-2!")
                StrMessage = StrMessage & vbCr & vbCr & _
                             mdlGlobal.T.T("Select another profile or take another yield strength.")

                Err.Raise(1039, , StrMessage)
            End If
            If Medz > Wpl_z * gamaM0 / gamaMfi Then
                StrMessage = mdlGlobal.T.T("The design moment is higher than the design resistance moment")
                StrMessage = StrMessage & vbCr _
                         & mdlGlobal.T.T("at normal temperature (=") & _
                         FormatarNum(Wpl_z * gamaM0 / gamaMfi * 10 ^ -6, 3) _
                                    & mdlGlobal.T.T(" kNm) according to EN 1993-1-2!")
                StrMessage = StrMessage & vbCr & vbCr & _
                             mdlGlobal.T.T("Select another profile or take another yield strength.")

                Err.Raise(1040, , StrMessage)
            End If

            ' checkNM gets temperature 20 and the same check20 flag before the fire verification;
            ' anything it raises leaves this method before any result is set.
            checkNM(AxialForceType, Ned, Medy, Medz, 20, check20)

            'cross-section verification (strength)
            If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) >= 3) Or _
               (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) >= 3) Or _
               (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) >= 3) Or _
               (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) >= 3) Then
                ' Class 3 and 4 sections use a linear elastic check. The optional t = 0 check
                ' divides each action by its ambient resistance over gamaMfi; for example, ratios
                ' of 0.3, 0.5 and 0.3 sum to 1.1 and raise 1033.
                If check20 Then
                    If Ned / (NofireRd * gamaM0 / gamaMfi) + Medy / (Wpl_y * gamaM0 / gamaMfi) + Medz / (Wpl_z * gamaM0 / gamaMfi) > 1 Then
                        StrMessage = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("is greater than the yield strength for time t=0.")

                        StrMessage = StrMessage & vbCr & vbCr & _
                            mdlGlobal.T.T("Select another profile or take another yield strength.")
                        Err.Raise(1033, , StrMessage)
                    End If
                End If

                ' Extreme-fibre stress in MPa: N/A + My/Wy + Mz/Wz, each multiplied by gamaMfi.
                ' With gamaMfi = 1, 200 000 N over 5000 mm² gives 40 and 50e6 N·mm over 5e5 mm³
                ' gives 100, so the total is 140 MPa.
                RolandPy_1 = Ned / (Profile.A / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                If AxialForceType = AxialForceEnum.Tension Then
                    ' Tension replaces A with Aorig in the axial term only, matching the Aorig
                    ' scaling of the axial resistances above.
                    RolandPy_1 = Ned / (Profile.Aorig / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                End If

                ' The allowed stress is the reduced yield strength; ksy = 0.6 and fy20 = 355 give
                ' 213 MPa, so the 140 MPa example is verified.
                NplvRd_1 = ksy * Profile.fy20
                ' In this branch u0 is a stress in MPa, not a ratio, and it is what the method
                ' finally returns as u0.
                u0 = RolandPy_1
                If RolandPy_1 > NplvRd_1 Then
                    StrMessage = mdlGlobal.T.T("Cross-sectional resistance is not verified!")
                    StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")

                    ReductionFactor_NM.message2 = FormatarNum(RolandPy_1, 3) & " MPa" & " > " & FormatarNum(NplvRd_1, 3) & " MPa"
                    ReductionFactor_NM.valid = False
                    ReductionFactor_NM.message = StrMessage

                Else
                    StrMessage = mdlGlobal.T.T("The cross-sectional resistance is verified!")
                    StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")

                    ReductionFactor_NM.message2 = FormatarNum(RolandPy_1, 3) & " MPa" & " < " & FormatarNum(NplvRd_1, 3) & " MPa"
                    ReductionFactor_NM.valid = True
                    ReductionFactor_NM.message = StrMessage
                End If

            Else

                ' Ratio n of axial force to fire axial resistance; 300 000 N against 887 500 N
                ' gives 0.338.
                alphay_1 = Ned / (ksy * NofireRd * gamaM0 / gamaMfi)
                ' Placeholder only; StrMessage is reassigned before every point where it is stored
                ' in the result.
                StrMessage = mdlGlobal.T.T("Other")

                ' The flags record, per axis, whether axial force lowered that moment resistance.
                Dim isYcritical, isZcritical As Boolean
                Dim NmyRd_1 As Double
                Dim NmzRd_1 As Double
                Dim alpha, beta As Double
                isYcritical = False
                isZcritical = False
                If Profile.Type <> clsSection.ProfileType.I Then
                    Dim alpha_Aw As Double
                    Dim alpha_Af As Double

                    ' Example: A = 5000, b = 150 and tf = 10 give (5000 − 3000)/5000 = 0.4.
                    alpha_Af = (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A
                    alpha_Af = Math.Min(alpha_Af, 0.5)

                    alpha_Aw = (Profile.A - 2 * Profile.h * Profile.tw) / Profile.A
                    alpha_Aw = Math.Min(alpha_Aw, 0.5)

                    'determining the bending resistance (2 equations - the lower value)
                    RolandPz_1 = Wpl_y * ksy * gamaM0 / gamaMfi * ((1 - alphay_1) / (1 - 0.5 * alpha_Af))
                    RolandPy_1 = (1 - alphay_1) / (1 - 0.5 * alpha_Af)

                    ' Reduced resistance Mpl·(1 − n)/(1 − 0.5·a), never above the full Mpl. With n
                    ' = 0.338 and a = 0.4 the factor is 0.662/0.8 ≈ 0.83; with n = 0.1 it would be
                    ' 1.125, so Min keeps the full value. The z axis uses alpha_Aw instead.
                    NmyRd_1 = Math.Min(Wpl_y * ksy * gamaM0 / gamaMfi * ((1 - alphay_1) / (1 - 0.5 * alpha_Af)), _
                                                    Wpl_y * ksy * gamaM0 / gamaMfi)

                    NmzRd_1 = Math.Min(Wpl_z * ksy * gamaM0 / gamaMfi * ((1 - alphay_1) / (1 - 0.5 * alpha_Aw)), _
                                                    Wpl_z * ksy * gamaM0 / gamaMfi)

                    ' A flag is set only when the reduced value is the smaller one, meaning axial
                    ' force lowered that resistance.
                    If NmyRd_1 < Wpl_y * ksy * gamaM0 / gamaMfi Then
                        isYcritical = True
                    End If
                    If NmzRd_1 < Wpl_z * ksy * gamaM0 / gamaMfi Then
                        isZcritical = True
                    End If

                    ' Circular hollow sections replace the values above with Mpl·(1 − n^1.7) for
                    ' both axes, mark both axes critical and use exponents of 2; n = 0.338 gives 1
                    ' − 0.158 = 0.842.
                    If Profile.Type = clsSection.ProfileType.CHS Then

                        NmyRd_1 = Wpl_y * ksy * gamaM0 / gamaMfi * (1 - alphay_1 ^ 1.7)
                        NmzRd_1 = NmyRd_1

                        isYcritical = True
                        isZcritical = True

                        alpha = 2
                        beta = 2

                    Else

                        ' Exponent for other non-I sections, shared by both axes. n = 0.338 gives
                        ' 1.66/(1 − 1.13·0.114) ≈ 1.91, and the cap of 6 applies from about n =
                        ' 0.80.
                        alpha = Math.Min(1.66 / (1 - 1.13 * (alphay_1 ^ 2)), 6)
                        beta = alpha
                    End If

                Else

                    Dim alpha_b As Double

                    alpha_b = (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A
                    alpha_b = Math.Min(alpha_b, 0.5)


                    ' My,Rd stays full only when both limits hold. With hw = 280, tw = 7, fy20 =
                    ' 355, ksy = 0.5 and gamaMfi = 1, the web limit is about 174 kN and
                    ' 0.25·NplRd_1 is about 222 kN, so Ned = 200 kN is already reduced.
                    If Ned <= 0.25 * NplRd_1 And Ned <= 0.5 * hw * Profile.tw * Profile.fy20 * ksy / gamaMfi Then
                        'fully effective web
                        NmyRd_1 = Wpl_y * ksy * gamaM0 / gamaMfi
                    Else
                        NmyRd_1 = Math.Min(Wpl_y * ksy * gamaM0 / gamaMfi * ((1 - alphay_1) / (1 - 0.5 * alpha_b)), _
                                        Wpl_y * ksy * gamaM0 / gamaMfi)

                        If NmyRd_1 < Wpl_y * ksy * gamaM0 / gamaMfi Then
                            isYcritical = True
                        End If
                    End If

                    ' The z limit is the whole web force hw·tw·fy20·ksy/gamaMfi, about 348 kN with
                    ' the same numbers, so Mz,Rd takes more axial force before it is reduced.
                    If Ned <= hw * Profile.tw * Profile.fy20 * ksy / gamaMfi Then
                        'fully effective web
                        NmzRd_1 = Wpl_z * ksy * gamaM0 / gamaMfi
                    Else
                        ' Above the web limit, Mz,Rd still stays full while n ≤ alpha_b; otherwise
                        ' it falls as 1 − ((n − a)/(1 − a))². With n = 0.5 and a = 0.4 that is 1 −
                        ' (0.1/0.6)² ≈ 0.972. The 0.5 cap keeps 1 − a at 0.5 or more.
                        If alphay_1 <= alpha_b Then
                            NmzRd_1 = Wpl_z * ksy * gamaM0 / gamaMfi
                        Else
                            NmzRd_1 = Wpl_z * ksy * gamaM0 / gamaMfi * (1 - ((alphay_1 - alpha_b) / (1 - alpha_b)) ^ 2)
                            isZcritical = True
                        End If
                    End If

                    ' I-section exponents: alpha is fixed at 2 and beta is 5n but never below 1; n
                    ' = 0.338 gives beta = 1.69.
                    alpha = 2
                    beta = Math.Max(5 * alphay_1, 1)
                End If

                ' Optional t = 0 check: dividing each fire resistance by ksy gives its
                ' ambient-strength counterpart, used with the same exponents; a sum over 1 raises
                ' 1033.
                If check20 Then
                    If (Medz / (NmzRd_1 / ksy)) ^ beta + (Medy / (NmyRd_1 / ksy)) ^ alpha > 1 Then
                        StrMessage = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("is greater than the yield strength for time t=0.")

                        StrMessage = StrMessage & vbCr & vbCr & _
                            mdlGlobal.T.T("Select another profile or take another yield strength.")

                        Err.Raise(1033, , StrMessage)

                    End If
                End If

                ' Axes with no moment are dropped from the flags, so the message chosen below
                ' names only loaded axes.
                If Medy = 0 Then isYcritical = False
                If Medz = 0 Then isZcritical = False

                If isYcritical And isZcritical Then
                    StrMessage = mdlGlobal.T.T("It was necessary to take into account the effect of axial force on My,Rd and Mz,Rd.")
                ElseIf isYcritical Then
                    StrMessage = mdlGlobal.T.T("It was necessary to take into account the effect of axial force on My,Rd.")
                ElseIf isZcritical Then
                    StrMessage = mdlGlobal.T.T("It was necessary to take into account the effect of axial force on Mz,Rd.")
                Else
                    StrMessage = mdlGlobal.T.T("It was not necessary to take into account the effect of axial force.")
                End If

                Dim medy_ver, NmaxRd As Double

                ' With at most one loaded axis the check is a single moment ratio. If both moments
                ' are zero, the z case is taken with Medz = 0, so u0 = 0 and the section is
                ' reported verified.
                If Medy = 0 Or Medz = 0 Then

                    If Medy = 0 Then
                        medy_ver = Medz
                        NmaxRd = NmzRd_1
                    Else
                        medy_ver = Medy
                        NmaxRd = NmyRd_1
                    End If
                    ' Example: Medy = 60e6 N·mm against NmyRd_1 = 80e6 gives u0 = 0.75 and
                    ' message2 "60.000 kNm < 80.000 kNm".
                    u0 = Math.Abs(medy_ver) / NmaxRd
                    If u0 > 1 Then
                        StrMessage = mdlGlobal.T.T("Cross-sectional resistance is not verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(medy_ver * 10 ^ -6, 3) & " kNm" & " > " & FormatarNum(NmaxRd * 10 ^ -6, 3) & " kNm"
                        ReductionFactor_NM.valid = False
                        ReductionFactor_NM.message = StrMessage
                    Else
                        StrMessage = mdlGlobal.T.T("The cross-sectional resistance is verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(medy_ver * 10 ^ -6, 3) & " kNm" & " < " & FormatarNum(NmaxRd * 10 ^ -6, 3) & " kNm"
                        ReductionFactor_NM.valid = True
                        ReductionFactor_NM.message = StrMessage
                    End If
                Else
                    u0 = (Math.Abs(Medz) / NmzRd_1) ^ beta + (Math.Abs(Medy) / NmyRd_1) ^ alpha
                    If u0 > 1 Then
                        StrMessage = mdlGlobal.T.T("Cross-sectional resistance is not verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(u0, 3) & " > 1.0"
                        ReductionFactor_NM.valid = False
                        ReductionFactor_NM.message = StrMessage
                    Else
                        StrMessage = mdlGlobal.T.T("The cross-sectional resistance is verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(u0, 3) & " < 1.0"
                        ReductionFactor_NM.valid = True
                        ReductionFactor_NM.message = StrMessage
                    End If
                End If '(if medy or medz=0)
            End If

        Else

            ' Compression classifies with the temperature-dependent class functions and takes the
            ' worse class when both axes carry moment. If both moments are zero, none of the three
            ' assignments runs and classe keeps the value it already held.
            If Medy <> 0 And Medz = 0 Then
                classe = Profile.classeNMyTemp(Ned, True, temperature, False)
            End If
            If Medz <> 0 And Medy = 0 Then
                classe = Profile.classeNMzTemp(Ned, True, temperature, False)
            End If

            If Medy <> 0 And Medz <> 0 Then
                classe = Math.Max(Profile.classeNMyTemp(Ned, True, temperature, False), Profile.classeNMzTemp(Ned, True, temperature, False))
            End If

            ' The class is also returned in the result, as a Double.
            ReductionFactor_NM.infclasse = CDbl(classe)

            ' Class 4 switches Profile to its class 4 properties before ksy and the section values
            ' are read, as in tension.
            If CDbl(classe) = 4 Then
                isClass4 = True
                Profile.Class4_Properties(Profile.SectionClass)
            Else
                isClass4 = False
            End If

            StrMessage = "" 'No class 4

            'Auxiliar functions for classes 1-3 and 4
            Medy = System.Math.Abs(Medy)
            Medz = System.Math.Abs(Medz)

            Dim ksy As Double
            ksy = kfy(temperature, isClass4)

            'at the normal temperature
            Dim RdNT, NplRd_1 As Double
            ' Unlike tension there is no Aorig scaling: the ambient axial resistance is
            ' A·fy20/gamaM0 with the current A.
            RdNT = Profile.A * Profile.fy20 / gamaM0

            'at an elevated temperature
            NplRd_1 = Profile.A * Profile.fy20 * ksy / gamaMfi

            Dim hw As Double
            hw = Profile.h - 2 * Profile.tf

            'special for class 4 with element in exterior compression
            Dim Wpl_y, Wpl_z As Double

            ' Here the moduli are chosen from the single classe value: elastic for class 3 or 4,
            ' plastic otherwise.
            If CDbl(classe) >= 3 Then
                Wpl_y = Profile.Wy * Profile.fy20 / gamaM0
                Wpl_z = Profile.Wz * Profile.fy20 / gamaM0
            Else
                Wpl_y = Profile.Wply * Profile.fy20 / gamaM0
                Wpl_z = Profile.Wplz * Profile.fy20 / gamaM0
            End If

            ' The same fire axial limit ksy·A·fy20/gamaMfi as in tension, raising 1038.
            If Ned > RdNT * ksy * gamaM0 / gamaMfi Then
                StrMessage = mdlGlobal.T.T("The design axial load is higher than the design resistance axial load at ") _
                            & temperature & " " & ChrW(186) & "C (=" _
                            & FormatarNum(RdNT * ksy * gamaM0 / gamaMfi * 0.001, 3) _
                            & " kN)"
                StrMessage = StrMessage & vbCr & mdlGlobal.T.T("from clause 4.2.3 of EN 1993-1-2!")
                StrMessage = StrMessage & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , StrMessage)
            End If

            If Medy > Wpl_y * gamaM0 / gamaMfi Then
                StrMessage = mdlGlobal.T.T("The design moment is higher than the design resistance moment")
                StrMessage = StrMessage & vbCr _
                         & mdlGlobal.T.T("at normal temperature (=") & _
                         FormatarNum(Wpl_y * gamaM0 / gamaMfi * 10 ^ -6, 3) _
                                    & mdlGlobal.T.T(" kNm) according to EN 1993-1-2!")
                StrMessage = StrMessage & vbCr & vbCr & _
                             mdlGlobal.T.T("Select another profile or take another yield strength.")

                Err.Raise(1039, , StrMessage)
            End If

            If Medz > Wpl_z * gamaM0 / gamaMfi Then
                StrMessage = mdlGlobal.T.T("The design moment is higher than the design resistance moment")
                StrMessage = StrMessage & vbCr _
                         & mdlGlobal.T.T("at normal temperature (=") & _
                         FormatarNum(Wpl_z * gamaM0 / gamaMfi * 10 ^ -6, 3) _
                                    & mdlGlobal.T.T(" kNm) according to EN 1993-1-2!")
                StrMessage = StrMessage & vbCr & vbCr & _
                             mdlGlobal.T.T("Select another profile or take another yield strength.")

                Err.Raise(1040, , StrMessage)
            End If

            checkNM(AxialForceType, Ned, Medy, Medz, 20, check20)

            'cross-section verification (strength)
            If CDbl(classe) >= 3 Then
                ' Class 3 or 4 in compression uses the elastic stress sum; the optional t = 0
                ' linear check raises 1033 when the sum is over 1.
                If check20 Then
                    If Ned / (RdNT * gamaM0 / gamaMfi) + Medy / (Wpl_y * gamaM0 / gamaMfi) + Medz / (Wpl_z * gamaM0 / gamaMfi) > 1 Then
                        StrMessage = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("is greater than the yield strength for time t=0.")

                        StrMessage = StrMessage & vbCr & vbCr & _
                            mdlGlobal.T.T("Select another profile or take another yield strength.")
                        Err.Raise(1033, , StrMessage)
                    End If
                End If

                Dim RolandPy_1, NplvRd_1 As Double

                ' The axial term always uses A here. Example with gamaMfi = 1.1: 400 000 N over
                ' 8000 mm² gives 55 MPa, and with no moments u0 = 55 MPa.
                RolandPy_1 = Ned / (Profile.A / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                NplvRd_1 = ksy * Profile.fy20
                u0 = RolandPy_1

                If RolandPy_1 > NplvRd_1 Then
                    StrMessage = mdlGlobal.T.T("Cross-sectional resistance is not verified!")
                    StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")

                    ReductionFactor_NM.message2 = FormatarNum(RolandPy_1, 3) & " MPa" & " > " & FormatarNum(NplvRd_1, 3) & " MPa"
                    ReductionFactor_NM.valid = False
                    ReductionFactor_NM.message = StrMessage

                Else
                    StrMessage = mdlGlobal.T.T("The cross-sectional resistance is verified!")
                    StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")

                    ReductionFactor_NM.message2 = FormatarNum(RolandPy_1, 3) & " MPa" & " < " & FormatarNum(NplvRd_1, 3) & " MPa"
                    ReductionFactor_NM.valid = True
                    ReductionFactor_NM.message = StrMessage
                End If

            Else

                Dim ALPHAy_1 As Double
                Dim NmyRd_1, NmzRd_1, RolandPz_1, RolandPy_1 As Double
                ' Axial ratio n against the fire axial resistance; 450 kN against 900 kN gives
                ' 0.5.
                ALPHAy_1 = Ned / (ksy * RdNT * gamaM0 / gamaMfi)
                StrMessage = mdlGlobal.T.T("Other")

                Dim isYcritical, isZcritical As Boolean
                isYcritical = False
                isZcritical = False

                Dim alpha, beta As Double

                If Profile.Type <> clsSection.ProfileType.I Then
                    Dim alpha_Aw, alpha_Af As Double

                    ' Example: A = 6000, b = 200 and tf = 12 give (6000 − 4800)/6000 = 0.2;
                    ' alpha_Aw, computed from h and tw, gets the same 0.5 cap.
                    alpha_Af = (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A
                    alpha_Af = Math.Min(alpha_Af, 0.5)
                    alpha_Aw = (Profile.A - 2 * Profile.h * Profile.tw) / Profile.A
                    alpha_Aw = Math.Min(alpha_Aw, 0.5)

                    'determining the bending resistance (2 equations - the lower value)
                    RolandPz_1 = Wpl_y * ksy * gamaM0 / gamaMfi * ((1 - ALPHAy_1) / (1 - 0.5 * alpha_Af))
                    RolandPy_1 = (1 - ALPHAy_1) / (1 - 0.5 * alpha_Af)

                    ' With n = 0.5 and alpha_Af = 0.2 the factor is 0.5/0.9 ≈ 0.556 of the full
                    ' resistance, so the y axis becomes critical.
                    NmyRd_1 = Math.Min(Wpl_y * ksy * gamaM0 / gamaMfi * ((1 - ALPHAy_1) / (1 - 0.5 * alpha_Af)), _
                                                    Wpl_y * ksy * gamaM0 / gamaMfi)

                    NmzRd_1 = Math.Min(Wpl_z * ksy * gamaM0 / gamaMfi * ((1 - ALPHAy_1) / (1 - 0.5 * alpha_Aw)), _
                                                    Wpl_z * ksy * gamaM0 / gamaMfi)

                    If NmyRd_1 < Wpl_y * ksy * gamaM0 / gamaMfi Then
                        isYcritical = True
                    End If
                    If NmzRd_1 < Wpl_z * ksy * gamaM0 / gamaMfi Then
                        isZcritical = True
                    End If

                    If Profile.Type = clsSection.ProfileType.CHS Then
                        ' n = 0.5 gives 1 − 0.5^1.7 ≈ 1 − 0.308 = 0.692 for both axes.
                        NmyRd_1 = Wpl_y * ksy * gamaM0 / gamaMfi * (1 - ALPHAy_1 ^ 1.7)
                        NmzRd_1 = NmyRd_1
                        isYcritical = True
                        isZcritical = True

                        alpha = 2
                        beta = 2
                    Else
                        ' n = 0.5 gives 1.66/(1 − 0.2825) ≈ 2.31.
                        alpha = Math.Min(1.66 / (1 - 1.13 * (ALPHAy_1 ^ 2)), 6)
                        beta = alpha
                    End If
                Else
                    Dim alpha_b As Double

                    alpha_b = (Profile.A - 2 * Profile.b * Profile.tf) / Profile.A
                    alpha_b = Math.Min(alpha_b, 0.5)

                    ' With NplRd_1 = 900 kN the 0.25 limit is 225 kN, so Ned = 450 kN reduces
                    ' My,Rd whatever the web limit is.
                    If Ned <= 0.25 * NplRd_1 And Ned <= 0.5 * hw * Profile.tw * Profile.fy20 * ksy / gamaMfi Then
                        'fully effective web
                        NmyRd_1 = Wpl_y * ksy * gamaM0 / gamaMfi
                    Else
                        ' n = 0.5 with alpha_b = 0.4 gives 0.5/0.8 = 0.625 of the full resistance.
                        NmyRd_1 = Math.Min(Wpl_y * ksy * gamaM0 / gamaMfi * ((1 - ALPHAy_1) / (1 - 0.5 * alpha_b)), _
                                        Wpl_y * ksy * gamaM0 / gamaMfi)

                        If NmyRd_1 < Wpl_y * ksy * gamaM0 / gamaMfi Then
                            isYcritical = True
                        End If
                    End If

                    If Ned <= hw * Profile.tw * Profile.fy20 * ksy / gamaMfi Then
                        'fully effective web
                        NmzRd_1 = Wpl_z * ksy * gamaM0 / gamaMfi
                    Else
                        ' With n = 0.5 and alpha_b = 0.5, n does not exceed alpha_b, so Mz,Rd
                        ' stays full even above the web force limit.
                        If ALPHAy_1 <= alpha_b Then
                            NmzRd_1 = Wpl_z * ksy * gamaM0 / gamaMfi
                        Else
                            NmzRd_1 = Wpl_z * ksy * gamaM0 / gamaMfi * (1 - ((ALPHAy_1 - alpha_b) / (1 - alpha_b)) ^ 2)
                            isZcritical = True
                        End If
                    End If

                    alpha = 2
                    ' n = 0.5 gives beta = 2.5; any n up to 0.2 gives 1.
                    beta = Math.Max(5 * ALPHAy_1, 1)
                End If

                If check20 Then
                    ' Ambient check with each resistance divided by ksy; raises 1033 when the sum
                    ' exceeds 1.
                    If (Medz / (NmzRd_1 / ksy)) ^ beta + (Medy / (NmyRd_1 / ksy)) ^ alpha > 1 Then
                        StrMessage = mdlGlobal.T.T("The design value of the resistance stress in case of fire")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("is greater than the yield strength for time t=0.")

                        StrMessage = StrMessage & vbCr & vbCr & _
                            mdlGlobal.T.T("Select another profile or take another yield strength.")

                        Err.Raise(1033, , StrMessage)

                    End If
                End If

                If Medy = 0 Then isYcritical = False
                If Medz = 0 Then isZcritical = False

                If isYcritical And isZcritical Then
                    StrMessage = mdlGlobal.T.T("It was necessary to take into account the effect of axial force on My,Rd and Mz,Rd.")
                ElseIf isYcritical Then
                    StrMessage = mdlGlobal.T.T("It was necessary to take into account the effect of axial force on My,Rd.")
                ElseIf isZcritical Then
                    StrMessage = mdlGlobal.T.T("It was necessary to take into account the effect of axial force on Mz,Rd.")
                Else
                    StrMessage = mdlGlobal.T.T("It was not necessary to take into account the effect of axial force.")
                End If

                Dim medy_ver, NmaxRd As Double
                ' Single-axis or unloaded case: u0 is one moment ratio, and an unloaded section
                ' gives 0.
                If Medy = 0 Or Medz = 0 Then

                    If Medy = 0 Then
                        medy_ver = Medz
                        NmaxRd = NmzRd_1
                    Else
                        medy_ver = Medy
                        NmaxRd = NmyRd_1
                    End If
                    ' Example: 30e6 N·mm over 40e6 N·mm gives 0.75.
                    u0 = Math.Abs(medy_ver) / NmaxRd
                    If u0 > 1 Then
                        StrMessage = mdlGlobal.T.T("Cross-sectional resistance is not verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(medy_ver * 10 ^ -6, 3) & " kNm" & " > " & FormatarNum(NmaxRd * 10 ^ -6, 3) & " kNm"
                        ReductionFactor_NM.valid = False
                        ReductionFactor_NM.message = StrMessage
                    Else
                        StrMessage = mdlGlobal.T.T("The cross-sectional resistance is verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(medy_ver * 10 ^ -6, 3) & " kNm" & " < " & FormatarNum(NmaxRd * 10 ^ -6, 3) & " kNm"
                        ReductionFactor_NM.valid = True
                        ReductionFactor_NM.message = StrMessage
                    End If
                Else
                    ' Example: both ratios 0.5 with alpha = beta = 2.31 give 2·0.5^2.31 ≈ 0.40.
                    u0 = (Math.Abs(Medz) / NmzRd_1) ^ beta + (Math.Abs(Medy) / NmyRd_1) ^ alpha
                    If u0 > 1 Then
                        StrMessage = mdlGlobal.T.T("Cross-sectional resistance is not verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(u0, 3) & " > 1.0"
                        ReductionFactor_NM.valid = False
                        ReductionFactor_NM.message = StrMessage
                    Else
                        StrMessage = mdlGlobal.T.T("The cross-sectional resistance is verified!")
                        StrMessage = StrMessage & vbCr & mdlGlobal.T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_NM.message2 = FormatarNum(u0, 3) & " < 1.0"
                        ReductionFactor_NM.valid = True
                        ReductionFactor_NM.message = StrMessage
                    End If
                End If '(if medy or medz=0)
            End If

        End If '(tension or compression)


        ' u0 is taken from the member u0, which after a class 3 or 4 check holds a stress in MPa
        ' and otherwise a dimensionless ratio, so its scale depends on the path taken.
        ReductionFactor_NM.u0 = u0

        Return ReductionFactor_NM

    End Function


End Class
