' Classifies a cross-section under combined axial force and bending, returning an overall class
' from 1 to 4. Except for Circular_Hollow and carbon types outside the four listed cases, it also
' stores separate web and flange classes in SectionClass.VMy_Web and VMy_Flange. ActualTipoAco
' picks one of two Select Case blocks on Type. Each block turns the dimensions (b, h, tw, tf, r,
' b1, t1, b2, t2, zgg) into width-to-thickness ratios and compares them against limits multiplied
' by epsilon(). For Iass profiles it also writes alfa_VMy, psi_VMy, vi_VMy and vs_VMy to
' ParametersClass and overwrites the shared members r1, r2 and psi, so those values reflect the
' last call.
Partial Public Class clsSection


    ''' <summary>
    ''' Returns the overall class as a Short; res starts at 0 and stays 0 only if a carbon section
    ''' has a Type outside Hollow, Iass, Circular_Hollow and Solid_Rectangle.
    ''' </summary>
    Public Function classeVMy() As Short


        'Esta função só verifica abas e alma sujeitas a flexão composta.
        Dim res As Short
        Dim c, e As Double
        Dim f As Double

        Dim i, j As Double


        'Inicializa a classe da secção
        res = 0

        Dim k, l As Double
        Dim m, n, o As Double
        Dim p, q As Double
        Dim s, t, u As Double
        Dim v, w, x, y As Double
        Dim z, aa, ab, ac, ad As Double


        ' Only Carbono takes the first block; every other ActualTipoAco value, InoxidavelCold
        ' included, takes the Else block with its smaller limits.
        If ActualTipoAco = enumTiposAco.Carbono Then
            ' A carbon Type with no matching Case leaves res at 0 and SectionClass exactly as an
            ' earlier call left it.
            Select Case Type
                Case ProfileType.Hollow

                    'Alma retangular
                    c = b / 2 - tw / 2 - r
                    ' c is half the width less half of tw and the radius, and e is h less both tf
                    ' and two radii; both ratios below use these reduced widths.
                    e = h - tf * 2 - r * 2
                    If Fabrication = ProfileFabrication.Welded Then
                        ' Welded sections deduct r·√2 instead of r: with r = 10, c loses about
                        ' 14.14 instead of 10 and e about 28.28 instead of 20.
                        c = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        e = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If
                    'Para os secções transversais com almas sujeita a flexão. alma e aba comprimidas.
                    'classificação da alma
                    SectionClass.VMy_Web = 0
                    ' Only the first matching class sticks, because each later test also needs
                    ' VMy_Web = 0: with epsilon() = 1, e/tw = 80 fails 72, meets 83 and stays 2,
                    ' although it also meets 124.
                    If (e / tw <= 72 * epsilon()) Then SectionClass.VMy_Web = 1 ' definir classe I
                    If (e / tw <= 83 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2 ' definir classe II
                    If (e / tw <= 124 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 3 ' definir classe III
                    If (e / tw > 124 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 4 ' definir classe IV

                    'classificação da aba
                    SectionClass.VMy_Flange = 0
                    If (c / tf <= 9 * epsilon()) Then SectionClass.VMy_Flange = 1 ' definir classe I
                    If (c / tf <= 10 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2 ' definir classe II
                    If (c / tf <= 14 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3 ' definir classe III
                    If (c / tf > 14 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4 ' definir classe IV


                    ' Both ratios must meet the same class's limits, so res is the worse of the
                    ' two element classes: e/tw = 80 (web 2) and c/tf = 8 (flange 1) with
                    ' epsilon() = 1 give res = 2.
                    If e / tw <= 72 * epsilon() And c / tf <= 9 * epsilon() Then
                        res = 1
                    ElseIf e / tw <= 83 * epsilon() And c / tf <= 10 * epsilon() Then
                        res = 2
                    ElseIf e / tw <= 124 * epsilon() And c / tf <= 14 * epsilon() Then
                        res = 3
                    Else
                        res = 4

                    End If
                Case ProfileType.Iass
                    ' r1 and r2 are class members, not locals, and here both are overwritten with
                    ' the single radius r before they are used.
                    r1 = r
                    r2 = r
                    'Alma
                    i = b1 / 2 - tw / 2 - r1
                    j = h - t1 - t2 - r1 - r2
                    If Fabrication = ProfileFabrication.Welded Then
                        i = b1 / 2 - tw / 2 - r1 * Math.Sqrt(2)
                        j = h - t1 - t2 - r1 * Math.Sqrt(2) - r2 * Math.Sqrt(2)
                    End If
                    ' f comes from the flange area difference over the web area: equal b2·t2 and
                    ' b1·t1 give f = 0.5, and b2·t2 − b1·t1 = tw·j gives f = 1. Larger values are
                    ' capped at 1, but nothing limits f from below.
                    f = 1 / (2 * tw * j) * (b2 * t2 - b1 * t1 + tw * j)
                    If (f > 1) Then f = 1
                    ParametersClass.alfa_VMy = f

                    'Para os secções transversais com almas sujeita a flexão. alma e aba comprimidas.
                    'classificação da alma
                    SectionClass.VMy_Web = 0
                    ' The two limit formulas meet at f = 0.5: 396ε/(13·0.5 − 1) = 72ε = 36ε/0.5,
                    ' and 456ε/5.5 ≈ 82.9ε against 41.5ε/0.5 = 83ε. At f = 1 the class 1 limit
                    ' shrinks to 33ε, and the cap keeps 13f − 1 at 5.5 or more.
                    If f > 0.5 Then
                        If (j / tw <= 396 * epsilon() / (13 * f - 1)) Then SectionClass.VMy_Web = 1
                        If (j / tw <= 456 * epsilon() / (13 * f - 1) And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2
                    Else
                        ' Only classes 1 and 2 are assigned here; a web still at 0 is settled by
                        ' the psi test further down. In this branch the limits divide by f, so
                        ' they grow as f drops below 0.5.
                        If (j / tw <= 36 * epsilon() / f And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 1
                        If (j / tw <= 41.5 * epsilon() / f And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2
                    End If

                    ' Only the flange given by b1, t1 and the reduced width i is classified; b2
                    ' and t2 enter only through f.
                    SectionClass.VMy_Flange = 0
                    If (i / t1 <= 9 * epsilon()) Then SectionClass.VMy_Flange = 1
                    If (i / t1 <= 10 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2
                    If (i / t1 <= 14 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3
                    If (i / t1 > 14 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4

                    ' If neither class 1 nor class 2 holds for both web and flange together, res
                    ' stays 0, which is what triggers the class 3/4 test below.
                    If f > 0.5 Then
                        If j / tw <= 396 * epsilon() / (13 * f - 1) And i / t1 <= 9 * epsilon() Then
                            res = 1
                        ElseIf j / tw <= 456 * epsilon() / (13 * f - 1) And i / t1 <= 10 * epsilon() Then
                            res = 2
                        End If

                    Else
                        If j / tw <= 36 * epsilon() / f And i / t1 <= 9 * epsilon() Then
                            res = 1
                        ElseIf j / tw <= 41.5 * epsilon() / f And i / t1 <= 10 * epsilon() Then
                            res = 2
                        End If
                    End If
                    'Alma
                    If res <> 1 And res <> 2 Then

                        ' psi = −zgg/(h − zgg) is negative whenever 0 < zgg < h. For example, zgg
                        ' = 0.4h gives psi ≈ −0.667, and zgg = h/2 gives exactly −1.
                        psi = (-1) * (zgg / (h - zgg))

                        ParametersClass.psi_VMy = psi
                        ParametersClass.vi_VMy = zgg
                        ParametersClass.vs_VMy = h - zgg
                        ' Above −1 the limit is 42ε/(0.67 + 0.33psi): psi = −0.667 gives 42ε/0.45
                        ' ≈ 93.3ε. At psi = −1 both formulas agree closely, 42/0.34 ≈ 123.5
                        ' against 62·2·1 = 124.
                        If psi > -1 Then
                            If j / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) And i / t1 <= 14 * epsilon() Then
                                res = 3
                            Else
                                res = 4
                            End If
                        Else
                            If j / tw <= 62 * epsilon() * (1 - psi) * Math.Sqrt(-psi) And i / t1 <= 14 * epsilon() Then
                                res = 3
                            Else
                                res = 4
                            End If
                        End If

                    End If
                    ' The web's own class repeats the same psi test without the flange term. A
                    ' flange of class 4 can therefore give res = 4 while VMy_Web is 3. psi and the
                    ' ParametersClass values are rewritten with the same numbers as above.
                    If SectionClass.VMy_Web <> 1 And SectionClass.VMy_Web <> 2 Then

                        psi = (-1) * (zgg / (h - zgg))

                        ParametersClass.psi_VMy = psi
                        ParametersClass.vi_VMy = zgg
                        ParametersClass.vs_VMy = h - zgg
                        If psi > -1 Then
                            If j / tw <= 42 * epsilon() / (0.67 + 0.33 * psi) Then
                                SectionClass.VMy_Web = 3
                            Else
                                SectionClass.VMy_Web = 4
                            End If
                        Else
                            If j / tw <= 62 * epsilon() * (1 - psi) * Math.Sqrt(-psi) Then
                                SectionClass.VMy_Web = 3
                            Else
                                SectionClass.VMy_Web = 4
                            End If
                        End If
                    End If

                ' Only the ratio h/tw is checked, against limits scaled by epsilon() squared: with
                ' epsilon() = 1, h = 200 and tw = 5 give 40 ≤ 50, class 1. VMy_Web and VMy_Flange
                ' are not assigned in this case.
                Case ProfileType.Circular_Hollow 'Perfis tubulares circulares
                    k = h
                    l = tw

                    If k / l <= 50 * epsilon() ^ 2 Then
                        res = 1
                    ElseIf k / l <= 70 * epsilon() ^ 2 Then
                        res = 2
                    ElseIf k / l <= 90 * epsilon() ^ 2 Then
                        res = 3
                    Else
                        res = 4
                    End If
                Case ProfileType.Solid_Rectangle ' Varões Rectangulares
                    o = tw

                    ' A user-defined bar with r = 0 deducts two thicknesses from h and b; any
                    ' other deducts three. With h = 100 and tw = 5, n is 90 or 85.
                    If r = 0 And UserDefined = True Then
                        n = h - o * 2
                        m = b - o * 2
                    Else
                        n = h - o * 3
                        m = b - o * 3
                    End If


                    ' As in the hollow case, res is the worse of the two element classes; the web
                    ' ratio n/o uses 72/83/124 and the flange ratio m/o uses 33/38/42.
                    If n / o <= 72 * epsilon() And m / o <= 33 * epsilon() Then
                        res = 1
                    ElseIf n / o <= 83 * epsilon() And m / o <= 38 * epsilon() Then
                        res = 2
                    ElseIf n / o <= 124 * epsilon() And m / o <= 42 * epsilon() Then
                        res = 3
                    Else
                        res = 4
                    End If

                    'Classificação das almas
                    SectionClass.VMy_Web = 0
                    If (n / o <= 72 * epsilon()) Then SectionClass.VMy_Web = 1 ' definir classe I
                    If (n / o <= 83 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2 ' definir classe II
                    If (n / o <= 124 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 3 ' definir classe III
                    If (n / o > 124 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 4 ' definir classe IV

                    'Classificação das abas
                    SectionClass.VMy_Flange = 0

                    If (m / o <= 33 * epsilon()) Then SectionClass.VMy_Flange = 1 ' definir classe I
                    If (m / o <= 38 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2 ' definir classe II
                    If (m / o <= 42 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3 ' definir classe III
                    If (m / o > 42 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4 ' definir classe IV
            End Select
        Else
            ' The stainless block repeats the carbon structure with its own limits; here every
            ' Type reaches some Case, so res always ends between 1 and 4.
            Select Case Type
                Case ProfileType.Hollow

                    'Alma retangular
                    p = b / 2 - tw / 2 - r
                    q = h - tf * 2 - r * 2
                    ' The welded adjustment is the same r·√2 deduction as in the carbon hollow
                    ' case.
                    If Fabrication = ProfileFabrication.Welded Then
                        p = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        q = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If

                    ' The web limits 56/58.2/74.8 are identical in both stainless branches. Only
                    ' the flange limits differ: InoxidavelCold uses 10/10.4/11.9, any other
                    ' stainless value uses 9/9.4/11.
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        'classificação da alma
                        SectionClass.VMy_Web = 0
                        If (q / tw <= 56 * epsilon()) Then SectionClass.VMy_Web = 1 ' definir classe I
                        If (q / tw <= 58.2 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2 ' definir classe II
                        If (q / tw <= 74.8 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 3 ' definir classe III
                        If (q / tw > 74.8 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 4 ' definir classe IV

                        'classificação da aba
                        SectionClass.VMy_Flange = 0
                        If (p / tf <= 10 * epsilon()) Then SectionClass.VMy_Flange = 1 ' definir classe I
                        If (p / tf <= 10.4 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2 ' definir classe II
                        If (p / tf <= 11.9 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3 ' definir classe III
                        If (p / tf > 11.9 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4 ' definir classe IV

                        ' res needs both ratios within the same class's limits, so it equals the
                        ' worse of VMy_Web and VMy_Flange.
                        If q / tw <= 56 * epsilon() And p / tf <= 10 * epsilon() Then
                            res = 1
                        ElseIf q / tw <= 58.2 * epsilon() And p / tf <= 10.4 * epsilon() Then
                            res = 2
                        ElseIf q / tw <= 74.8 * epsilon() And p / tf <= 11.9 * epsilon() Then
                            res = 3
                        Else
                            res = 4
                        End If
                    Else
                        'classificação da alma
                        SectionClass.VMy_Web = 0
                        If (q / tw <= 56 * epsilon()) Then SectionClass.VMy_Web = 1 ' definir classe I
                        If (q / tw <= 58.2 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2 ' definir classe II
                        If (q / tw <= 74.8 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 3 ' definir classe III
                        If (q / tw > 74.8 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 4 ' definir classe IV

                        'classificação da aba
                        SectionClass.VMy_Flange = 0
                        If (p / tf <= 9 * epsilon()) Then SectionClass.VMy_Flange = 1 ' definir classe I
                        If (p / tf <= 9.4 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2 ' definir classe II
                        If (p / tf <= 11 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3 ' definir classe III
                        If (p / tf > 11 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4 ' definir classe IV

                        ' Same pairing rule as above, using the non-cold flange limits 9/9.4/11.
                        If q / tw <= 56 * epsilon() And p / tf <= 9 * epsilon() Then
                            res = 1
                        ElseIf q / tw <= 58.2 * epsilon() And p / tf <= 9.4 * epsilon() Then
                            res = 2
                        ElseIf q / tw <= 74.8 * epsilon() And p / tf <= 11 * epsilon() Then
                            res = 3
                        Else
                            res = 4
                        End If
                    End If
                Case ProfileType.Iass
                    ' As in the carbon Iass case, the shared r1 and r2 are overwritten with r.
                    r1 = r
                    r2 = r
                    'Alma
                    t = b1 / 2 - tw / 2 - r1
                    u = h - t1 - t2 - r1 - r2
                    If Fabrication = ProfileFabrication.Welded Then
                        t = b1 / 2 - tw / 2 - r1 * Math.Sqrt(2)
                        u = h - t1 - t2 - r1 * Math.Sqrt(2) - r2 * Math.Sqrt(2)
                    End If
                    ' s is computed exactly like f in the carbon branch, capped at 1 and stored as
                    ' alfa_VMy.
                    s = 1 / (2 * tw * u) * (b2 * t2 - b1 * t1 + tw * u)
                    If (s > 1) Then s = 1
                    ParametersClass.alfa_VMy = s

                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        'classificação da alma
                        SectionClass.VMy_Web = 0
                        ' The limits meet at s = 0.5: 308ε/5.5 = 56ε = 28ε/0.5 and 320ε/5.5 ≈
                        ' 58.2ε = 29.1ε/0.5. These match the stainless hollow web limits for
                        ' classes 1 and 2.
                        If s > 0.5 Then
                            If (u / tw <= 308 * epsilon() / (13 * s - 1)) Then SectionClass.VMy_Web = 1
                            If (u / tw <= 320 * epsilon() / (13 * s - 1) And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2
                        Else
                            If (u / tw <= 28 * epsilon() / s And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 1
                            If (u / tw <= 29.1 * epsilon() / s And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2
                        End If

                        'classificação da aba
                        SectionClass.VMy_Flange = 0
                        ' The flange limits are the InoxidavelCold ones, the same as in its hollow
                        ' case.
                        If (t / t1 <= 10 * epsilon()) Then SectionClass.VMy_Flange = 1
                        If (t / t1 <= 10.4 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2
                        If (t / t1 <= 11.9 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3
                        If (t / t1 > 11.9 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4

                        If s > 0.5 Then
                            If u / tw <= 308 * epsilon() / (13 * s - 1) And t / t1 <= 10 * epsilon() Then
                                res = 1
                            ElseIf u / tw <= 320 * epsilon() / (13 * s - 1) And t / t1 <= 10.4 * epsilon() Then
                                res = 2
                            End If
                        Else
                            If u / tw <= 28 * epsilon() / s And t / t1 <= 10 * epsilon() Then
                                res = 1
                            ElseIf u / tw <= 29.1 * epsilon() / s And t / t1 <= 10.4 * epsilon() Then
                                res = 2
                            End If
                        End If

                        ' This class 3/4 check is gated on res, so res always ends between 1 and
                        ' 4 here.
                        If res <> 1 And res <> 2 Then

                            psi = (-1) * (zgg / (h - zgg))

                            ParametersClass.psi_VMy = psi
                            ParametersClass.vi_VMy = zgg
                            ParametersClass.vs_VMy = h - zgg
                            ' The class 3 web limit is 15.3ε·√v. At psi = −1, v = 7.81 + 6.29 +
                            ' 9.78 = 23.88, giving 15.3·√23.88 ≈ 74.8ε, the hollow class 3 limit.
                            ' psi exceeds 0 only if zgg lies outside 0 to h.
                            If psi > 0 Then
                                v = 8.2 / (1.05 + psi)
                            Else
                                v = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                            End If
                            If u / tw <= 15.3 * epsilon() * Math.Sqrt(v) And t / t1 <= 11.9 * epsilon() Then
                                res = 3
                            Else
                                res = 4
                            End If
                        End If
                        ' The web-only version of the test above; it writes the same psi and
                        ' ParametersClass values again and sets VMy_Web to 3 or 4.
                        If SectionClass.VMy_Web <> 1 And SectionClass.VMy_Web <> 2 Then

                            psi = (-1) * (zgg / (h - zgg))

                            ParametersClass.psi_VMy = psi
                            ParametersClass.vi_VMy = zgg
                            ParametersClass.vs_VMy = h - zgg
                            If psi > 0 Then
                                w = 8.2 / (1.05 + psi)
                            Else
                                w = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                            End If
                            If u / tw <= 15.3 * epsilon() * Math.Sqrt(w) Then
                                SectionClass.VMy_Web = 3
                            Else
                                SectionClass.VMy_Web = 4
                            End If
                        End If
                    Else
                        'classificação da alma
                        SectionClass.VMy_Web = 0
                        If s > 0.5 Then
                            If (u / tw <= 308 * epsilon() / (13 * s - 1)) Then SectionClass.VMy_Web = 1
                            If (u / tw <= 320 * epsilon() / (13 * s - 1) And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2
                        Else
                            If (u / tw <= 28 * epsilon() / s And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 1
                            If (u / tw <= 29.1 * epsilon() / s And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2
                        End If

                        'classificação da aba
                        SectionClass.VMy_Flange = 0
                        ' The flange limits 9/9.4/11 here match the non-cold stainless hollow
                        ' case.
                        If (t / t1 <= 9 * epsilon()) Then SectionClass.VMy_Flange = 1
                        If (t / t1 <= 9.4 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2
                        If (t / t1 <= 11 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3
                        If (t / t1 > 11 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4

                        If s > 0.5 Then
                            If u / tw <= 308 * epsilon() / (13 * s - 1) And t / t1 <= 9 * epsilon() Then
                                res = 1
                            ElseIf u / tw <= 320 * epsilon() / (13 * s - 1) And t / t1 <= 9.4 * epsilon() Then
                                res = 2
                            End If
                        Else
                            If u / tw <= 28 * epsilon() / s And t / t1 <= 9 * epsilon() Then
                                res = 1
                            ElseIf u / tw <= 29.1 * epsilon() / s And t / t1 <= 9.4 * epsilon() Then
                                res = 2
                            End If
                        End If

                        ' As in the cold branch, this check is gated on res, so res always ends
                        ' between 1 and 4 here.
                        If res <> 1 And res <> 2 Then

                            psi = (-1) * (zgg / (h - zgg))

                            ParametersClass.psi_VMy = psi
                            ParametersClass.vi_VMy = zgg
                            ParametersClass.vs_VMy = h - zgg
                            ' psi = 0 takes the 8.2/(1.05 + psi) formula here, while the
                            ' InoxidavelCold branch uses the other one. The results differ by
                            ' under 0.001 (about 7.8095 against 7.81).
                            If psi >= 0 Then
                                x = 8.2 / (1.05 + psi)
                            Else
                                x = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                            End If
                            If u / tw <= 15.3 * epsilon() * Math.Sqrt(x) And t / t1 <= 11 * epsilon() Then
                                res = 3
                            Else
                                res = 4
                            End If
                        End If
                        ' The web-only recheck mirrors the one above, without the flange ratio.
                        If SectionClass.VMy_Web <> 1 And SectionClass.VMy_Web <> 2 Then

                            psi = (-1) * (zgg / (h - zgg))

                            ParametersClass.psi_VMy = psi
                            ParametersClass.vi_VMy = zgg
                            ParametersClass.vs_VMy = h - zgg
                            If psi >= 0 Then
                                y = 8.2 / (1.05 + psi)
                            Else
                                y = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                            End If
                            If u / tw <= 15.3 * epsilon() * Math.Sqrt(y) Then
                                SectionClass.VMy_Web = 3
                            Else
                                SectionClass.VMy_Web = 4
                            End If
                        End If
                    End If

                ' The stainless circular case uses the same 50/70/90 limits on h/tw as carbon and
                ' also leaves VMy_Web and VMy_Flange unassigned.
                Case ProfileType.Circular_Hollow 'Perfis tubulares circulares
                    z = h
                    aa = tw

                    If z / aa <= 50 * epsilon() ^ 2 Then
                        res = 1
                    ElseIf z / aa <= 70 * epsilon() ^ 2 Then
                        res = 2
                    ElseIf z / aa <= 90 * epsilon() ^ 2 Then
                        res = 3
                    Else
                        res = 4
                    End If
                ' Case Else catches every stainless Type other than Hollow, Iass and
                ' Circular_Hollow. It always deducts two thicknesses, whatever r or UserDefined
                ' hold: h = 100 and tw = 5 give ac = 90.
                Case Else ' Varões Rectangulares
                    ad = tw
                    ac = h - ad * 2
                    ab = b - ad * 2

                    ' res is the worse of the web (56/58.2/74.8) and flange (25.7/26.7/30.7)
                    ' classes, each scaled by epsilon().
                    If ac / ad <= 56 * epsilon() And ab / ad <= 25.7 * epsilon() Then
                        res = 1
                    ElseIf ac / ad <= 58.2 * epsilon() And ab / ad <= 26.7 * epsilon() Then
                        res = 2
                    ElseIf ac / ad <= 74.8 * epsilon() And ab / ad <= 30.7 * epsilon() Then
                        res = 3
                    Else
                        res = 4
                    End If

                    'Classificação das almas
                    SectionClass.VMy_Web = 0
                    ' The same first-match cascade as elsewhere: each later test runs only while
                    ' VMy_Web is still 0.
                    If (ac / ad <= 56 * epsilon()) Then SectionClass.VMy_Web = 1 ' definir classe I
                    If (ac / ad <= 58.2 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 2 ' definir classe II
                    If (ac / ad <= 74.8 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 3 ' definir classe III
                    If (ac / ad > 74.8 * epsilon() And SectionClass.VMy_Web = 0) Then SectionClass.VMy_Web = 4 ' definir classe IV

                    'Classificação das abas
                    SectionClass.VMy_Flange = 0

                    If (ab / ad <= 25.7 * epsilon()) Then SectionClass.VMy_Flange = 1 ' definir classe I
                    If (ab / ad <= 26.7 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 2 ' definir classe II
                    If (ab / ad <= 30.7 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 3 ' definir classe III
                    If (ab / ad > 30.7 * epsilon() And SectionClass.VMy_Flange = 0) Then SectionClass.VMy_Flange = 4 ' definir classe IV
            End Select
        End If
        ' For Iass sections res and VMy_Web can differ, because res also includes the flange ratio
        ' and VMy_Web does not.
        Return res
    End Function

End Class
