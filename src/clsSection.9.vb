' Works out a cross-section class from 1 to 4 for a section carrying axial force N together with
' bending MzfiEd, and returns it as a Short. It branches first on ActualTipoAco, with carbon steel
' using one set of limits and every other steel type another, and then on Me.Type: I-sections,
' rectangular sections, and all remaining types. Apart from the returned class, it writes separate
' flange and web classes into SectionClass.FTMz_Flange and FTMz_Web, and the intermediate alpha,
' psi and k_sigma into ParametersClass. The geometry members b, h, tw, tf and r, the values A, Wz
' and fy20, and epsilon() must already hold the section's values before the call.
Imports System.Math

Partial Public Class clsSection

    '***********************************************************************************************************************************
    'BASIC DIMENSIONS
    '***********************************************************************************************************************************
    Public A As Double              'area of section
    ''' <summary>
    ''' MzfiEd is divided by Wz to get the bending stress that is added to or subtracted from N/A in
    ''' every psi calculation; a Wz of zero makes those stresses infinite.
    ''' </summary>
    Public Wz As Double
    '***********************************************************************************************************************************
    '    MEMBERS ACCOMMODATING OUTPUT
    '***********************************************************************************************************************************

    Public Function classeFTz(ByVal N As Double, ByVal MzfiEd As Double) As Short
        '***********************************************************************************************
        'NOMENCLATURE
        'Relations
        'c = height of parts in compression
        '***********************************************************************************************
        Dim cbar As Double              'swap position to calculate two webs
        ' Each branch derives k_sigma from psi_f with its own polynomial; the inline formula only
        ' matches the I-section branches.
        Dim k_sigma As Double           '= .57-.21*psi_f+.07*psi_f^2
        Dim psi_f As Double             'polynomial approach
        Dim alpha As Double             'ratio of compressed part
        Dim c1 As Double                'width of compressed part
        Dim b_u As Double               'appendice A.3
        Dim sigma_cp As Double          'critic tension
        Dim sigma_ct As Double          'critic tension
        Dim c As Double                 'height of section
        Dim t As Double                 'web thickness

        'Warning, always N must be a tension force, so if Ned_c is negative, the include a minus
        If N = 0 Then             'no axial force
            'No calculation is required, except in special cases (not considered here)
            SectionClass.FTMz_Flange = 0
            ' With no axial force both part classes and the result are 0, so callers get 0 rather
            ' than a class; the ParametersClass values from the previous call are not touched.
            SectionClass.FTMz_Web = 0
            classeFTz = 0
            Exit Function
        End If
        ' Stays 0 if no later branch assigns a class, and also when psi_f >= 0 is reached.
        classeFTz = 0
        ' Only the Carbono steel type uses the first group of limits; any other ActualTipoAco
        ' value falls through to the Else branch further down.
        If Me.ActualTipoAco = enumTiposAco.Carbono Then
            Select Case Me.Type             'Table 5.2
                Case Is = ProfileType.I_Section
                    'A.2: Flange of section subjected to bending and axial compression
                    c1 = b / 2 - tw / 2 - r
                    c = h - tf * 2 - r * 2
                    If Fabrication = ProfileFabrication.Welded Then
                        c1 = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        c = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If
                    ' Example: b=200, tf=10, A=5000, fy20=235, N=100000 gives (100000-235000)/9400
                    ' = -14.36, so b_u = 114.36; with tw=10 and r=10, c1 = 85, so the next line
                    ' resets b_u to 100.
                    b_u = b / 2 - (N + (2 * b * tf - A) * fy20) / (4 * tf * fy20)
                    'b_u limited to б_u <= b/2
                    If b_u > c1 Then b_u = b / 2
                    ' Continuing the example, alpha = 100/85 = 1.18, which is clamped to 1.
                    ' Clamping keeps the limit 9*epsilon/alpha at or above 9*epsilon; a negative
                    ' b_u gives a negative alpha and a negative limit that no ratio can meet.
                    alpha = b_u / c1
                    If alpha > 1 Then alpha = 1
                    ParametersClass.alfa_FMz = alpha

                    ' The "= 0" guards make the first limit met win: a ratio under 9*epsilon/alpha
                    ' stays at 1 even though it also meets the class 2 test.
                    SectionClass.FTMz_Flange = 0
                    If c1 / tf <= 9 * epsilon() / alpha And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 1
                    End If

                    If c1 / tf <= 10 * epsilon() / alpha And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 2
                    End If
                    ' The returned class repeats the flange classification for classes 1 and 2;
                    ' only above 10*epsilon/alpha does the stress-ratio check run.
                    If c1 / tf <= 9 * epsilon() / alpha Then
                        classeFTz = 1
                    ElseIf c1 / tf <= 10 * epsilon() / alpha Then
                        classeFTz = 2 'Else (Class 3 or 4)
                    End If
                    If classeFTz <> 1 And classeFTz <> 2 Then
                        'Class 3 (bw) and 4 (bf) or class 4 (bf)

                        'Calculations for psi as it is use to define if a section is class 3 (23needed) or 4

                        sigma_cp = -N / A + MzfiEd / Wz
                        sigma_ct = -N / A - MzfiEd / Wz


                        ' psi_f is the ratio of the two extreme stresses, and the next step
                        ' rescales it linearly by c1/b. Example: psi=-1, b=200, c1=80 gives 1 -
                        ' 2/200*80 = 0.2. A zero sigma_cp gives an infinite or NaN ratio instead
                        ' of an exception.
                        psi_f = sigma_ct / sigma_cp

                        'При преобладании нормальных напряжений  psi<0
                        psi_f = 1 - (1 - psi_f) / b * c1
                        ParametersClass.psi_FMz = psi_f

                        ' A non-negative rescaled psi returns 0 and leaves FTMz_Flange at the 0 it
                        ' was given above.
                        If psi_f >= 0 Then
                            classeFTz = 0
                        Else
                            ' Example: psi_f = -1 gives 0.57 + 0.21 + 0.07 = 0.85, so the class 3
                            ' limit becomes 21*epsilon*Sqrt(0.85), about 19.4*epsilon.
                            k_sigma = 0.57 - 0.21 * psi_f + 0.07 * psi_f ^ 2
                            ParametersClass.ksigma_FMz = k_sigma
                            If c1 / tf <= 21 * epsilon() * Sqrt(k_sigma) Then
                                classeFTz = 3
                                SectionClass.FTMz_Flange = 3
                            Else
                                classeFTz = 4
                                SectionClass.FTMz_Flange = 4
                            End If
                        End If
                    End If
                ' h/tw is compared against limits scaled by epsilon squared rather than epsilon.
                ' Only the return value is set here; SectionClass is not written.
                Case Is = ProfileType.Rectangular
                    'Table 5.2-sheet 2
                    cbar = h
                    t = tw
                    Select Case cbar / t
                        ' Example: with epsilon() = 1, h/tw = 60 fails 50 but passes 70, so the
                        ' result is 2.
                        Case Is <= 50 * epsilon() ^ 2
                            classeFTz = 1
                        Case Is <= 70 * epsilon() ^ 2
                            classeFTz = 2
                        Case Is <= 90 * epsilon() ^ 2
                            classeFTz = 3
                        Case Else
                            classeFTz = 4
                    End Select
                Case Else
                    'Table 5.2-sheet 3
                    N = -N
                    ' N was negated just above. Because N is ByVal, the caller's value does not
                    ' change, but every later use in this branch sees the flipped sign.
                    t = tw
                    ' User-defined sections with r = 0 subtract two thicknesses from b and h; all
                    ' others subtract three.
                    If (r = 0 And UserDefined = True) Then
                        cbar = b - t * 2
                        c1 = h - t * 2
                    Else
                        cbar = b - t * 3
                        c1 = h - t * 3
                    End If
                    ' Example: cbar=200, tw=10, fy20=235 gives 4*200*10*235 = 1,880,000; a negated
                    ' N of 376000 yields alpha = 0.5 + 0.2 = 0.7. Large values are clamped to 1.
                    alpha = 1 / 2 + N / (4 * cbar * tw * fy20)
                    If alpha > 1 Then alpha = 1
                    ParametersClass.alfa_FMz = alpha
                    SectionClass.FTMz_Flange = 0
                    ' The flange class comes from c1/tf alone, with limits of 33, 38 and 42 times
                    ' epsilon; the guards let the first limit met decide the class.
                    If (c1) / tf <= 33 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 1
                    End If
                    If (c1) / tf <= 38 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 2
                    End If
                    If (c1) / tf <= 42 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 3
                    End If

                    ' Class 4 is set only when the ratio is above 42*epsilon, so exactly one of
                    ' the four flange tests fires.
                    If (c1) / tf > 42 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 4
                    End If
                    SectionClass.FTMz_Web = 0
                    ' alpha above one half selects the 396 and 456 limits divided by (13*alpha -
                    ' 1); otherwise the limits are 36 and 41.5 divided by alpha.
                    If alpha > 1 / 2 Then
                        ' Example: alpha = 0.7 gives 13*0.7 - 1 = 8.1, so the class 1 limit is
                        ' 396/8.1, about 48.9*epsilon.
                        If cbar / tw <= 396 * epsilon() / (13 * alpha - 1) And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 1
                        End If
                        If cbar / tw <= 456 * epsilon() / (13 * alpha - 1) And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 2
                        End If
                        ' The overall class 1 or 2 needs both the web ratio and the flange ratio
                        ' c1/tf within their limits; meeting only one leaves classeFTz at 0 for
                        ' the stress check below.
                        If cbar / tw <= 396 * epsilon() / (13 * alpha - 1) And (c1) / tf <= 33 * epsilon() Then
                            classeFTz = 1
                        ElseIf cbar / tw <= 456 * epsilon() / (13 * alpha - 1) And (c1) / tf <= 38 * epsilon() Then
                            classeFTz = 2
                        End If
                    Else
                        If cbar / tw <= 36 * epsilon() / alpha And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 1
                        End If
                        If cbar / tw <= 41.5 * epsilon() / alpha And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 2
                        End If
                        If cbar / tw <= 36 * epsilon() / alpha And (c1) / tf <= 33 * epsilon() Then
                            classeFTz = 1
                        ElseIf cbar / tw <= 41.5 * epsilon() / alpha And (c1) / tf <= 38 * epsilon() Then
                            classeFTz = 2
                        End If
                    End If
                    ' Because N was negated, +N/A here takes the same sign as -N/A in the
                    ' I-section branch.
                    sigma_cp = N / A + MzfiEd / Wz
                    sigma_ct = N / A - MzfiEd / Wz
                    psi_f = sigma_ct / sigma_cp
                    ParametersClass.psi_FMz = psi_f
                    ' Web classes 3 and 4 are only looked at when the web did not already reach
                    ' class 1 or 2; a psi_f >= 0 leaves the web at 0.
                    If SectionClass.FTMz_Web <> 1 And SectionClass.FTMz_Web <> 2 Then
                        If psi_f >= 0 Then
                            SectionClass.FTMz_Web = 0
                        Else
                            ' psi_f above -1 uses 42*epsilon/(0.67 + 0.33*psi_f), for example
                            ' psi_f = -0.5 gives 42/0.505, about 83.2*epsilon. At -1 or below it
                            ' uses 62*epsilon*(1 - psi_f)*Sqrt(-psi_f), which gives 124*epsilon at
                            ' -1.
                            If cbar / tw <= If(psi_f > -1, 42 * epsilon() / (0.67 + 0.33 * psi_f), 62 * epsilon() * (1 - psi_f) * Sqrt(-psi_f)) And SectionClass.FTMz_Web = 0 Then
                                SectionClass.FTMz_Web = 3
                            End If
                            If cbar / tw > If(psi_f > -1, 42 * epsilon() / (0.67 + 0.33 * psi_f), 62 * epsilon() * (1 - psi_f) * Sqrt(-psi_f)) And SectionClass.FTMz_Web = 0 Then
                                SectionClass.FTMz_Web = 4
                            End If
                        End If
                    End If

                    ' Class 3 needs the web within the psi-dependent limit and c1/tf no more than
                    ' 42*epsilon; failing either gives 4, while psi_f >= 0 gives 0.
                    If classeFTz <> 1 And classeFTz <> 2 Then
                        If psi_f >= 0 Then
                            classeFTz = 0
                        Else
                            If cbar / tw <= If(psi_f > -1, 42 * epsilon() / (0.67 + 0.33 * psi_f), 62 * epsilon() * (1 - psi_f) * Sqrt(-psi_f)) And (c1) / tf <= 42 * epsilon() Then
                                classeFTz = 3
                            Else
                                classeFTz = 4
                            End If
                        End If
                    End If
            End Select
        Else
            ' Every steel type other than Carbono lands here and uses a lower set of limits.
            Select Case Me.Type                 'Table 5.6
                Case Is = ProfileType.I_Section
                    ' The flange geometry, b_u and alpha are worked out exactly as in the carbon
                    ' I-section branch, including the welded adjustment and the clamp to 1.
                    c1 = b / 2 - tw / 2 - r 'web height (semplified to be conservative)
                    c = h - tf * 2 - r * 2
                    If Fabrication = ProfileFabrication.Welded Then
                        c1 = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        c = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If
                    b_u = b / 2 - (N + (2 * b * tf - A) * fy20) / (4 * tf * fy20)
                    'b_u limited to б_u <= b/2
                    If b_u > c1 Then b_u = b / 2
                    alpha = b_u / c1
                    If alpha > 1 Then alpha = 1
                    ParametersClass.alfa_FMz = alpha
                    ' InoxidavelCold uses the limits 10, 10.4 and 18.1, while any other steel type
                    ' in this Else uses 9, 9.4 and 16.7.
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        SectionClass.FTMz_Flange = 0
                        ' As in the carbon branch, the "= 0" guards leave FTMz_Flange at the first
                        ' class whose limit is met.
                        If (c1) / tf <= 10 * epsilon() / alpha And SectionClass.FTMz_Flange = 0 Then
                            SectionClass.FTMz_Flange = 1
                        End If
                        If (c1) / tf <= 10.4 * epsilon() / alpha And SectionClass.FTMz_Flange = 0 Then
                            SectionClass.FTMz_Flange = 2
                        End If
                        If (c1) / tf <= 10 * epsilon() / alpha Then
                            classeFTz = 1
                        ElseIf (c1) / tf <= 10.4 * epsilon() / alpha Then
                            classeFTz = 2
                        End If
                        ' The returned class and FTMz_Flange each run their own copy of the psi
                        ' check below, but both use the same inputs and thresholds.
                        If classeFTz <> 1 And classeFTz <> 2 Then
                            'temos n╪< 0 ELU comprimido
                            '3.8 Folded Plates in comrpession
                            'Table 3.4b
                            sigma_cp = -N / A + MzfiEd / Wz
                            sigma_ct = -N / A - MzfiEd / Wz
                            psi_f = sigma_ct / sigma_cp
                            psi_f = 1 - (1 - psi_f) / b * c1
                            ParametersClass.psi_FMz = psi_f
                            If psi_f >= 0 Then
                                classeFTz = 0
                            Else
                                k_sigma = 0.57 - 0.21 * psi_f + 0.07 * psi_f ^ 2
                                ParametersClass.ksigma_FMz = k_sigma
                                ' Example: psi_f = -1 gives k_sigma = 0.85, so the class 3 limit
                                ' is about 18.1*0.922 = 16.7*epsilon.
                                If (c1) / tf <= 18.1 * epsilon() * Sqrt(k_sigma) Then
                                    classeFTz = 3
                                Else
                                    classeFTz = 4
                                End If
                            End If
                        End If

                        ' This repeats the psi and k_sigma calculation for FTMz_Flange alone and
                        ' writes the same psi_FMz and ksigma_FMz values again.
                        If SectionClass.FTMz_Flange <> 1 And SectionClass.FTMz_Flange <> 2 Then
                            '3.8 Folded Plates in comrpession
                            'Table 3.4b
                            sigma_cp = -N / A + MzfiEd / Wz
                            sigma_ct = -N / A - MzfiEd / Wz
                            psi_f = sigma_ct / sigma_cp
                            psi_f = 1 - (1 - psi_f) / b * c1
                            ParametersClass.psi_FMz = psi_f
                            If psi_f >= 0 Then
                                SectionClass.FTMz_Flange = 0
                            Else
                                k_sigma = 0.57 - 0.21 * psi_f + 0.07 * psi_f ^ 2
                                ParametersClass.ksigma_FMz = k_sigma
                                If (c1) / tf <= 18.1 * epsilon() * Sqrt(k_sigma) Then
                                    SectionClass.FTMz_Flange = 3
                                Else
                                    SectionClass.FTMz_Flange = 4
                                End If
                            End If
                        End If
                    Else 'Hot rolled
                        'Flanges
                        '3.8 Folded Plates in comrpession
                        'Table 3.4b
                        SectionClass.FTMz_Flange = 0
                        ' The class 1 and 2 limits of 9 and 9.4 are divided by the clamped alpha,
                        ' so they never fall below 9*epsilon and 9.4*epsilon.
                        If (c1) / tf <= 9 * epsilon() / alpha And SectionClass.FTMz_Flange = 0 Then
                            SectionClass.FTMz_Flange = 1
                        End If
                        If (c1) / tf <= 9.4 * epsilon() / alpha And SectionClass.FTMz_Flange = 0 Then
                            SectionClass.FTMz_Flange = 2
                        End If
                        If (c1) / tf <= 9 * epsilon() / alpha Then
                            classeFTz = 1
                        ElseIf (c1) / tf <= 9.4 * epsilon() / alpha Then
                            classeFTz = 2
                        End If

                        If classeFTz <> 1 And classeFTz <> 2 Then
                            'temos ELU funcionando a compressao
                            sigma_cp = -N / A + MzfiEd / Wz
                            sigma_ct = -N / A - MzfiEd / Wz
                            psi_f = sigma_ct / sigma_cp
                            psi_f = 1 - (1 - psi_f) / b * c1
                            ParametersClass.psi_FMz = psi_f
                            If psi_f >= 0 Then
                                classeFTz = 0
                            Else
                                k_sigma = 0.57 - 0.21 * psi_f + 0.07 * psi_f ^ 2
                                ParametersClass.ksigma_FMz = k_sigma
                                ' Class 3 holds while c1/tf stays within
                                ' 16.7*epsilon*Sqrt(k_sigma); above that the result is 4.
                                If (c1) / tf <= 16.7 * epsilon() * Sqrt(k_sigma) Then
                                    classeFTz = 3
                                Else
                                    classeFTz = 4
                                End If
                            End If
                        End If

                        ' FTMz_Flange is classified again on its own with the same psi_f and 16.7
                        ' limit, so it agrees with the returned class whenever that went past
                        ' class 2.
                        If SectionClass.FTMz_Flange <> 1 And SectionClass.FTMz_Flange <> 2 Then
                            sigma_cp = -N / A + MzfiEd / Wz
                            sigma_ct = -N / A - MzfiEd / Wz
                            psi_f = sigma_ct / sigma_cp
                            psi_f = 1 - (1 - psi_f) / b * c1
                            ParametersClass.psi_FMz = psi_f
                            If psi_f >= 0 Then
                                SectionClass.FTMz_Flange = 0
                            Else
                                k_sigma = 0.57 - 0.21 * psi_f + 0.07 * psi_f ^ 2
                                ParametersClass.ksigma_FMz = k_sigma
                                If (c1) / tf <= 16.7 * epsilon() * Sqrt(k_sigma) Then
                                    SectionClass.FTMz_Flange = 3
                                Else
                                    SectionClass.FTMz_Flange = 4
                                End If
                            End If
                        End If
                    End If
                ' Uses the same h/tw limits scaled by epsilon squared as the carbon rectangular
                ' branch and again writes nothing to SectionClass.
                Case Is = ProfileType.Rectangular
                    'Table 5.6
                    cbar = h
                    t = tw
                    Select Case cbar / t
                        Case Is <= 50 * epsilon() ^ 2
                            classeFTz = 1
                        Case Is <= 70 * epsilon() ^ 2
                            classeFTz = 2
                        Case Is <= 90 * epsilon() ^ 2
                            classeFTz = 3
                        Case Else
                            classeFTz = 4
                    End Select
                Case Else
                    'Table 5.6
                    N = -N
                    t = tw
                    ' c1 is taken from b and cbar from h here, the reverse of the carbon box
                    ' branch, where cbar came from b.
                    c1 = b - t * 2
                    cbar = h - t * 2
                    ' alpha is built on c1 here. Example: c1=200, tw=10, fy20=235 and a negated N
                    ' of 188000 give 0.5 + 188000/1,880,000 = 0.6.
                    alpha = 1 / 2 + N / (4 * c1 * tw * fy20)
                    If alpha > 1 Then alpha = 1
                    ParametersClass.alfa_FMz = alpha
                    SectionClass.FTMz_Flange = 0

                    ' The flange class uses cbar/tf against 25.7, 26.7 and 30.7 times epsilon;
                    ' anything above 30.7 is class 4.
                    If (cbar) / tf <= 25.7 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 1
                    End If
                    If (cbar) / tf <= 26.7 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 2
                    End If
                    If (cbar) / tf <= 30.7 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 3
                    End If
                    If (cbar) / tf > 30.7 * epsilon() And SectionClass.FTMz_Flange = 0 Then
                        SectionClass.FTMz_Flange = 4
                    End If
                    SectionClass.FTMz_Web = 0
                    If alpha > 1 / 2 Then
                        ' Example: alpha = 0.6 gives 13*0.6 - 1 = 6.8, so the class 1 web limit is
                        ' 308/6.8, about 45.3*epsilon.
                        If (c1) / tw <= 308 * epsilon() / (13 * alpha - 1) And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 1
                        End If
                        If (c1) / tw <= 320 * epsilon() / (13 * alpha - 1) And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 2
                        End If
                        If (c1) / tw <= 308 * epsilon() / (13 * alpha - 1) And (cbar) / t <= 25.7 * epsilon() Then
                            classeFTz = 1
                        ElseIf (c1) / tw <= 320 * epsilon() / (13 * alpha - 1) And (cbar) / t <= 26.7 * epsilon() Then
                            classeFTz = 2
                        End If
                    Else
                        ' With alpha at or below one half, the web limits are 28 and 29.1 divided
                        ' by alpha; alpha = 0.5 doubles them to 56 and 58.2 times epsilon.
                        If (c1) / tw <= 28 * epsilon() / alpha And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 1
                        End If
                        If (c1) / tw <= 29.1 * epsilon() / alpha And SectionClass.FTMz_Web = 0 Then
                            SectionClass.FTMz_Web = 2
                        End If

                        If (c1) / tw <= 28 * epsilon() / alpha And (cbar) / t <= 25.7 * epsilon() Then
                            classeFTz = 1
                        ElseIf (c1) / tw <= 29.1 * epsilon() / alpha And (cbar) / t <= 26.7 * epsilon() Then
                            classeFTz = 2
                        End If
                    End If
                    ' Unlike the carbon box branch, no psi_f >= 0 shortcut to 0 exists here, so a
                    ' class 1 or 2 miss always ends as 3 or 4.
                    If classeFTz <> 1 And classeFTz <> 2 Then
                        sigma_cp = N / A + MzfiEd / Wz
                        sigma_ct = N / A - MzfiEd / Wz
                        psi_f = sigma_ct / sigma_cp
                        ParametersClass.psi_FMz = psi_f
                        ' Positive psi_f uses 8.2/(1.05 + psi_f), for example psi_f = 1 gives 4.0.
                        ' Otherwise the quadratic applies, and psi_f = -1 gives 7.81 + 6.29 + 9.78
                        ' = 23.88.
                        If psi_f > 0 Then
                            k_sigma = 8.2 / (1.05 + psi_f)
                        Else
                            k_sigma = 7.81 - 6.29 * psi_f + 9.78 * psi_f ^ 2
                        End If
                        ParametersClass.ksigma_FMz = k_sigma
                        ' Example: k_sigma = 23.88 has a square root of about 4.887, so the web
                        ' passes class 3 up to roughly 74.8*epsilon, provided the flange ratio is
                        ' within 30.7*epsilon.
                        If (c1) / tw <= 15.3 * epsilon() * Sqrt(k_sigma) And (cbar) / t <= 30.7 * epsilon() Then
                            classeFTz = 3
                        Else
                            classeFTz = 4
                        End If
                    End If

                    ' The web is reclassified to 3 or 4 on its own only when it missed class 1 and
                    ' 2, using the same psi_f and k_sigma as above.
                    If SectionClass.FTMz_Web <> 1 And SectionClass.FTMz_Web <> 2 Then
                        sigma_cp = N / A + MzfiEd / Wz
                        sigma_ct = N / A - MzfiEd / Wz
                        psi_f = sigma_ct / sigma_cp
                        ParametersClass.psi_FMz = psi_f
                        If psi_f > 0 Then
                            k_sigma = 8.2 / (1.05 + psi_f)
                        Else
                            k_sigma = 7.81 - 6.29 * psi_f + 9.78 * psi_f ^ 2
                        End If
                        ParametersClass.ksigma_FMz = k_sigma
                        ' The web check here ignores the flange ratio, so FTMz_Web can be 3 while
                        ' the returned class is 4.
                        If (c1) / tw <= 15.3 * epsilon() * Sqrt(k_sigma) Then
                            SectionClass.FTMz_Web = 3
                        Else
                            SectionClass.FTMz_Web = 4
                        End If
                    End If
            End Select
        End If
    End Function

End Class
