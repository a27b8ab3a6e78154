' Grades a steel cross-section for a given N into a number from 1 to 4 by comparing flat-part
' ratios such as c_w / tw against limits that scale with epsilon(). ActualTipoAco picks the set of
' limit constants and [Type] picks how the flat lengths are measured. For every type except Round,
' alfa is computed first and drives the tests for grades 1 and 2; psi is computed only when those
' tests fail, and drives the tests for grades 3 and 4. Along the way alfa_NMy and psi_NMy are
' written to ParametersClass and separate web and flange grades to SectionClass.NMy_Web and
' NMy_Flange, while the combined grade is returned. Aorig and the dimension fields must be set on
' the instance before the call.
Imports System.Math

Partial Public Class clsSection

#Region "Fields"

    'Section Dimensions

    Public Aorig As Double  'Profile's area (cm??) 

    'Unsymmetric Welded-Built Sections

#End Region

#Region "Classes"

#End Region

#Region "Functions"

    'function with x argument designation corresponds to a similar one
    'used for other directions. Used in case is needed a toolbox for the function.

    Public Function classeNMy(ByVal N As Double) As Short
        ' classeNMy starts at 0 as the function's return value, so any path that does not assign 1
        ' or 2 still reaches the later block that assigns 3 or 4. Each path therefore ends with a
        ' value from 1 to 4. The web and flange grades in SectionClass are worked out separately
        ' from this combined result, so the three values can disagree.
        Dim alfa As Double
        Dim psi As Double
        ' Carbono uses one set of limit constants. Every other ActualTipoAco value falls to the
        ' Case Else at the lower branch, which uses smaller constants and a different formula for
        ' grades 3 and 4.
        Select Case ActualTipoAco
            Case enumTiposAco.Carbono
                ' There are four geometry branches: I, Unsymm and Round, plus a Case Else that
                ' catches every remaining ProfileType.
                Select Case [Type]
                    Case ProfileType.I 'I-Section
                        Dim b_flang As Double           'width of any Flange (cm)
                        Dim c_w As Double               'length of straight web (cm)

                        ' Rolled values are computed first and replaced below when the section is
                        ' welded. For example, with b = 20, tw = 1 and r = 1.5, b_flang = 10 - 0.5
                        ' - 1.5 = 8.
                        b_flang = b / 2 - tw / 2 - r
                        ' With h = 40, tf = 1.5 and r = 1.5, c_w = 40 - 3 - 3 = 34. This is the
                        ' web length used in every web ratio of this branch.
                        c_w = h - tf * 2 - r * 2
                        ' Welded sections subtract r * Sqrt(2) instead of r, so both lengths get
                        ' shorter. With r = 1.5 the deduction is about 2.12, and b_flang falls
                        ' from 8 to about 7.38.
                        If Fabrication = ProfileFabrication.Welded Then  'weldada
                            b_flang = b / 2 - tw / 2 - r * Sqrt(2)
                            c_w = h - tf * 2 - r * 2 * Sqrt(2)
                        End If
                        'alfadistance between the centroidal axis of the section
                        alfa = 0.5 + N / (2 * c_w * tw * fy20)
                        ' alfa = 0.5 + N / (2 * c_w * tw * fy20), so N = 0 gives exactly 0.5. With
                        ' c_w = 34, tw = 1 and N / fy20 = 34, alfa = 0.5 + 34 / 68 = 1.0. Only an
                        ' upper cap is applied, which keeps 13 * alfa - 1 at most 12.
                        If alfa > 1 Then alfa = 1
                        ' alfa_NMy is written on every non-Round path, whatever grade results.
                        Me.ParametersClass.alfa_NMy = alfa

                        'Web
                        'Doesn t appear in the text
                        SectionClass.NMy_Web = 0
                        ' The test is strictly greater, so alfa = 0.5 (for instance N = 0) takes
                        ' the Else branch. Inside this branch 13 * alfa - 1 is at least 5.5, so
                        ' the division is never by zero. At alfa = 1 the limits are 396 / 12 = 33
                        ' epsilon() and 456 / 12 = 38 epsilon().
                        If alfa > 0.5 Then
                            ' This first test needs no "= 0" guard because NMy_Web was just reset.
                            ' The later tests carry the guard so that a lower grade already set is
                            ' not raised.
                            If c_w / tw <= 396 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                            If c_w / tw <= 456 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        Else
                            ' At alfa = 0.5 these limits become 36 / 0.5 = 72 epsilon() and 41.5 /
                            ' 0.5 = 83 epsilon(). If no test passes, NMy_Web stays 0 until the
                            ' web-only block below sets 3 or 4.
                            If c_w / tw <= 36 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                            If c_w / tw <= 41.5 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        End If
                        'Flange
                        SectionClass.NMy_Flange = 0
                        ' The "= 0" guard means the first threshold met sets the grade. Because
                        ' the thresholds rise (9, 10, 14), the smallest qualifying grade wins.
                        If b_flang / tf <= 9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                        If b_flang / tf <= 10 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                        If b_flang / tf <= 14 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                        ' The final test is the complement of the 14 epsilon() test, so NMy_Flange
                        ' always ends between 1 and 4.
                        If b_flang / tf > 14 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                        ' Grade 1 or 2 needs both the web and the flange inside the limits of that
                        ' same grade. A section with a grade-1 web and a grade-3 flange gets
                        ' neither, and goes on to the psi tests.
                        If alfa > 0.5 Then
                            If c_w / tw <= 396 * epsilon() / (13 * alfa - 1) And b_flang / tf <= 9 * epsilon() Then
                                classeNMy = 1
                            ElseIf c_w / tw <= 456 * epsilon() / (13 * alfa - 1) And b_flang / tf <= 10 * epsilon() Then
                                classeNMy = 2
                            End If
                        Else
                            If c_w / tw <= 36 * epsilon() / alfa And b_flang / tf <= 9 * epsilon() Then
                                classeNMy = 1
                            ElseIf c_w / tw <= 41.5 * epsilon() / alfa And b_flang / tf <= 10 * epsilon() Then
                                classeNMy = 2
                            End If
                        End If

                        ' This block also runs when classeNMy is still at its default of 0, which
                        ' is how grades 3 and 4 get assigned.
                        If Not (classeNMy = 1 Or classeNMy = 2) Then
                            ' psi = 2 * N / (Aorig * fy20) - 1. N = 0 gives psi = -1, N = Aorig *
                            ' fy20 / 2 gives 0, and N = Aorig * fy20 gives 1.
                            psi = 2 * N / (Me.Aorig * fy20) - 1
                            Me.ParametersClass.psi_NMy = psi

                            ' For psi above -1 the web limit is 42 epsilon() / (0.67 + 0.33 *
                            ' psi). That gives 42 epsilon() at psi = 1 and about 62.7 epsilon() at
                            ' psi = 0. For psi at or below -1, Sqrt(-psi) is real, and psi = -1
                            ' gives 62 * 2 * 1 = 124 epsilon().
                            If psi > -1 Then
                                ' Grade 3 also needs the flange within 14 epsilon(). Otherwise the
                                ' result is 4, even when the web alone would pass.
                                If c_w / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) And b_flang / tf <= 14 * epsilon() Then
                                    classeNMy = 3
                                Else
                                    classeNMy = 4
                                End If
                            ElseIf c_w / tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) And b_flang / tf <= 14 * epsilon() Then
                                classeNMy = 3
                            Else
                                classeNMy = 4
                            End If
                        End If
                        ' This block repeats the psi calculation without the flange condition, so
                        ' NMy_Web reflects the web alone. It rewrites psi_NMy with the same value
                        ' the block above produced.
                        If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                            psi = 2 * N / (Me.Aorig * fy20) - 1
                            Me.ParametersClass.psi_NMy = psi

                            If psi > -1 Then
                                If c_w / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) Then
                                    SectionClass.NMy_Web = 3
                                Else
                                    SectionClass.NMy_Web = 4
                                End If
                            ElseIf c_w / tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) Then
                                SectionClass.NMy_Web = 3
                            Else
                                SectionClass.NMy_Web = 4
                            End If

                        End If

                    ' In the unsymmetric branch only the b1/t1 flange is checked, while b2 and t2
                    ' enter only through alfa.
                    Case ProfileType.Unsymm  'Unsymmetric Welded Sections
                        'ZgsecI =dist. from elast. centroid (calc. of elastic normal stress) and gross section y-c.g.
                        'beta = ratio between the radius of gyration of the tension flange and the radius of gyeration of the compression flange.
                        'zgg = distance between b1and b2. zgg< 0 if flange zone 1 ( see fig4.5)
                        r1 = r
                        ' r1 and r2 are not declared in this method, so these writes change state
                        ' outside it that lasts after the call. Both are set to r before the
                        ' lengths below are computed.
                        r2 = r

                        Dim bb_flang As Double  'width of zone 1 flange
                        Dim hc_w As Double      'clear depth of web

                        ' bb_flang = b1 / 2 - tw / 2 - r1. This is the only flange length tested
                        ' in this branch.
                        bb_flang = b1 / 2 - tw / 2 - r1
                        ' hc_w takes away both t1 and t2 as well as r1 and r2 from h.
                        hc_w = h - t1 - t2 - r1 - r2
                        If Fabrication = ProfileFabrication.Welded Then
                            bb_flang = b1 / 2 - tw / 2 - r1 * Sqrt(2)
                            ' Since r1 and r2 were both just set to r, subtracting r1 * Sqrt(2)
                            ' twice gives the same result as subtracting r1 * Sqrt(2) and r2 *
                            ' Sqrt(2).
                            hc_w = h - t1 - t2 - r1 * Sqrt(2) - r1 * Sqrt(2)
                        End If

                        alfa = 1 / (2 * tw * hc_w) * (N / fy20 + b2 * t2 - b1 * t1 + tw * hc_w) 'an effective value cannot exceed 1

                        ' Only values above 1 are clipped. Values at or below 0.5 go to the Else
                        ' branch of the web tests.
                        If alfa > 1 Then alfa = 1
                        Me.ParametersClass.alfa_NMy = alfa
                        'Web
                        SectionClass.NMy_Web = 0
                        If alfa > 0.5 Then
                            If hc_w / tw <= 396 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                            If hc_w / tw <= 456 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        Else
                            If hc_w / tw <= 36 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                            If hc_w / tw <= 41.5 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        End If

                        'Flange
                        SectionClass.NMy_Flange = 0
                        If bb_flang / t1 <= 9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                        If bb_flang / t1 <= 10 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                        If bb_flang / t1 <= 14 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                        If bb_flang / t1 > 14 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                        If alfa > 0.5 Then
                            If hc_w / tw <= 396 * epsilon() / (13 * alfa - 1) And bb_flang / t1 <= 9 * epsilon() Then
                                classeNMy = 1
                            ElseIf hc_w / tw <= 456 * epsilon() / (13 * alfa - 1) And bb_flang / t1 <= 10 * epsilon() Then
                                classeNMy = 2
                            End If
                        Else
                            If hc_w / tw <= 36 * epsilon() / alfa And bb_flang / t1 <= 9 * epsilon() Then
                                classeNMy = 1
                            ElseIf hc_w / tw <= 41.5 * epsilon() / alfa And bb_flang / t1 <= 10 * epsilon() Then
                                classeNMy = 2
                            End If
                        End If

                        ' In this branch psi comes from zgg and h instead of the 2 * N / (Aorig *
                        ' fy20) - 1 used for symmetric shapes.
                        If Not (classeNMy = 1 Or classeNMy = 2) Then
                            ' This simplifies to (N * h / (Aorig * fy20) - zgg) / (h - zgg). With
                            ' zgg = 0, psi = N / (Aorig * fy20), so N = 0 gives psi = 0 and a web
                            ' limit of about 62.7 epsilon().
                            psi = N / (Me.Aorig * fy20) * (1 + zgg / (h - zgg)) - (zgg) / (h - zgg)
                            Me.ParametersClass.psi_NMy = psi

                            If psi > -1 Then
                                If hc_w / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) And bb_flang / t1 <= 14 * epsilon() Then
                                    classeNMy = 3
                                Else
                                    classeNMy = 4
                                End If
                            ElseIf hc_w / tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) And bb_flang / t1 <= 14 * epsilon() Then
                                classeNMy = 3
                            Else
                                classeNMy = 4
                            End If
                        End If

                        ' The web-only grade uses the same zgg-based psi and ignores the flange.
                        ' Its write to psi_NMy is the last one made.
                        If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                            psi = N / (Me.Aorig * fy20) * (1 + zgg / (h - zgg)) - (zgg) / (h - zgg)
                            Me.ParametersClass.psi_NMy = psi

                            If psi > -1 Then
                                If hc_w / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) Then
                                    SectionClass.NMy_Web = 3
                                Else
                                    SectionClass.NMy_Web = 4
                                End If
                            ElseIf hc_w / tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) Then
                                SectionClass.NMy_Web = 3
                            Else
                                SectionClass.NMy_Web = 4
                            End If
                        End If

                    ' The Round branch grades on a single ratio and writes nothing to SectionClass
                    ' or ParametersClass, so those keep whatever values an earlier call left.
                    Case ProfileType.Round 'Circular hollow sections
                        'this could be extended also to hexagonal and elliptical hollow sections. O veio contem ponto relativo a estes perfis!!!
                        Dim d_w As Double       'diameter (overall external for welded cross-sections or average diameter forformed cross-sections)
                        Dim t_tube As Double    'tube s thickness

                        ' d_w and t_tube are plain copies of h and tw, so the ratio tested is h /
                        ' tw.
                        d_w = h
                        t_tube = tw

                        ' The limits scale with the square of epsilon(), and the first one met
                        ' wins. If epsilon() returned 1, h / tw = 60 would fail 50, pass 70 and
                        ' give grade 2.
                        If d_w / t_tube <= 50 * Math.Pow(epsilon(), 2) Then
                            classeNMy = 1
                        ElseIf d_w / t_tube <= 70 * Pow(epsilon(), 2) Then
                            classeNMy = 2
                        ElseIf d_w / t_tube <= 90 * Pow(epsilon(), 2) Then
                            classeNMy = 3
                        Else
                            classeNMy = 4
                        End If

                    ' This Case Else receives every ProfileType not matched above, not only the
                    ' square and rectangular shapes its comment names.
                    Case Else 'Square or rectangular hereespecial profiles

                        Dim Tinternal As Double      'flange thickness (as assumed in classification in Table 5.2, Sheet 2)
                        Dim c_q_w As Double          'c is flat part of the width
                        Dim c_q_f As Double          'c is flat part of the width

                        ' Only a user-defined section with r = 0 takes 2 * tw off each dimension;
                        ' all others take 3 * tw. With h = 20 and tw = 1, c_q_w is 18 in the first
                        ' case and 17 in the second.
                        If r = 0 And UserDefined = True Then
                            Tinternal = tw
                            c_q_w = h - Tinternal * 2
                            c_q_f = b - Tinternal * 2
                        Else
                            ' Tinternal equals tw in both cases. The combined flange ratio below
                            ' therefore divides by tw even though the per-part flange ratio
                            ' divides by tf.
                            Tinternal = tw
                            c_q_w = h - Tinternal * 3
                            c_q_f = b - Tinternal * 3
                        End If

                        alfa = 0.5 + N / (4 * c_q_w * tw * fy20)     'slide 138

                        If alfa > 1 Then alfa = 1
                        Me.ParametersClass.alfa_NMy = alfa

                        'Web
                        SectionClass.NMy_Web = 0
                        If alfa > 0.5 Then
                            If c_q_w / tw <= 396 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                            If c_q_w / tw <= 456 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        Else
                            If c_q_w / tw <= 36 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                            If c_q_w / tw <= 41.5 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        End If

                        'Flange
                        SectionClass.NMy_Flange = 0
                        ' The per-part flange grade uses c_q_f / tf against 33, 38 and 42
                        ' epsilon(), and the last test makes sure a grade is always set.
                        If c_q_f / tf <= 33 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                        If c_q_f / tf <= 38 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                        If c_q_f / tf <= 42 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                        If c_q_f / tf > 42 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                        ' The combined grade divides c_q_f by Tinternal (tw), not tf. When tf
                        ' differs from tw, NMy_Flange and classeNMy can therefore reflect
                        ' different flange ratios.
                        If alfa > 0.5 Then
                            If c_q_w / tw <= 396 * epsilon() / (13 * alfa - 1) And c_q_f / Tinternal <= 33 * epsilon() Then
                                classeNMy = 1
                            ElseIf c_q_w / tw <= 456 * epsilon() / (13 * alfa - 1) And c_q_f / Tinternal <= 38 * epsilon() Then
                                classeNMy = 2
                            End If
                        Else
                            If c_q_w / tw <= 36 * epsilon() / alfa And c_q_f / Tinternal <= 33 * epsilon() Then
                                classeNMy = 1
                            ElseIf c_q_w / tw <= 41.5 * epsilon() / alfa And c_q_f / Tinternal <= 38 * epsilon() Then
                                classeNMy = 2
                            End If
                        End If

                        ' psi uses the symmetric formula. Grade 3 here needs the flat flange
                        ' within 42 epsilon() measured against Tinternal.
                        If Not (classeNMy = 1 Or classeNMy = 2) Then
                            psi = 2 * N / (Me.Aorig * fy20) - 1
                            Me.ParametersClass.psi_NMy = psi
                            If psi > -1 Then
                                If c_q_w / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) And c_q_f / Tinternal <= 42 * epsilon() Then
                                    classeNMy = 3
                                Else
                                    classeNMy = 4
                                End If
                            ElseIf c_q_w / tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) And c_q_f / Tinternal <= 42 * epsilon() Then
                                classeNMy = 3
                            Else
                                classeNMy = 4
                            End If
                        End If

                        ' The web-only grade repeats the psi tests without the flange condition
                        ' and overwrites psi_NMy with the same value.
                        If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                            psi = 2 * N / (Me.Aorig * fy20) - 1
                            Me.ParametersClass.psi_NMy = psi

                            If psi > -1 Then
                                If c_q_w / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) Then
                                    SectionClass.NMy_Web = 3
                                Else
                                    SectionClass.NMy_Web = 4
                                End If
                            ElseIf c_q_w / tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) Then
                                SectionClass.NMy_Web = 3
                            Else
                                SectionClass.NMy_Web = 4
                            End If
                        End If
                End Select
            ' This branch covers every ActualTipoAco other than Carbono. Its grade 3 and 4 web
            ' tests use lambda_p or rK_sigma under a square root instead of the 0.67 + 0.33 * psi
            ' formula.
            Case Else
                Select Case [Type]
                    Case ProfileType.I
                        Dim b_flang As Double           'width of any Flange (cm)
                        Dim c_w As Double               'length of straight web (cm)

                        b_flang = b / 2 - tw / 2 - r
                        c_w = h - tf * 2 - r * 2

                        If Fabrication = ProfileFabrication.Welded Then  'weldada
                            b_flang = b / 2 - tw / 2 - r * Sqrt(2)
                            c_w = h - tf * 2 - r * 2 * Sqrt(2)
                        End If

                        alfa = 0.5 + N / (2 * c_w * tw * fy20)
                        If alfa > 1 Then alfa = 1
                        Me.ParametersClass.alfa_NMy = alfa

                        ' Both sub-branches use identical web limits (308, 320, 28, 29.1). They
                        ' differ only in flange thresholds (10, 10.4, 11.9 here against 9, 9.4, 11
                        ' below) and in psi > 0 against psi >= 0 for the combined grade.
                        If ActualTipoAco = enumTiposAco.InoxidavelCold Then

                            'Web
                            SectionClass.NMy_Web = 0
                            ' At alfa = 1 the limits are 308 / 12, about 25.7 epsilon(), and 320 /
                            ' 12, about 26.7 epsilon(). At alfa = 0.5 the Else branch gives 56 and
                            ' 58.2 epsilon().
                            If alfa > 0.5 Then
                                If c_w / tw <= 308 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                                If c_w / tw <= 320 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            Else
                                If c_w / tw <= 28 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                                If c_w / tw <= 29.1 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            End If
                            'Flange
                            SectionClass.NMy_Flange = 0
                            ' The flange ladder uses rising thresholds with the "= 0" guard, so
                            ' the smallest qualifying grade wins and the last test catches
                            ' everything above 11.9 epsilon().
                            If b_flang / tf <= 10 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                            If b_flang / tf <= 10.4 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                            If b_flang / tf <= 11.9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                            If b_flang / tf > 11.9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                            ' Grades 1 and 2 need web and flange to pass together, exactly as in
                            ' the carbon branches.
                            If alfa > 0.5 Then
                                If c_w / tw <= 308 * epsilon() / (13 * alfa - 1) And b_flang / tf <= 10 * epsilon() Then
                                    classeNMy = 1
                                ElseIf c_w / tw <= 320 * epsilon() / (13 * alfa - 1) And b_flang / tf <= 10.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            Else
                                If c_w / tw <= 28 * epsilon() / alfa And b_flang / tf <= 10 * epsilon() Then
                                    classeNMy = 1
                                ElseIf c_w / tw <= 29.1 * epsilon() / alfa And b_flang / tf <= 10.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            End If

                            ' psi uses 2 * N / (Aorig * fy20) - 1, so N = 0 gives -1 and sends the
                            ' test to the rK_sigma branch.
                            If Not (classeNMy = 1 Or classeNMy = 2) Then
                                psi = 2 * N / (Me.Aorig * fy20) - 1
                                Me.ParametersClass.psi_NMy = psi

                                ' lambda_p is used only for psi > 0, where 1.05 + psi is above
                                ' 1.05, so the division is safe. psi = 1 gives 8.2 / 2.05 = 4,
                                ' Sqrt = 2, and a web limit of 30.6 epsilon().
                                If psi > 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)

                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) And b_flang / tf <= 11.9 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If

                                Else
                                    Dim rK_sigma As Double
                                    ' For psi at or below 0 every term is non-negative, so
                                    ' rK_sigma is at least 7.81 and Sqrt is real. psi = 0 gives a
                                    ' limit of about 42.8 epsilon(); psi = -1 gives rK_sigma =
                                    ' 23.88 and about 74.8 epsilon().
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)

                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) And b_flang / tf <= 11.9 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If
                                End If
                            End If
                            ' The web-only grade uses the same split at psi > 0 without the flange
                            ' test.
                            If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                                psi = 2 * N / (Me.Aorig * fy20) - 1
                                Me.ParametersClass.psi_NMy = psi

                                ' For the web-only grade a psi of exactly 0 goes to rK_sigma,
                                ' giving about 42.8 epsilon().
                                If psi > 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)

                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If

                                Else
                                    Dim rK_sigma As Double
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)

                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If
                                End If
                            End If
                        Else
                            'Web
                            'Doesn t appear in the text
                            SectionClass.NMy_Web = 0
                            ' The web ladder here is identical to the InoxidavelCold branch above.
                            If alfa > 0.5 Then
                                If c_w / tw <= 308 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                                If c_w / tw <= 320 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            Else
                                If c_w / tw <= 28 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                                If c_w / tw <= 29.1 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            End If
                            'Flange
                            SectionClass.NMy_Flange = 0
                            ' The flange thresholds for this steel group are 9, 9.4 and 11
                            ' epsilon().
                            If b_flang / tf <= 9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                            If b_flang / tf <= 9.4 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                            If b_flang / tf <= 11 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                            If b_flang / tf > 11 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                            ' Grades 1 and 2 again need both parts to pass the same grade.
                            If alfa > 0.5 Then
                                If c_w / tw <= 308 * epsilon() / (13 * alfa - 1) And b_flang / tf <= 9 * epsilon() Then
                                    classeNMy = 1
                                ElseIf c_w / tw <= 320 * epsilon() / (13 * alfa - 1) And b_flang / tf <= 9.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            Else
                                If c_w / tw <= 28 * epsilon() / alfa And b_flang / tf <= 9 * epsilon() Then
                                    classeNMy = 1
                                ElseIf c_w / tw <= 29.1 * epsilon() / alfa And b_flang / tf <= 9.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            End If

                            ' psi uses the symmetric formula, written to psi_NMy before the grade
                            ' 3 or 4 choice.
                            If Not (classeNMy = 1 Or classeNMy = 2) Then
                                psi = 2 * N / (Me.Aorig * fy20) - 1
                                Me.ParametersClass.psi_NMy = psi

                                ' Here psi = 0 takes the lambda_p branch. 8.2 / 1.05 is about
                                ' 7.810, almost exactly the 7.81 that rK_sigma gives at psi = 0,
                                ' so the web limit at the boundary is about 42.8 epsilon() either
                                ' way.
                                If psi >= 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)
                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) And b_flang / tf <= 11 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If
                                Else
                                    Dim rK_sigma As Double
                                    ' As above, rK_sigma is at least 7.81 for psi below 0, so the
                                    ' square root is always real.
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)
                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) And b_flang / tf <= 11 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If
                                End If
                            End If

                            ' The web-only grade splits at psi > 0 while the combined grade above
                            ' uses psi >= 0. At psi = 0 both give nearly the same limit.
                            If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                                psi = 2 * N / (Me.Aorig * fy20) - 1
                                Me.ParametersClass.psi_NMy = psi

                                If psi > 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)

                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If
                                Else
                                    Dim rK_sigma As Double
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)
                                    If c_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If
                                End If

                            End If
                        End If
                    ' The unsymmetric non-carbon branch computes lengths and alfa as in the carbon
                    ' Unsymm branch and then applies the non-carbon limits.
                    Case ProfileType.Unsymm  'Unsymmetric Welded Sections 
                        'ZgsecI =dist. from elast. centroid (calc. of elastic normal stress) and gross section y-c.g.
                        'beta = ratio between the radius of gyration of the tension flange and the radius of gyeration of the compression flange.
                        'zgg = distance between b1and b2. zgg< 0 if flange zone 1 ( see fig4.5)
                        r1 = r
                        ' As in the carbon branch, r1 and r2 are set to r on state outside this
                        ' method before hc_w is computed.
                        r2 = r
                        Dim bb_flang As Double  'width of zone 1 flange
                        Dim hc_w As Double      'clear depth of web 

                        ' Only the b1/t1 flange is graded, and b2 and t2 affect the grade only
                        ' through alfa.
                        bb_flang = b1 / 2 - tw / 2 - r1
                        ' hc_w takes away t1, t2, r1 and r2 from h, and the welded override below
                        ' replaces r1 and r2 with r1 * Sqrt(2).
                        hc_w = h - t1 - t2 - r1 - r2
                        If Fabrication = ProfileFabrication.Welded Then  'weldada
                            bb_flang = b1 / 2 - tw / 2 - r1 * Sqrt(2)
                            hc_w = h - t1 - t2 - r1 * Sqrt(2) - r1 * Sqrt(2)
                        End If

                        ' This is the same alfa as the carbon Unsymm branch. With tw = 1, hc_w =
                        ' 30, b2 * t2 - b1 * t1 = 6 and N = 0 it gives 0.6.
                        alfa = 1 / (2 * tw * hc_w) * (N / fy20 + b2 * t2 - b1 * t1 + tw * hc_w) 'an effective value cannot exceed 1

                        If alfa > 1 Then alfa = 1
                        Me.ParametersClass.alfa_NMy = alfa

                        ' The InoxidavelCold and other sub-branches share web limits and differ
                        ' only in the flange thresholds and in the psi boundary of the combined
                        ' grade.
                        If ActualTipoAco = enumTiposAco.InoxidavelCold Then

                            'Web
                            SectionClass.NMy_Web = 0
                            ' The web ladder uses 308 and 320 over 13 * alfa - 1 when alfa is
                            ' above 0.5, and 28 and 29.1 over alfa otherwise.
                            If alfa > 0.5 Then
                                If hc_w / tw <= 308 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                                If hc_w / tw <= 320 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            Else
                                If hc_w / tw <= 28 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                                If hc_w / tw <= 29.1 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            End If

                            'Flange
                            SectionClass.NMy_Flange = 0
                            ' The flange grade uses bb_flang / t1 against 10, 10.4 and 11.9
                            ' epsilon().
                            If bb_flang / t1 <= 10 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                            If bb_flang / t1 <= 10.4 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                            If bb_flang / t1 <= 11.9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                            If bb_flang / t1 > 11.9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                            ' Grades 1 and 2 need hc_w / tw and bb_flang / t1 to meet the same
                            ' grade's limits.
                            If alfa > 0.5 Then
                                If hc_w / tw <= 308 * epsilon() / (13 * alfa - 1) And bb_flang / t1 <= 10 * epsilon() Then
                                    classeNMy = 1
                                ElseIf hc_w / tw <= 320 * epsilon() / (13 * alfa - 1) And bb_flang / t1 <= 10.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            Else
                                If hc_w / tw <= 28 * epsilon() / alfa And bb_flang / t1 <= 10 * epsilon() Then
                                    classeNMy = 1
                                ElseIf hc_w / tw <= 29.1 * epsilon() / alfa And bb_flang / t1 <= 10.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            End If

                            ' psi uses the zgg-based formula, so zgg = 0 with N = 0 gives psi = 0.
                            If Not (classeNMy = 1 Or classeNMy = 2) Then
                                psi = N / (Me.Aorig * fy20) * (1 + zgg / (h - zgg)) - (zgg) / (h - zgg)
                                Me.ParametersClass.psi_NMy = psi

                                ' psi = 0 fails this strict test and goes to rK_sigma, giving a
                                ' limit of about 42.8 epsilon().
                                If psi > 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) And bb_flang / t1 <= 11.9 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If

                                Else
                                    Dim rK_sigma As Double
                                    ' rK_sigma is at least 7.81 for psi at or below 0, so Sqrt
                                    ' never receives a negative value.
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) And bb_flang / t1 <= 11.9 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If
                                End If

                            End If
                            ' The web-only grade ignores bb_flang / t1 entirely, so NMy_Web can be
                            ' 3 while classeNMy is 4 because of the flange.
                            If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                                ' This web psi uses the same formula as classeNMy above. When both
                                ' blocks run, this later write is the psi_NMy that remains.
                                psi = N / (Me.Aorig * fy20) * (1 + zgg / (h - zgg)) - (zgg) / (h - zgg)
                                Me.ParametersClass.psi_NMy = psi

                                ' The split at psi > 0 matches the combined grade of this
                                ' sub-branch.
                                If psi > 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If
                                Else
                                    Dim rK_sigma As Double
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If
                                End If

                            End If

                        Else
                            'Web
                            SectionClass.NMy_Web = 0
                            ' These web limits are identical to the InoxidavelCold sub-branch
                            ' above.
                            If alfa > 0.5 Then
                                If hc_w / tw <= 308 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                                If hc_w / tw <= 320 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            Else
                                If hc_w / tw <= 28 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                                If hc_w / tw <= 29.1 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                            End If

                            'Flange
                            SectionClass.NMy_Flange = 0
                            ' The flange thresholds here are 9, 9.4 and 11 epsilon() on bb_flang /
                            ' t1.
                            If bb_flang / t1 <= 9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                            If bb_flang / t1 <= 9.4 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                            If bb_flang / t1 <= 11 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                            If bb_flang / t1 > 11 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                            ' Grades 1 and 2 need both parts to pass together, as in every
                            ' non-Round branch.
                            If alfa > 0.5 Then
                                If hc_w / tw <= 308 * epsilon() / (13 * alfa - 1) And bb_flang / t1 <= 9 * epsilon() Then
                                    classeNMy = 1
                                ElseIf hc_w / tw <= 320 * epsilon() / (13 * alfa - 1) And bb_flang / t1 <= 9.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            Else
                                If hc_w / tw <= 28 * epsilon() / alfa And bb_flang / t1 <= 9 * epsilon() Then
                                    classeNMy = 1
                                ElseIf hc_w / tw <= 29.1 * epsilon() / alfa And bb_flang / t1 <= 9.4 * epsilon() Then
                                    classeNMy = 2
                                End If
                            End If

                            ' psi is the zgg-based value, written to psi_NMy whenever this block
                            ' runs.
                            If Not (classeNMy = 1 Or classeNMy = 2) Then
                                psi = N / (Me.Aorig * fy20) * (1 + zgg / (h - zgg)) - (zgg) / (h - zgg)
                                Me.ParametersClass.psi_NMy = psi

                                ' This sub-branch sends psi = 0 to lambda_p (about 7.810) where
                                ' the Cold sub-branch sends it to rK_sigma (7.81). The resulting
                                ' limits differ by a negligible amount.
                                If psi >= 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) And bb_flang / t1 <= 11 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If
                                Else
                                    Dim rK_sigma As Double
                                    ' psi is negative here, so -6.29 * psi and 9.78 * psi squared
                                    ' both add to 7.81.
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) And bb_flang / t1 <= 11 * epsilon() Then
                                        classeNMy = 3
                                    Else
                                        classeNMy = 4
                                    End If

                                End If
                            End If

                            ' The web-only grade uses the strict psi > 0 split, unlike the psi >=
                            ' 0 of the combined grade just above.
                            If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                                ' Same as the InoxidavelCold branch: psi here uses the formula of
                                ' classeNMy above, including N. When both blocks run, this value overwrites psi_NMy.
                                psi = N / (Me.Aorig * fy20) * (1 + zgg / (h - zgg)) - (zgg) / (h - zgg)
                                Me.ParametersClass.psi_NMy = psi

                                ' A psi of exactly 0 goes to rK_sigma here, giving about 42.8
                                ' epsilon().
                                If psi > 0 Then
                                    Dim lambda_p As Double
                                    'the reduction factor rho for compressión (not usefull here)
                                    lambda_p = 8.2 / (1.05 + psi)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If
                                Else
                                    Dim rK_sigma As Double
                                    rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)
                                    If hc_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) Then
                                        SectionClass.NMy_Web = 3
                                    Else
                                        SectionClass.NMy_Web = 4
                                    End If
                                End If

                            End If

                        End If
                    ' Non-carbon round sections use the same 50, 70 and 90 times epsilon() squared
                    ' limits as carbon, and ActualTipoAco has no further effect.
                    Case ProfileType.Round 'Circular hollow sections
                        'this could be extended also to hexagonal and elliptical hollow sections. O veio contem ponto relativo a estes perfis!!!
                        Dim d_w As Double       'diameter (overall external for welded cross-sections or average diameter forformed cross-sections)
                        Dim t_tube As Double    'tube s thickness

                        d_w = h
                        t_tube = tw

                        ' The first limit met wins. This branch also leaves SectionClass and
                        ' ParametersClass untouched.
                        If d_w / t_tube <= 50 * Pow(epsilon(), 2) Then
                            classeNMy = 1
                        ElseIf d_w / t_tube <= 70 * Pow(epsilon(), 2) Then
                            classeNMy = 2
                        ElseIf d_w / t_tube <= 90 * Pow(epsilon(), 2) Then
                            classeNMy = 3
                        Else
                            classeNMy = 4
                        End If

                    ' Every remaining ProfileType reaches this branch, with no split on
                    ' InoxidavelCold.
                    Case Else 'Square or rectangular hereespecial profiles
                        Dim Tinternal As Double      'flange thickness (as assumed in classification in Table 5.2, Sheet 2)
                        Dim c_q_w As Double          'c is flat part of the width
                        Dim c_q_f As Double          'c is flat part of the width

                        ' Tinternal is tw, so the combined flange ratio divides by tw while
                        ' NMy_Flange below divides by tf.
                        Tinternal = tw

                        ' Unlike the carbon branch, 2 * tw is always taken off, whatever r or
                        ' UserDefined hold. With h = 20 and tw = 1, c_q_w = 18.
                        c_q_w = h - Tinternal * 2
                        c_q_f = b - Tinternal * 2

                        ' alfa uses 4 in the denominator, as in the carbon box branch. With c_q_w
                        ' = 18, tw = 1 and N / fy20 = 18, alfa = 0.5 + 18 / 72 = 0.75.
                        alfa = 0.5 + N / (4 * c_q_w * tw * fy20)     'slide 138

                        If alfa > 1 Then alfa = 1
                        Me.ParametersClass.alfa_NMy = alfa

                        'Web
                        SectionClass.NMy_Web = 0
                        ' At alfa = 0.75 the grade-1 web limit is 308 / 8.75, about 35.2
                        ' epsilon().
                        If alfa > 0.5 Then
                            If c_q_w / tw <= 308 * epsilon() / (13 * alfa - 1) Then SectionClass.NMy_Web = 1
                            If c_q_w / tw <= 320 * epsilon() / (13 * alfa - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        Else
                            If c_q_w / tw <= 28 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                            If c_q_w / tw <= 29.1 * epsilon() / alfa And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                        End If

                        'Flange
                        SectionClass.NMy_Flange = 0
                        ' The per-part flange thresholds are 25.7, 26.7 and 30.7 epsilon() on
                        ' c_q_f / tf, and the last test catches everything above.
                        If c_q_f / tf <= 25.7 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                        If c_q_f / tf <= 26.7 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                        If c_q_f / tf <= 30.7 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                        If c_q_f / tf > 30.7 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                        ' The combined grade uses the same thresholds but on c_q_f / Tinternal,
                        ' which equals c_q_f / tw.
                        If alfa > 0.5 Then
                            If c_q_w / tw <= 308 * epsilon() / (13 * alfa - 1) And c_q_f / Tinternal <= 25.7 * epsilon() Then
                                classeNMy = 1
                            ElseIf c_q_w / tw <= 320 * epsilon() / (13 * alfa - 1) And c_q_f / Tinternal <= 26.7 * epsilon() Then
                                classeNMy = 2
                            End If
                        Else
                            If c_q_w / tw <= 28 * epsilon() / alfa And c_q_f / Tinternal <= 25.7 * epsilon() Then
                                classeNMy = 1
                            ElseIf c_q_w / tw <= 29.1 * epsilon() / alfa And c_q_f / Tinternal <= 26.7 * epsilon() Then
                                classeNMy = 2
                            End If
                        End If

                        ' psi uses the symmetric formula, so N = 0 gives -1.
                        If Not (classeNMy = 1 Or classeNMy = 2) Then
                            psi = 2 * N / (Me.Aorig * fy20) - 1
                            Me.ParametersClass.psi_NMy = psi

                            ' psi above 0 uses lambda_p. psi = 1 gives a web limit of 30.6
                            ' epsilon(), and grade 3 also needs c_q_f / Tinternal within 30.7
                            ' epsilon().
                            If psi > 0 Then
                                Dim lambda_p As Double
                                'the reduction factor rho for compressión (not usefull here)
                                lambda_p = 8.2 / (1.05 + psi)

                                If c_q_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) And c_q_f / Tinternal <= 30.7 * epsilon() Then
                                    classeNMy = 3
                                Else
                                    classeNMy = 4
                                End If
                            Else
                                Dim rK_sigma As Double
                                ' For psi = -1, rK_sigma = 23.88, and the web limit is about 74.8
                                ' epsilon().
                                rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)

                                If c_q_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) And c_q_f / Tinternal <= 30.7 * epsilon() Then
                                    classeNMy = 3
                                Else
                                    classeNMy = 4
                                End If
                            End If
                        End If

                        ' The web-only grade repeats the psi tests without the flange condition
                        ' and overwrites psi_NMy with the same value.
                        If Not (SectionClass.NMy_Web = 1 Or SectionClass.NMy_Web = 2) Then
                            psi = 2 * N / (Me.Aorig * fy20) - 1
                            Me.ParametersClass.psi_NMy = psi

                            ' A psi of exactly 0 goes to the rK_sigma branch, giving about 42.8
                            ' epsilon().
                            If psi > 0 Then
                                Dim lambda_p As Double
                                'the reduction factor rho for compressión (not usefull here)
                                lambda_p = 8.2 / (1.05 + psi)

                                If c_q_w / tw <= 15.3 * epsilon() * Sqrt(lambda_p) Then
                                    SectionClass.NMy_Web = 3
                                Else
                                    SectionClass.NMy_Web = 4
                                End If

                            Else
                                Dim rK_sigma As Double
                                ' rK_sigma stays at or above 7.81 for psi at or below 0, so the
                                ' square root below is always real.
                                rK_sigma = 7.81 - 6.29 * psi + 9.78 * Pow(psi, 2)

                                If c_q_w / tw <= 15.3 * epsilon() * Sqrt(rK_sigma) Then
                                    SectionClass.NMy_Web = 3
                                Else
                                    SectionClass.NMy_Web = 4
                                End If
                            End If
                        End If
                End Select
        End Select
    End Function

#End Region

End Class
