' Checks a steel cross-section for bending combined with shear, first at 20 ºC and then at the
' given steel temperature, and returns a DevolverResultados holding the utilisation u0, a valid
' flag and message texts. At each temperature it works out shear resistances from Profile.Av,
' fy20, kfy and gamaMfi. Where a shear force exceeds half its resistance, it reduces that axis's
' moment resistance: class 3 goes through Shear.Mrd_V_3, while class 1 or 2 subtracts a web term
' from the plastic modulus. A moment above that reduced resistance raises an error, and checkMV
' runs after each stage. The final verdict at the elevated temperature takes either Bending.Mrd or
' a shear-reduced resistance for each axis and combines the two moment ratios, linearly or with
' exponents depending on class and section type. Fatal cases leave through Err.Raise with codes
' 1010, 1022 or 1028, while the members isClass4, ShearAffect_y, ShearAffect_z and u0 are also
' written.
Partial Public Class clsCrossSectionTemp

    Inherits clsGeneric




#Region "Resistance"

    ''' <summary>
    ''' Resistance to combined bending and shear
    ''' </summary>
    ''' <param name="Medy">My,Ed | Bending moment about yy</param>
    ''' <param name="Medz">Mz,Ed | Bending moment about zz</param>
    ''' <param name="Vedy">Vy,Ed | Shear force in y-direction.</param>
    ''' <param name="Vedz">Vz,Ed | Shear force in z-direction.</param>
    ''' <param name="temperature">Steel Temperature</param>
    ''' <returns>Reduction Factor Value Function of Temperature</returns>
    Public Function ReductionFactor_MV(ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double, ByVal temperature As Double) As DevolverResultados

        ' The result starts with u0 set to Nothing and an empty message. The fields valid,
        ' message2 and the final message are filled only by the elevated-temperature verdict
        ' below, because every earlier failure leaves through Err.Raise instead of returning.
        Dim result As New DevolverResultados
        result.u0 = Nothing
        result.message = ""

        '--------------Normal temperature---------------------------
        Dim M0Ed As String
        Dim Mc_V_Rd_y, Mc_V_Rd_z As Double

        '--------------Elevated temperature---------------------------
        Dim Mc_V_Rd_yt, Mc_V_Rd_zt As Double

        '--------------------------------------------------------------
        Dim Final As String

        '--------------Normal temperature---------------------------

        'Profile verification (Class 1, 2 or 3. If Cross-Section = class 4 the process is the same but Wply = Weffy and Wplz = Weffz)
        If (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy = 4) Or (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz = 4) Then
            ' isClass4 is a member rather than a local, so the flag stays set after the call. It
            ' is raised only when an axis has a nonzero moment, a nonzero shear and classeVMy or
            ' classeVMz equal to 4. It feeds the kfy calls for the shear resistances, while the
            ' bending terms below pass False instead.
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' M0Ed is reused throughout as scratch text for the messages.
        M0Ed = ""

        ' The web limit is 72·ε/η on (h - 2tf)/tw. With ε = 1 and η = 1.2 the limit is 60, and the
        ' example web further down gives 39.2. Exceeding it adds a notice to the returned message;
        ' the check continues.
        Dim shearBucklingNote As String = ""
        If (Profile.h - (2 * Profile.tf)) / Profile.tw > 72 / eta_shear * Profile.epsilon Then
            shearBucklingNote = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
        End If

        ' c is the web term taken off Wply when shear reduces y-bending: ((h − 2tf)·tw)²/(4·tw),
        ' which equals (h − 2tf)²·tw/4. For h = 300, tf = 10 and tw = 7, the web area is 1960 and
        ' c = 3 841 600 / 28 = 137 200.
        Dim c As Double = Math.Pow((Profile.h - (2 * Profile.tf)) * Profile.tw, 2) / (4 * Profile.tw)
        ' The z-axis counterpart divides the squared shear area that Profile.Av returns for False
        ' by 8·tf.
        Dim c_z As Double = Math.Pow(Profile.Av(False, eta_shear), 2) / (8 * Profile.tf)

        Dim Mv_y_rd, Mv_z_rd As Double
        ' Despite the M in their names, these two values are plastic shear resistances,
        ' Av·kfy·fy20/(√3·gamaMfi), here with the 20 ºC factor. They set the half-resistance
        ' thresholds used just below, while the class 1 or 2 reduced moment below divides by
        ' gamaM0.
        Mv_y_rd = Profile.Av(True, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        Mv_z_rd = Profile.Av(False, eta_shear) * kfy(20, isClass4) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)

        ' Shear reduces a moment resistance only once it exceeds half the shear resistance.
        ' Because the z test is an ElseIf, the z axis is examined at this stage only when the y
        ' shear is at or below its threshold.
        ShearAffect_y = False
        ShearAffect_z = False
        If Vedy > 0.5 * Mv_y_rd Then
            ShearAffect_y = True
            ' rho grows from 0 at half the shear resistance to 1 at full resistance. For example,
            ' Vedy = 0.75·Mv_y_rd gives (1.5 − 1)² = 0.25, so a quarter of c comes off Wply.
            Dim rho_y As Double = Math.Pow(2 * Vedy / Mv_y_rd - 1, 2)
            ' Class 3 hands the reduced resistance to Shear.Mrd_V_3, and class 1 or 2 uses the
            ' plastic modulus. Any other class with a nonzero moment falls into the class 4 error.
            If (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy = 3) Then
                Mc_V_Rd_y = Shear.Mrd_V_3(True, Vedy, Mv_y_rd, True, False)
            ElseIf (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy < 3) Then
                Mc_V_Rd_y = (Profile.Wply - (rho_y * c)) * Profile.fy20 / (gamaM0)
            ElseIf Medy <> 0.0 Then
                M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                ' A zero moment on this axis needs no reduced resistance and is not reached here.
                ' Err.Raise ends the function with code 1022.
                Err.Raise(1022, , M0Ed)
            End If

            ' Moments are in N·mm, which is why they are scaled by 10^-6 and labelled kNm, so 150
            ' 000 000 shows as 150.000. When Medy is zero, Mc_V_Rd_y keeps its default 0 and 0 > 0
            ' is false, so no error is raised. Err.Raise throws, so the caller gets this text as
            ' the error description and no result.
            If Medy > Mc_V_Rd_y Then
                M0Ed = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                Final = M0Ed & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mc_V_Rd_y * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")
                Final = Final & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Final)
            End If

        ElseIf Vedz > 0.5 * Mv_z_rd Then
            ' Same reduction for the z axis, using Wplz and c_z in place of Wply and c.
            ShearAffect_z = True
            Dim rho_z As Double = Math.Pow(2 * Vedz / Mv_z_rd - 1, 2)
            If (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz = 3) Then
                Mc_V_Rd_z = Shear.Mrd_V_3(False, Vedz, Mv_z_rd, True, False)
            ElseIf (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz < 3) Then
                Mc_V_Rd_z = (Profile.Wplz - (rho_z * c_z)) * Profile.fy20 / (gamaM0)
            ElseIf Medz <> 0.0 Then
                M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , M0Ed)
            End If
            If Medz > Mc_V_Rd_z Then
                M0Ed = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                Final = M0Ed & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mc_V_Rd_z * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")
                Final = Final & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Final)
            End If
        End If

        ' The 20 ºC combined check through checkMV runs only after the per-axis reduced-moment
        ' tests have passed. It is repeated below with the actual temperature.
        checkMV(Medy, Medz, Vedy, Vedz, 20)

        '--------------Elevated temperature---------------------------
        Dim Mv_y_rd_t, Mv_z_rd_t As Double

        '----------Verification for elevated temperature----------------
        Mv_y_rd_t = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi)
        ' At elevated temperature the shear resistances use kfy(temperature, isClass4) in place of
        ' the 20 ºC factor, so the half-resistance thresholds scale with that reduction factor.
        Mv_z_rd_t = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi)
        '--------------------------------------------------------------

        ShearAffect_y = False
        ' The flags are cleared because the 20 ºC stage may have set them. The final verdict below
        ' sets them again from the elevated-temperature thresholds.
        ShearAffect_z = False
        If Vedy > 0.5 * Mv_y_rd_t Then
            ShearAffect_y = True
            ' Same rho formula as at 20 ºC. The reduced class 1 or 2 resistance is multiplied by
            ' kfy(temperature, False) and divided by gamaMfi, and a failure here raises 1028
            ' rather than 1010.
            Dim cci_y As Double = Math.Pow(2 * Vedy / Mv_y_rd_t - 1, 2)
            'Bending resistance
            If (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy = 3) Then
                ' This Mrd_V_3 call takes eight arguments including the temperature, unlike the
                ' five-argument call used at 20 ºC.
                Mc_V_Rd_yt = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, Mv_y_rd_t, False, False)
            ElseIf (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy < 3) Then
                Mc_V_Rd_yt = (Profile.Wply - (cci_y * c)) * Profile.fy20 * (kfy(temperature, False)) / (gamaMfi)
            ElseIf Medy <> 0.0 Then
                M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , M0Ed)
            End If

            If Medy > Mc_V_Rd_yt Then
                M0Ed = T.T("The design moment about the y-y axis is higher than the design resistance moment at ") & temperature & " ºC"
                Final = M0Ed & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mc_V_Rd_yt * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-2!")
                Final = Final & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , Final)
            End If

        ElseIf Vedz > 0.5 * Mv_z_rd_t Then
            ShearAffect_z = True
            Dim cci_z As Double = Math.Pow(2 * Vedz / Mv_z_rd_t - 1, 2)
            'Bending resistance
            If (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz = 3) Then
                Mc_V_Rd_zt = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, Mv_z_rd_t, False, False)
            ElseIf (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz < 3) Then
                Mc_V_Rd_zt = (Profile.Wplz - (cci_z * c_z)) * Profile.fy20 * (kfy(temperature, False)) / (gamaMfi)
            ElseIf Medz <> 0.0 Then
                M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , M0Ed)
            End If

            If Medz > Mc_V_Rd_zt Then
                M0Ed = T.T("The design moment about the z-z axis is higher than the design resistance moment at ") & temperature & " ºC"
                Final = M0Ed & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mc_V_Rd_zt * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-2!")
                Final = Final & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , Final)
            End If
        End If

        ' Runs the combined check at the requested temperature before the final verdict is built.
        checkMV(Medy, Medz, Vedy, Vedz, temperature)

        ' These flags record which axis resistances end up shear-reduced in the final verdict, and
        ' they choose the closing note.
        Dim checkMYr, checkMZr As Boolean
        checkMYr = False
        checkMZr = False
        If Medy = 0.0 Then checkMYr = False
        If Medz = 0.0 Then checkMZr = False

        Dim Mrd_y, Mrd_z As Double
        ' The four branches split on whether each shear exceeds half its elevated-temperature
        ' resistance, and together they cover every combination, so exactly one runs. Each uses
        ' Bending.Mrd for an axis under its threshold and Shear.Mrd_V_3 for an axis above it.
        If Vedy <= 0.5 * Mv_y_rd_t And Vedz <= 0.5 * Mv_z_rd_t Then
            ShearAffect_y = False
            ShearAffect_z = False
            checkMYr = False
            checkMZr = False
            Mrd_y = Bending.Mrd(True, 1, 1, False, temperature, False)
            Mrd_z = Bending.Mrd(False, 1, 1, False, temperature, False)
            M0Ed = T.T("bending moment. It was not necessary to take into account the effect of shear.")

            ' With one moment zero, the check is a plain ratio on the other axis. If both are
            ' zero, Medy = 0 selects the z axis with Med = 0, so u0 = 0 and the section is
            ' reported verified.
            If Medy = 0.0 Or Medz = 0.0 Then
                Dim Med As Double
                Dim Mrd As Double
                If Medy = 0.0 Then
                    Med = Medz
                    Mrd = Mrd_z
                Else
                    Med = Medy
                    Mrd = Mrd_y
                End If

                ' u0 is not declared in this method, so the value stays on the object and is
                ' copied into result.u0 before returning. For example, Medz = 50 000 000 and Mrd_z
                ' = 80 000 000 give u0 = 0.625, and message2 reads "50.000 kNm < 80.000 kNm".
                u0 = Math.Abs(Med) / Mrd
                ' Only a ratio above 1.0 fails, so exactly 1.0 is reported as verified, with "<"
                ' in message2.
                If u0 > 1.0 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"
                    result.valid = True
                    result.message = Final
                End If

            Else
                ' And binds tighter than Or, so this is true when either axis has a nonzero moment
                ' and shear with class 3. That case adds the two ratios linearly, so 0.4 + 0.5 =
                ' 0.9 passes.
                If Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy = 3 Or Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz = 3 Then
                    u0 = Math.Abs(Medz) / Mrd_z + Math.Abs(Medy) / Mrd_y
                ElseIf (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy < 3) Or (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz < 3) Then
                    ' n is set to Nothing, which is 0 for a Double. The exponents therefore come
                    ' out as 2 and 2 for CHS, 1.66/(1 − 0) = 1.66 on both axes for RHS or SHS, and
                    ' 2 on y with Max(0, 1) = 1 on z for other shapes.
                    Dim n As Double = Nothing
                    Dim alpha, alphaz As Double
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        alpha = 2
                        alphaz = 2
                    ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alpha = Math.Min(1.66 / (1 - (1.13 * n ^ 2)), 6)
                        alphaz = alpha
                    Else
                        alpha = 2
                        alphaz = Math.Max(5 * n, 1)
                    End If
                    ' alphaz applies to the z ratio and alpha to the y ratio. An I-shaped section
                    ' with a z ratio of 0.5 and a y ratio of 0.6 gives 0.5^1 + 0.6^2 = 0.86, which
                    ' passes.
                    u0 = (Math.Abs(Medz) / Mrd_z) ^ alphaz + (Math.Abs(Medy) / Mrd_y) ^ alpha
                Else
                    ' Any case not matched above raises the class 4 error, ending the check
                    ' without a result.
                    M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , M0Ed)
                End If

                If u0 > 1 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    ' With both axes contributing, message2 shows the combined utilisation against
                    ' 1.0 instead of moment values.
                    result.message2 = FormatarNum(u0, 3) & " > 1.0"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(u0, 3) & " < 1.0"
                    result.valid = True
                    result.message = Final
                End If
            End If

        ElseIf Vedy > 0.5 * Mv_y_rd_t And Vedz > 0.5 * Mv_z_rd_t Then
            ' Both shears exceed half their resistance, so both axis resistances come from
            ' Shear.Mrd_V_3 whatever the section class, and both reduction flags are set.
            ShearAffect_y = True
            ShearAffect_z = True
            checkMYr = True
            checkMZr = True
            Dim Mrd_yc3 As Double = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, Mv_y_rd_t, False, False)
            Dim Mrd_zc3 As Double = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, Mv_z_rd_t, False, False)
            M0Ed = T.T("bending moment, taking into account the effect of shear.")

            If Medy = 0.0 Or Medz = 0.0 Then
                Dim Med As Double
                Dim Mrd_c3 As Double
                If Medy = 0.0 Then
                    Med = Medz
                    Mrd_c3 = Mrd_zc3
                Else
                    Med = Medy
                    Mrd_c3 = Mrd_yc3
                End If

                u0 = Math.Abs(Med) / Mrd_c3
                If u0 > 1.0 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd_c3 * 10 ^ -6, 3) & " kNm"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd_c3 * 10 ^ -6, 3) & " kNm"
                    result.valid = True
                    result.message = Final
                End If

            Else
                If Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy = 3 Or Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz = 3 Then
                    ' Same combination rules as the unreduced branch, with both ratios taken
                    ' against the shear-reduced resistances.
                    u0 = Math.Abs(Medz) / Mrd_zc3 + Math.Abs(Medy) / Mrd_yc3
                ElseIf (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy < 3) Or (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz < 3) Then
                    Dim n As Double = Nothing
                    Dim alpha, alphaz As Double
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        alpha = 2
                        alphaz = 2
                    ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alpha = Math.Min(1.66 / (1 - (1.13 * n ^ 2)), 6)
                        alphaz = alpha
                    Else
                        alpha = 2
                        alphaz = Math.Max(5 * n, 1)
                    End If
                    u0 = (Math.Abs(Medz) / Mrd_zc3) ^ alphaz + (Math.Abs(Medy) / Mrd_yc3) ^ alpha
                Else
                    M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , M0Ed)
                End If

                If u0 > 1 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    result.message2 = FormatarNum(u0, 3) & " > 1.0"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(u0, 3) & " < 1.0"
                    result.valid = True
                    result.message = Final
                End If
            End If

        ElseIf Vedy <= 0.5 * Mv_y_rd_t And Vedz > 0.5 * Mv_z_rd_t Then
            ' Only the z shear exceeds its threshold, so y keeps Bending.Mrd and z uses
            ' Shear.Mrd_V_3.
            ShearAffect_y = False
            ShearAffect_z = True
            checkMYr = False
            checkMZr = True
            Mrd_y = Bending.Mrd(True, 1, 1, False, temperature, False)
            Dim Mrd_zc3 As Double = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, Mv_z_rd_t, False, False)
            M0Ed = T.T("bending moment, taking into account the effect of shear.")

            If Medy = 0.0 Or Medz = 0.0 Then
                Dim Med As Double
                Dim Mrd_c3 As Double
                If Medy = 0.0 Then
                    Med = Medz
                    Mrd_c3 = Mrd_zc3
                Else
                    Med = Medy
                    ' In this branch Mrd_c3 holds the unreduced Mrd_y when only the y moment acts,
                    ' since only z is shear-reduced.
                    Mrd_c3 = Mrd_y
                End If

                u0 = Math.Abs(Med) / Mrd_c3
                If u0 > 1.0 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd_c3 * 10 ^ -6, 3) & " kNm"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd_c3 * 10 ^ -6, 3) & " kNm"
                    result.valid = True
                    result.message = Final
                End If

            Else
                If Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy = 3 Or Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz = 3 Then
                    u0 = Math.Abs(Medz) / Mrd_zc3 + Math.Abs(Medy) / Mrd_y
                ElseIf (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy < 3) Or (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz < 3) Then
                    Dim n As Double = Nothing
                    Dim alpha, alphaz As Double
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        alpha = 2
                        alphaz = 2
                    ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alpha = Math.Min(1.66 / (1 - (1.13 * n ^ 2)), 6)
                        alphaz = alpha
                    Else
                        alpha = 2
                        alphaz = Math.Max(5 * n, 1)
                    End If
                    u0 = (Math.Abs(Medz) / Mrd_zc3) ^ alphaz + (Math.Abs(Medy) / Mrd_y) ^ alpha
                Else
                    M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , M0Ed)
                End If

                If u0 > 1 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    result.message2 = FormatarNum(u0, 3) & " > 1.0"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(u0, 3) & " < 1.0"
                    result.valid = True
                    result.message = Final
                End If
            End If

        ElseIf Vedy > 0.5 * Mv_y_rd_t And Vedz <= 0.5 * Mv_z_rd_t Then
            ' Mirror of the previous branch: y is shear-reduced through Shear.Mrd_V_3, while z
            ' keeps Bending.Mrd.
            ShearAffect_y = True
            ShearAffect_z = False
            checkMYr = True
            checkMZr = False
            Dim Mrd_yc3 As Double = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, Mv_y_rd_t, False, False)
            Mrd_z = Bending.Mrd(False, 1, 1, False, temperature, False)
            M0Ed = T.T("bending moment, taking into account the effect of shear.")

            If Medy = 0.0 Or Medz = 0.0 Then
                Dim Med As Double
                Dim Mrd_c3 As Double
                If Medy = 0.0 Then
                    Med = Medz
                    ' The unreduced Mrd_z is used here when only the z moment acts.
                    Mrd_c3 = Mrd_z
                Else
                    Med = Medy
                    Mrd_c3 = Mrd_yc3
                End If

                u0 = Math.Abs(Med) / Mrd_c3
                If u0 > 1.0 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd_c3 * 10 ^ -6, 3) & " kNm"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(Med * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd_c3 * 10 ^ -6, 3) & " kNm"
                    result.valid = True
                    result.message = Final
                End If

            Else
                If Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy = 3 Or Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz = 3 Then
                    u0 = Math.Abs(Medz) / Mrd_z + Math.Abs(Medy) / Mrd_yc3
                ElseIf (Medy <> 0.0 And Vedy <> 0.0 And Profile.classeVMy < 3) Or (Medz <> 0.0 And Vedz <> 0.0 And Profile.classeVMz < 3) Then
                    Dim n As Double = Nothing
                    Dim alpha, alphaz As Double
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        alpha = 2
                        alphaz = 2
                    ElseIf Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alpha = Math.Min(1.66 / (1 - (1.13 * n ^ 2)), 6)
                        alphaz = alpha
                    Else
                        alpha = 2
                        alphaz = Math.Max(5 * n, 1)
                    End If
                    u0 = (Math.Abs(Medz) / Mrd_z) ^ alphaz + (Math.Abs(Medy) / Mrd_yc3) ^ alpha
                Else
                    M0Ed = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , M0Ed)
                End If

                If u0 > 1 Then
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")
                    result.message2 = FormatarNum(u0, 3) & " > 1.0"
                    result.valid = False
                    result.message = Final
                Else
                    M0Ed = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Final = M0Ed & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Final = Final & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")
                    result.message2 = FormatarNum(u0, 3) & " < 1.0"
                    result.valid = True
                    result.message = Final
                End If
            End If

        End If

        If checkMYr And checkMZr Then
            M0Ed = T.T("It was necessary to take into account the effect of shear on My,Rd and Mz,Rd.")
        ElseIf checkMYr Then
            M0Ed = T.T("It was necessary to take into account the effect of shear on My,Rd.")
        ElseIf checkMZr Then
            M0Ed = T.T("It was necessary to take into account the effect of shear on Mz,Rd.")
        Else
            M0Ed = T.T("It was not necessary to take into account the effect of shear.")
        End If
        ' The shear buckling notice is appended after the verdict text, after a blank line,
        ' whether the section passed or failed.
        If shearBucklingNote <> "" Then result.message = result.message & vbCr & vbCr & shearBucklingNote
        ' result.u0 receives the utilisation from whichever verdict branch ran.
        result.u0 = u0

        Return result

    End Function

#End Region

End Class
