' Grades a steel section into classes 1 to 4 under the axial force N combined with the moment
' MyfiEd. It grades the web and the flange separately and returns a class for the whole section.
' It first splits on ActualTipoAco (Carbono versus every other steel type), then on Me.Type (IPE,
' UPN, HR, and one shared branch for all remaining types). Each branch derives ratios from the
' profile dimensions and tests them against class 1 and 2 limits driven by psi; only parts not yet
' in class 1 or 2 go on to the class 3 and 4 limits driven by aux. Results also go to
' SectionClass.FTMy_Web, SectionClass.FTMy_Flange, ParametersClass.alfa_FMy and
' ParametersClass.psi_FMy, which callers read after the call.
Imports System.Math

Partial Public Class clsSection
    ''' <summary>
    ''' Returns the section class 1 to 4, or 0 when the IPE or remaining-type branches find aux
    ''' &gt;= 0 for a section outside class 1 and 2; the UPN and HR branches always end with a value
    ''' from 1 to 4.
    ''' </summary>
    Public Function classeFTy(ByVal N As Double, ByVal MyfiEd As Double) As Short

        ' Zero also means "not yet classified": later steps test Result_fmy = 1 Or 2 to decide
        ' whether the class 3/4 step still has to run.
        Dim Result_fmy As Short = 0
        ' Every formula below works on the negated force; because N is passed ByVal, the caller's
        ' variable keeps its sign.
        N *= -1

        Dim aux As Double
        ' psi drives the class 1/2 limits and is clamped to (0, 1]; aux drives the class 3/4
        ' limits; k_sigma is used only in the non-carbon branches.
        Dim psi, a0, a1, c, b2e, thick, sigma_def_1, sigma_def_2, k_sigma As Double

        ' Carbon steel has its own limits; every other ActualTipoAco value falls to the Else
        ' branch, whose IPE and UPN cases then separate InoxidavelCold.
        If ActualTipoAco = enumTiposAco.Carbono Then
            Select Case Me.Type
                Case ProfileType.IPE
                    ' a0 feeds every flange ratio (a0 / tf) and a1 every web ratio (a1 / tw); a1
                    ' must be set before psi, which divides by it.
                    a0 = b / 2 - tw / 2 - r
                    a1 = h - tf * 2 - r * 2
                    ' Welded profiles subtract r * Sqrt(2) where rolled ones subtract r, so with r
                    ' = 10 the deduction grows from 10 to about 14.14 per radius and both a0 and
                    ' a1 shrink.
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        a0 = b / 2 - tw / 2 - r * Sqrt(2)
                        a1 = h - tf * 2 - r * 2 * Sqrt(2)
                    End If
                    ' N = 0 gives psi = 0.5 exactly; psi moves linearly with N, so N = a1 * tw *
                    ' fy20 gives psi = 1 and N = -a1 * tw * fy20 gives 0.
                    psi = (N / (2 * a1 * tw * fy20)) + 0.5
                    ' The clamp keeps psi in (0, 1]: the floor of 1e-11 rather than 0 stops 36 *
                    ' epsilon() / psi from dividing by zero, and that huge limit puts the web in
                    ' class 1.
                    If psi > 1 Then psi = 1
                    If psi < 0 Then psi = 0.00000000001
                    ' Stored before any test, so ParametersClass.alfa_FMy holds the clamped psi
                    ' even when the section later ends in class 3 or 4.
                    ParametersClass.alfa_FMy = psi
                    ' Both part classes are reset because the cascades below assign only while the
                    ' value is still 0; a class left from an earlier call would otherwise block
                    ' them.
                    SectionClass.FTMy_Web = 0
                    SectionClass.FTMy_Flange = 0
                    ' The four lines form a cascade: each assigns only while FTMy_Flange is still
                    ' 0, so the first limit met wins. For a0 / tf = 9.5 * epsilon() the 9 test
                    ' fails, the 10 test assigns 2 and the last two are skipped.
                    If a0 / tf <= 9 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1
                    If a0 / tf <= 10 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2
                    If a0 / tf <= 14 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3
                    If a0 / tf > 14 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4
                    'classificazione anima
                    If psi > 0.5 Then
                        ' The two web formulas meet at psi = 0.5: 396 / (13 * 0.5 - 1) = 72 and 36
                        ' / 0.5 = 72, likewise 456 / 5.5 ≈ 82.9 against 41.5 / 0.5 = 83. At psi =
                        ' 1 the class 1 limit falls to 396 / 12 = 33 * epsilon().
                        If a1 / tw <= (396 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                        If a1 / tw <= (456 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                        'classificazione sezione
                        If a1 / tw <= (396 * epsilon()) / (13 * psi - 1) And a0 / tf <= 9 * epsilon() Then
                            ' The section reaches class 1 only when web and flange both meet their
                            ' class 1 limits, class 2 when both meet class 2; otherwise Result_fmy
                            ' stays 0 for the class 3/4 step below.
                            Result_fmy = 1
                        ElseIf a1 / tw <= (456 * epsilon()) / (13 * psi - 1) And a0 / tf <= 10 * epsilon() Then
                            Result_fmy = 2 'classe2
                        End If
                    Else
                        ' Below psi = 0.5 the limit scales as 1 / psi, so psi = 0.25 doubles the
                        ' class 1 limit from 72 to 144 * epsilon().
                        If a1 / tw <= (36 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                        If a1 / tw <= (41.5 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                        'classificazione sezione
                        If a1 / tw <= (36 * epsilon()) / psi And a0 / tf <= 9 * epsilon() Then
                            Result_fmy = 1
                        ElseIf a1 / tw <= (41.5 * epsilon()) / psi And a0 / tf <= 10 * epsilon() Then
                            Result_fmy = 2 'classe2
                        End If
                    End If
                    ' sigma_def_1 and sigma_def_2 are N / A minus and plus MyfiEd / Wy, and aux is
                    ' their ratio: with N = 0 and any nonzero moment aux = -1, and with MyfiEd = 0
                    ' aux = 1.
                    sigma_def_2 = (N / A) + (MyfiEd / Wy)
                    sigma_def_1 = (N / A) - (MyfiEd / Wy)
                    ' Double division does not throw when sigma_def_2 = 0: aux becomes infinite,
                    ' or NaN if sigma_def_1 is also 0. NaN fails every comparison below, so the
                    ' web keeps class 0 and the section lands in class 4.
                    aux = sigma_def_1 / sigma_def_2
                    ' ParametersClass.psi_FMy is overwritten on every pass through this branch,
                    ' even when the class 1/2 tests already settled both the section and the web.
                    ParametersClass.psi_FMy = aux
                    'classificazione anima
                    If aux >= 0 Then
                        ' With aux >= 0 there is no class 3/4 test: a web not already in class 1
                        ' or 2 keeps class 0.
                        If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                            'già classificata
                        Else
                            SectionClass.FTMy_Web = 0
                        End If
                    Else
                        ' The class 3 limit switches formula at aux = -1. Above it, aux = -0.25
                        ' gives 42 / (0.67 - 0.0825) ≈ 71.5 * epsilon(). The two If(...)
                        ' expressions must stay identical so that exactly one of class 3 or 4 is
                        ' set.
                        If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                            'già classificata
                        Else
                            ' Worked example: at aux = -1 (pure bending) the limit is 62 * 2 * 1 =
                            ' 124 * epsilon(). At aux = -0.5 it is about 83.2 * epsilon().
                            If a1 / tw <= If(aux > -1, (42 * epsilon()) / (0.67 + 0.33 * aux), 62 * epsilon() * (1 - aux) * Sqrt(-aux)) And SectionClass.FTMy_Web = 0 Then
                                SectionClass.FTMy_Web = 3
                            ElseIf a1 / tw > If(aux > -1, (42 * epsilon()) / (0.67 + 0.33 * aux), 62 * epsilon() * (1 - aux) * Sqrt(-aux)) And SectionClass.FTMy_Web = 0 Then
                                SectionClass.FTMy_Web = 4
                            End If
                        End If
                    End If
                    'classificazione sezione
                    If Result_fmy = 1 Or Result_fmy = 2 Then
                        'già classificata
                    Else
                        If aux >= 0 Then
                            ' A section outside class 1 and 2 with aux >= 0 is returned as 0.
                            Result_fmy = 0
                        Else
                            ' Class 3 requires the web to meet the aux-dependent limit and a0 / tf
                            ' ≤ 14 * epsilon(); failing either gives class 4.
                            If a1 / tw <= If(aux > -1, (42 * epsilon()) / (0.67 + 0.33 * aux), 62 * epsilon() * (1 - aux) * Sqrt(-aux)) And a0 / tf <= 14 * epsilon() Then
                                Result_fmy = 3
                            Else
                                Result_fmy = 4
                            End If
                        End If
                    End If


                Case ProfileType.UPN
                    ' r1 and r2 are not declared in this method, so these lines write the
                    ' instance's values, both equal to r, before they feed a0 and a1.
                    r1 = r
                    r2 = r
                    a0 = (b1 / 2) - (tw / 2) - r1
                    a1 = h - t1 - t2 - r1 - r2
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        a0 = (b1 / 2) - (tw / 2) - (r1 * Sqrt(2))
                        a1 = h - t1 - t2 - (r1 * Sqrt(2)) - (r1 * Sqrt(2))
                    End If
                    ' psi here adds b2 * t2 - b1 * t1 to N / fy20 before dividing by 2 * tw * a1.
                    ' When that difference is 0 and N = 0, psi = (tw * a1) / (2 * tw * a1) = 0.5,
                    ' the same starting point as the IPE case.
                    psi = (1 / (2 * tw * a1)) * ((N / fy20) + (b2 * t2) - (b1 * t1) + (tw * a1))
                    If psi > 1 Then psi = 1
                    If psi < 0 Then psi = 0.00000000001
                    ParametersClass.alfa_FMy = psi
                    SectionClass.FTMy_Web = 0
                    SectionClass.FTMy_Flange = 0
                    'classificazione anima
                    If psi > 0.5 Then
                        ' This first web test needs no FTMy_Web = 0 guard because the reset just
                        ' above guarantees it is still 0.
                        If a1 / tw <= (396 * epsilon()) / (13 * psi - 1) Then SectionClass.FTMy_Web = 1 'classe 1
                        If a1 / tw <= (456 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                    Else
                        If a1 / tw <= (36 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                        If a1 / tw <= (41.5 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                    End If
                    'classificazione flangia
                    If a0 / t1 <= (9 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe 1
                    If a0 / t1 <= (10 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe 2
                    If a0 / t1 <= (14 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe 3
                    If a0 / t1 > (14 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe 4
                    'classificazione sezione
                    If psi > 0.5 Then
                        ' Same web-and-flange pairing as the IPE branch, with t1 as the flange
                        ' divisor.
                        If a1 / tw <= (396 * epsilon()) / (13 * psi - 1) And a0 / t1 <= (9 * epsilon()) Then
                            Result_fmy = 1
                        ElseIf a1 / tw <= (456 * epsilon()) / (13 * psi - 1) And a0 / t1 <= (10 * epsilon()) Then
                            Result_fmy = 2
                        End If
                    Else
                        If a1 / tw <= (36 * epsilon()) / psi And a0 / t1 <= (9 * epsilon()) Then
                            Result_fmy = 1
                        ElseIf a1 / tw <= (41.5 * epsilon()) / psi And a0 / t1 <= (10 * epsilon()) Then
                            Result_fmy = 2
                        End If
                    End If
                    ' Here aux does not come from the ratio of the two stresses but from N, Aorig,
                    ' fy20 and zgg. There is no aux >= 0 case, so this branch always returns 1 to
                    ' 4.
                    If Result_fmy = 1 Or Result_fmy = 2 Then
                        'già classificata
                    Else
                        ' Example: with zgg = h / 2, zgg / (h - zgg) = 1 and aux = 2 * N / (Aorig
                        ' * fy20) - 1. N = 0 then gives aux = -1, which takes the Sqrt formula
                        ' below and a limit of 62 * 2 * 1 = 124 * epsilon().
                        aux = (N / (Aorig * fy20) * (1 + zgg / (h - zgg))) - zgg / (h - zgg)
                        ParametersClass.psi_FMy = aux
                        ' Exactly aux = -1 uses the Sqrt formula; any aux above it uses 42 *
                        ' epsilon() / (0.67 + 0.33 * aux).
                        If aux > -1 Then
                            If a1 / tw <= (42 * epsilon()) / (0.67 + 0.33 * aux) And a0 / t1 <= (14 * epsilon()) Then
                                Result_fmy = 3
                            Else
                                Result_fmy = 4
                            End If
                        Else
                            If a1 / tw <= (62 * epsilon()) * (1 - aux) * Sqrt(-aux) And a0 / t1 <= (14 * epsilon()) Then
                                Result_fmy = 3
                            Else
                                Result_fmy = 4
                            End If
                        End If
                    End If
                    ' aux is recomputed from the same inputs, so it equals the section step's
                    ' value whenever both steps run, and ParametersClass.psi_FMy is written again
                    ' with it.
                    If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                        'già classificata
                    Else
                        aux = (N / (Aorig * fy20) * (1 + zgg / (h - zgg))) - zgg / (h - zgg)
                        ParametersClass.psi_FMy = aux
                        If aux > -1 Then
                            If a1 / tw <= (42 * epsilon()) / (0.67 + 0.33 * aux) Then
                                SectionClass.FTMy_Web = 3
                            Else
                                SectionClass.FTMy_Web = 4
                            End If
                        Else
                            If a1 / tw <= (62 * epsilon()) * (1 - aux) * Sqrt(-aux) Then
                                SectionClass.FTMy_Web = 3
                            Else
                                SectionClass.FTMy_Web = 4
                            End If
                        End If
                    End If


                ' HR profiles are graded on c / thick alone, with c = h and limits scaled by
                ' epsilon() squared. N and MyfiEd play no part, and no SectionClass or
                ' ParametersClass field is written, so those keep the values they held before the
                ' call.
                Case ProfileType.HR 'anima: flessione

                    c = h
                    thick = Me.tw
                    ' Example: a ratio of 60 * epsilon()^2 fails the 50 limit and passes the 70
                    ' limit, giving class 2.
                    If c / thick <= 50 * (epsilon() ^ 2) Then
                        Result_fmy = 1 'classe1
                    ElseIf c / thick <= 70 * (epsilon() ^ 2) Then
                        Result_fmy = 2 'classe2
                    ElseIf c / thick <= 90 * (epsilon() ^ 2) Then
                        Result_fmy = 3 'classe3
                    Else
                        Result_fmy = 4 'classe4
                    End If

                ' Case Else catches every Me.Type not listed above.
                Case Else  'SHS - RHS  'flangia flessione


                    thick = Me.tw
                    ' Only a user-defined profile with r = 0 subtracts two thicknesses from h and
                    ' b; every other profile subtracts three. With h = 200 and thick = 10 that
                    ' gives c = 180 against 170.
                    If Me.r = 0 And Me.UserDefined = True Then
                        c = h - thick * 2
                        b2e = b - thick * 2
                    Else
                        c = h - thick * 3
                        b2e = b - thick * 3
                    End If
                    ' The denominator uses 4 * c * tw rather than 2 * a1 * tw, but N = 0 still
                    ' gives psi = 0.5, and the same clamp follows.
                    psi = (N / (4 * c * tw * fy20)) + 0.5
                    If psi > 1 Then psi = 1
                    If psi < 0 Then psi = 0.00000000001
                    ParametersClass.alfa_FMy = psi
                    SectionClass.FTMy_Web = 0
                    SectionClass.FTMy_Flange = 0
                    If psi > 0.5 Then
                        ' The flange limits 33, 38 and 42 * epsilon() are the same in both psi
                        ' branches; only the web formulas change with psi.
                        If b2e / tf <= 33 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe1
                        If b2e / tf <= 38 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe2
                        If b2e / tf <= 42 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe3
                        If b2e / tf > 42 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe4
                        If c / tw <= (396 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe1
                        If c / tw <= (456 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe2
                        ' Section class 1 or 2 needs both the web ratio and the b2e ratio within
                        ' the matching limit; otherwise Result_fmy stays 0 for the aux step below.
                        If c / tw <= (396 * epsilon()) / (13 * psi - 1) And b2e / thick <= 33 * epsilon() Then
                            Result_fmy = 1
                        ElseIf c / tw <= (456 * epsilon()) / (13 * psi - 1) And b2e / thick <= 38 * epsilon() Then
                            Result_fmy = 2
                        End If
                    Else
                        If b2e / tf <= 33 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe1
                        If b2e / tf <= 38 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe2
                        If b2e / tf <= 42 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe3
                        If b2e / tf > 42 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe4
                        If c / tw <= (36 * epsilon() / psi) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe1
                        If c / tw <= (41.5 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe2
                        If c / tw <= (36 * epsilon()) / psi And b2e / thick <= 33 * epsilon() Then
                            Result_fmy = 1
                        ElseIf c / tw <= (41.5 * epsilon()) / psi And b2e / thick <= 38 * epsilon() Then
                            Result_fmy = 2
                        End If
                    End If
                    ' Same stress ratio as in the carbon IPE case, with the same aux >= 0 handling
                    ' for the web and the section below.
                    sigma_def_2 = (N / A) + (MyfiEd / Wy)
                    sigma_def_1 = (N / A) - (MyfiEd / Wy)
                    aux = sigma_def_1 / sigma_def_2
                    ParametersClass.psi_FMy = aux
                    'classificazione anima
                    If aux >= 0 Then
                        If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                            'già classificata
                        Else
                            SectionClass.FTMy_Web = 0
                        End If
                    Else
                        If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                            'già classificata
                        Else
                            ' Same two-formula class 3 limit as in the IPE case, applied here to c
                            ' / tw.
                            If c / tw <= If(aux > -1, (42 * epsilon()) / (0.67 + 0.33 * aux), 62 * epsilon() * (1 - aux) * Sqrt(-aux)) And SectionClass.FTMy_Web = 0 Then
                                SectionClass.FTMy_Web = 3
                            ElseIf c / tw > If(aux > -1, (42 * epsilon()) / (0.67 + 0.33 * aux), 62 * epsilon() * (1 - aux) * Sqrt(-aux)) And SectionClass.FTMy_Web = 0 Then
                                SectionClass.FTMy_Web = 4
                            End If
                        End If
                    End If
                    'classificazione sezione
                    If Result_fmy = 1 Or Result_fmy = 2 Then
                        'già classificata
                    Else
                        If aux >= 0 Then
                            Result_fmy = 0
                        Else
                            ' Class 3 also requires b2e / tf ≤ 42 * epsilon(), the flange class 3
                            ' limit used above.
                            If c / tw <= If(aux > -1, (42 * epsilon()) / (0.67 + 0.33 * aux), 62 * epsilon() * (1 - aux) * Sqrt(-aux)) And b2e / tf <= 42 * epsilon() Then
                                Result_fmy = 3
                            Else
                                Result_fmy = 4
                            End If
                        End If
                    End If

            End Select
        Else
            ' In the non-carbon branches the web limits do not depend on the steel type; in the
            ' IPE and UPN cases only the flange limits change for InoxidavelCold.
            Select Case Me.Type
                Case ProfileType.IPE
                    a0 = b / 2 - tw / 2 - r
                    a1 = h - tf * 2 - r * 2
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        a0 = b / 2 - tw / 2 - r * Sqrt(2)
                        a1 = h - tf * 2 - r * 2 * Sqrt(2)
                    End If
                    psi = (N / (2 * a1 * tw * fy20)) + 0.5
                    If psi > 1 Then psi = 1
                    If psi < 0 Then psi = 0.00000000001
                    ParametersClass.alfa_FMy = psi
                    SectionClass.FTMy_Web = 0
                    SectionClass.FTMy_Flange = 0
                    If psi > 0.5 Then
                        ' InoxidavelCold uses flange limits of 10, 10.4 and 11.9 * epsilon();
                        ' other non-carbon steels use 9, 9.4 and 11.
                        If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                            If a0 / tf <= 10 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe 1
                            If a0 / tf <= 10.4 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe 2
                            If a0 / tf <= 11.9 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe 3
                            If a0 / tf > 11.9 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe 4
                            ' These web limits also meet at psi = 0.5: 308 / 5.5 = 56 = 28 / 0.5,
                            ' and 320 / 5.5 ≈ 58.2 ≈ 29.1 / 0.5. At psi = 1 the class 1 limit is
                            ' 308 / 12 ≈ 25.7 * epsilon().
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                            'classificazione sezione
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) And a0 / tf <= 10 * epsilon() Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And a0 / tf <= 10.4 * epsilon() Then
                                Result_fmy = 2
                            End If
                        Else
                            If a0 / tf <= 9 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe 1
                            If a0 / tf <= 9.4 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe 2
                            If a0 / tf <= 11 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe 3
                            If a0 / tf > 11 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe 4
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                            'classificazione sezione
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) And a0 / tf <= 9 * epsilon() Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And a0 / tf <= 9.4 * epsilon() Then
                                Result_fmy = 2
                            End If
                        End If
                    Else
                        If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                            If a0 / tf <= 10 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe 1
                            If a0 / tf <= 10.4 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe 2
                            If a0 / tf <= 11.9 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe 3
                            If a0 / tf > 11.9 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe 4
                            ' Example: psi = 0.25 raises the class 1 limit to 28 / 0.25 = 112 *
                            ' epsilon().
                            If a1 / tw <= (28 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (29.1 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                            'classificazione sezione
                            If a1 / tw <= (28 * epsilon()) / psi And a0 / tf <= 10 * epsilon() Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (29.1 * epsilon()) / psi And a0 / tf <= 10.4 * epsilon() Then
                                Result_fmy = 2
                            End If
                        Else
                            If a0 / tf <= 9 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe 1
                            If a0 / tf <= 9.4 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe 2
                            If a0 / tf <= 11 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe 3
                            If a0 / tf > 11 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe 4
                            If a1 / tw <= (28 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (29.1 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                            'classificazione sezione
                            If a1 / tw <= (28 * epsilon()) / psi And a0 / tf <= 9 * epsilon() Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (29.1 * epsilon()) / psi And a0 / tf <= 9.4 * epsilon() Then
                                Result_fmy = 2
                            End If
                        End If
                    End If
                    'classificazione sezione
                    If Result_fmy = 1 Or Result_fmy = 2 Then
                        'già classificata
                    Else
                        ' In the non-carbon branches the class 3 limit is 15.3 * epsilon() *
                        ' Sqrt(k_sigma), where k_sigma comes from aux by one of two formulas.
                        sigma_def_2 = (N / A) + (MyfiEd / Wy)
                        sigma_def_1 = (N / A) - (MyfiEd / Wy)
                        aux = sigma_def_1 / sigma_def_2
                        ParametersClass.psi_FMy = aux
                        If aux > 0 Then
                            ' For aux > 0, k_sigma = 8.2 / (1.05 + aux), so aux = 1 gives 4.0.
                            k_sigma = 8.2 / (1.05 + aux)
                        Else
                            ' For aux ≤ 0 the quadratic applies. aux = 0 gives 7.81 and a limit of
                            ' about 15.3 * 2.795 ≈ 42.8 * epsilon(); aux = -1 gives 23.88 and
                            ' about 74.8 * epsilon().
                            k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                        End If
                        ' As in the carbon branches, aux >= 0 leaves a section outside class 1 and
                        ' 2 at 0.
                        If aux >= 0 Then
                            Result_fmy = 0
                        Else
                            If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                                ' Class 3 needs the web within 15.3 * epsilon() * Sqrt(k_sigma)
                                ' and a0 / tf within the class 3 flange limit of the steel type,
                                ' 11.9 or 11 * epsilon().
                                If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) And a0 / tf <= 11.9 * epsilon() Then
                                    Result_fmy = 3
                                Else
                                    Result_fmy = 4
                                End If
                            Else
                                If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) And a0 / tf <= 11 * epsilon() Then
                                    Result_fmy = 3
                                Else
                                    Result_fmy = 4
                                End If
                            End If
                        End If
                    End If
                    'classificazione anima
                    If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                        'già classificata
                    Else
                        ' aux and k_sigma are recomputed from the same inputs, so they match the
                        ' section step, and ParametersClass.psi_FMy is written again with the same
                        ' value.
                        sigma_def_2 = (N / A) + (MyfiEd / Wy)
                        sigma_def_1 = (N / A) - (MyfiEd / Wy)
                        aux = sigma_def_1 / sigma_def_2
                        ParametersClass.psi_FMy = aux
                        If aux > 0 Then
                            k_sigma = 8.2 / (1.05 + aux)
                        Else
                            k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                        End If
                        If aux >= 0 Then
                            Result_fmy = 0
                        Else
                            ' Both steel types use the same web limit here; they differ only in
                            ' the flange limits above.
                            If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                                If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) Then
                                    SectionClass.FTMy_Web = 3
                                Else
                                    SectionClass.FTMy_Web = 4
                                End If
                            Else
                                If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) Then
                                    SectionClass.FTMy_Web = 3
                                Else
                                    SectionClass.FTMy_Web = 4
                                End If
                            End If
                        End If
                    End If


                ' a0, a1 and psi are derived exactly as in the carbon UPN case; only the limits
                ' differ.
                Case ProfileType.UPN
                    r1 = r
                    r2 = r
                    a0 = (b1 / 2) - (tw / 2) - r1
                    a1 = h - t1 - t2 - r1 - r2
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        a0 = (b1 / 2) - (tw / 2) - (r1 * Sqrt(2))
                        a1 = h - t1 - t2 - (r1 * Sqrt(2)) - (r1 * Sqrt(2))
                    End If
                    psi = (1 / (2 * tw * a1)) * ((N / fy20) + (b2 * t2) - (b1 * t1) + (tw * a1))
                    If psi > 1 Then psi = 1
                    If psi < 0 Then psi = 0.00000000001
                    ParametersClass.alfa_FMy = psi
                    ' Each steel type gets a full copy of the web, flange, section and class 3/4
                    ' steps, differing only in the flange limits.
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        SectionClass.FTMy_Web = 0
                        SectionClass.FTMy_Flange = 0
                        'classificazione anima
                        If psi > 0.5 Then
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                        Else
                            If a1 / tw <= (28 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (29.1 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                        End If
                        'classificazione flangia
                        If a0 / t1 <= (10 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe 1
                        If a0 / t1 <= (10.4 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe 2
                        If a0 / t1 <= (11.9 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe 3
                        If a0 / t1 > (11.9 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe 4
                        'classificazione sezione
                        If psi > 0.5 Then
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) And a0 / t1 <= (10 * epsilon()) Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And a0 / t1 <= (10.4 * epsilon()) Then
                                Result_fmy = 2
                            End If
                        Else
                            If a1 / tw <= (28 * epsilon()) / psi And a0 / t1 <= (10 * epsilon()) Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (29.1 * epsilon()) / psi And a0 / t1 <= (10.4 * epsilon()) Then
                                Result_fmy = 2
                            End If
                        End If
                        If Result_fmy = 1 Or Result_fmy = 2 Then
                            'già classificata
                        Else
                            ' There is no aux >= 0 case here, so a section outside class 1 and 2
                            ' always ends in class 3 or 4. The positive-aux k_sigma formula is
                            ' used too: aux = 0.5 gives 8.2 / 1.55 ≈ 5.29.
                            aux = (N / (Aorig * fy20) * (1 + zgg / (h - zgg))) - zgg / (h - zgg)
                            ParametersClass.psi_FMy = aux
                            If aux > 0 Then
                                k_sigma = 8.2 / (1.05 + aux)
                            Else
                                k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                            End If
                            If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) And a0 / t1 <= (11.9 * epsilon()) Then
                                Result_fmy = 3
                            Else
                                Result_fmy = 4
                            End If
                        End If
                        If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                            'già classificata
                        Else
                            aux = (N / (Aorig * fy20) * (1 + zgg / (h - zgg))) - zgg / (h - zgg)
                            ParametersClass.psi_FMy = aux
                            If aux > 0 Then
                                k_sigma = 8.2 / (1.05 + aux)
                            Else
                                k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                            End If
                            If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) Then
                                SectionClass.FTMy_Web = 3
                            Else
                                SectionClass.FTMy_Web = 4
                            End If
                        End If
                    Else
                        SectionClass.FTMy_Web = 0
                        SectionClass.FTMy_Flange = 0
                        'classificazione anima
                        If psi > 0.5 Then
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                        Else
                            If a1 / tw <= (28 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe 1
                            If a1 / tw <= (29.1 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe 2
                        End If
                        'classificazione flangia
                        If a0 / t1 <= (9 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe 1
                        If a0 / t1 <= (9.4 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe 2
                        If a0 / t1 <= (11 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe 3
                        If a0 / t1 > (11 * epsilon()) And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe 4
                        'classificazione sezione
                        If psi > 0.5 Then
                            If a1 / tw <= (308 * epsilon()) / (13 * psi - 1) And a0 / t1 <= (9 * epsilon()) Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (320 * epsilon()) / (13 * psi - 1) And a0 / t1 <= (9.4 * epsilon()) Then
                                Result_fmy = 2
                            End If
                        Else
                            If a1 / tw <= (28 * epsilon()) / psi And a0 / t1 <= (9 * epsilon()) Then
                                Result_fmy = 1
                            ElseIf a1 / tw <= (29.1 * epsilon()) / psi And a0 / t1 <= (9.4 * epsilon()) Then
                                Result_fmy = 2
                            End If
                        End If
                        If Result_fmy = 1 Or Result_fmy = 2 Then
                            'già classificata
                        Else
                            aux = (N / (Aorig * fy20) * (1 + zgg / (h - zgg))) - zgg / (h - zgg)
                            ParametersClass.psi_FMy = aux
                            ' At aux = 0 both k_sigma formulas agree to two decimals (8.2 / 1.05 ≈
                            ' 7.81), so the choice at the boundary barely shifts the limit.
                            If aux >= 0 Then
                                k_sigma = 8.2 / (1.05 + aux)
                            Else
                                k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                            End If
                            If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) And a0 / t1 <= (11 * epsilon()) Then
                                Result_fmy = 3
                            Else
                                Result_fmy = 4
                            End If
                        End If
                        If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                            'già classificata
                        Else
                            aux = (N / (Aorig * fy20) * (1 + zgg / (h - zgg))) - zgg / (h - zgg)
                            ParametersClass.psi_FMy = aux
                            If aux >= 0 Then
                                k_sigma = 8.2 / (1.05 + aux)
                            Else
                                k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                            End If
                            If a1 / tw <= 15.3 * epsilon() * Sqrt(k_sigma) Then
                                SectionClass.FTMy_Web = 3
                            Else
                                SectionClass.FTMy_Web = 4
                            End If
                        End If
                    End If


                ' Identical to the carbon HR case: the steel type does not change these limits.
                Case ProfileType.HR 'anima: flessione

                    c = h
                    thick = Me.tw
                    If c / thick <= 50 * (epsilon() ^ 2) Then
                        Result_fmy = 1 'classe1
                    ElseIf c / thick <= 70 * (epsilon() ^ 2) Then
                        Result_fmy = 2 'classe2
                    ElseIf c / thick <= 90 * (epsilon() ^ 2) Then
                        Result_fmy = 3 'classe3
                    Else
                        Result_fmy = 4 'classe4
                    End If

                ' For non-carbon steels this branch always subtracts two thicknesses, regardless
                ' of r or UserDefined, and has no InoxidavelCold split.
                Case Else  'SHS - RHS  'flangia flessione

                    thick = Me.tw
                    c = h - thick * 2
                    b2e = b - thick * 2
                    ' Same psi construction and clamp as the carbon branch, so N = 0 again gives
                    ' 0.5.
                    psi = (N / (4 * c * tw * fy20)) + 0.5
                    If psi > 1 Then psi = 1
                    If psi < 0 Then psi = 0.00000000001
                    ParametersClass.alfa_FMy = psi
                    SectionClass.FTMy_Web = 0
                    SectionClass.FTMy_Flange = 0
                    If psi > 0.5 Then
                        ' The flange limits 25.7, 26.7 and 30.7 * epsilon() apply in both psi
                        ' branches; the web limits reuse the non-carbon IPE formulas.
                        If b2e / tf <= 25.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe1
                        If b2e / tf <= 26.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe2
                        If b2e / tf <= 30.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe3
                        If b2e / tf > 30.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe4
                        If c / tw <= (308 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe1
                        If c / tw <= (320 * epsilon()) / (13 * psi - 1) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe2
                        If c / tw <= (308 * epsilon()) / (13 * psi - 1) And b2e / tf <= 25.7 * epsilon() Then
                            Result_fmy = 1
                        ElseIf c / tw <= (320 * epsilon()) / (13 * psi - 1) And b2e / tf <= 26.7 * epsilon() Then
                            Result_fmy = 2
                        End If
                    Else
                        If b2e / tf <= 25.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 1 'classe1
                        If b2e / tf <= 26.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 2 'classe2
                        If b2e / tf <= 30.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 3 'classe3
                        If b2e / tf > 30.7 * epsilon() And SectionClass.FTMy_Flange = 0 Then SectionClass.FTMy_Flange = 4 'classe4
                        If c / tw <= (28 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 1 'classe1
                        If c / tw <= (29.1 * epsilon()) / psi And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 2 'classe2
                        If c / tw <= (28 * epsilon()) / psi And b2e / tf <= 25.7 * epsilon() Then
                            Result_fmy = 1
                        ElseIf c / tw <= (29.1 * epsilon()) / psi And b2e / tf <= 26.7 * epsilon() Then
                            Result_fmy = 2
                        End If
                    End If
                    'classificazione sezione
                    If Result_fmy = 1 Or Result_fmy = 2 Then
                        'già classificata
                    Else
                        ' aux and k_sigma follow the non-carbon IPE rules; class 3 pairs the web
                        ' limit with b2e / tf ≤ 30.7 * epsilon().
                        sigma_def_2 = (N / A) + (MyfiEd / Wy)
                        sigma_def_1 = (N / A) - (MyfiEd / Wy)
                        aux = sigma_def_1 / sigma_def_2
                        ParametersClass.psi_FMy = aux
                        If aux > 0 Then
                            k_sigma = 8.2 / (1.05 + aux)
                        Else
                            k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                        End If
                        If aux >= 0 Then
                            Result_fmy = 0
                        Else
                            If c / tw <= 15.3 * epsilon() * Sqrt(k_sigma) And b2e / tf <= 30.7 * epsilon() Then
                                Result_fmy = 3
                            Else
                                Result_fmy = 4
                            End If
                        End If
                    End If
                    'classificazione anima
                    If SectionClass.FTMy_Web = 1 Or SectionClass.FTMy_Web = 2 Then
                        'già classificata
                    Else
                        ' Recomputed from the same inputs as the section step. An aux >= 0 leaves
                        ' the web at 0; otherwise it is graded 3 or 4 against the k_sigma limit.
                        sigma_def_2 = (N / A) + (MyfiEd / Wy)
                        sigma_def_1 = (N / A) - (MyfiEd / Wy)
                        aux = sigma_def_1 / sigma_def_2
                        ParametersClass.psi_FMy = aux
                        If aux > 0 Then
                            k_sigma = 8.2 / (1.05 + aux)
                        Else
                            k_sigma = 7.81 - 6.29 * aux + 9.78 * aux ^ 2
                        End If
                        If aux >= 0 Then
                            SectionClass.FTMy_Web = 0
                        Else
                            ' For any ordinary number exactly one of the ≤ and > tests holds, so
                            ' the web ends in class 3 or 4; a NaN ratio satisfies neither and
                            ' leaves it at 0.
                            If c / tw <= 15.3 * epsilon() * Sqrt(k_sigma) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 3
                            If c / tw > 15.3 * epsilon() * Sqrt(k_sigma) And SectionClass.FTMy_Web = 0 Then SectionClass.FTMy_Web = 4
                        End If
                    End If

            End Select
        End If

        ' Every branch above only assigns Result_fmy, so the caller receives the last value
        ' written, or 0 when nothing assigned one.
        Return Result_fmy
    End Function
End Class
