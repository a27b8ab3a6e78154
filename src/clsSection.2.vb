Imports System.Math

Partial Public Class clsSection
    Public b As Double '  Largura da mesa da secção
    Public tw As Double '  Espessura do alma
    Public tf As Double '  Espessura da mesa
    Public r As Double '  Raio de concordância
    Public d As Double '  Diâmetro da secção (tubular)


#Region " FUNÇÕES "

#Region "   CLASSE SECÇÃO "

    ''' <summary>
    ''' Returns 1 to 4, and every Type in both steel branches ends in an assignment, so the result
    ''' is never left at the default 0. A ratio exactly on a limit takes the lower class because
    ''' every test is "&lt;=". A zero thickness with a positive clear width gives an infinite ratio,
    ''' and 0/0 gives NaN; both fail every comparison and yield 4 for that part.
    ''' </summary>
    Public Function ClasseCompr() As Short

        ' Classes carbono
        Dim b1carbono As Double
        ' Clear flat widths for carbon steel: h is the web depth between the roots, c1 and c2 are
        ' the flange outstands from the web face, b1 is the flat width of a box wall, and d and t
        ' are the tube diameter and wall.
        Dim c1carbono As Double
        Dim c2carbono As Double
        Dim hcarbono As Double
        Dim tcarbono As Double
        Dim dcarbono As Double

        ' Classes aço inox
        Dim b1inox As Double
        Dim c1inox As Double
        Dim c2inox As Double
        Dim hinox As Double
        Dim dinox As Double
        Dim tinox As Double


        'carbono
        If ActualTipoAco = enumTiposAco.Carbono Then
            ' Each Case computes the clear widths first and then classifies them. The overall
            ' class and the per-part classes use the same limits, so they stay consistent.
            Select Case Me.Type
                Case Is = ProfileType.I_Homogeneo
                    ' For a rolled profile, the outstand is half the flange minus half the web
                    ' minus the root radius. Example: b = 200, tw = 10, r = 18, tf = 15, h = 400
                    ' gives c1 = 100 - 5 - 18 = 77 and hcarbono = 400 - 30 - 36 = 334.
                    c1carbono = b / 2 - tw / 2 - r
                    hcarbono = h - (tf * 2) - (r * 2)
                    If Fabrication = ProfileFabrication.Welded Then
                        ' Welded profiles replace r by r times the square root of 2, about 1.414
                        ' r, in both deductions. With r = 5, each outstand loses 7.07 instead of
                        ' 5.
                        c1carbono = b / 2 - tw / 2 - r * (2) ^ 0.5
                        hcarbono = h - (tf * 2) - (r * 2 * (2) ^ 0.5)
                    End If

                    ' The overall class is the first tier whose web and flange limits both hold.
                    ' Because the limits grow from tier to tier, this equals the larger of the web
                    ' and flange classes set below. With the example above and epsilon() = 1,
                    ' 334/10 = 33.4 fails 33 but passes 38, and 77/15 ≈ 5.1 passes 9, so the
                    ' result is 2. And does not short-circuit, so both sides are evaluated.
                    If (hcarbono / tw <= 33 * epsilon()) And (c1carbono / tf <= 9 * epsilon()) Then
                        ClasseCompr = 1
                    ElseIf (hcarbono / tw <= 38 * epsilon()) And (c1carbono / tf <= 10 * epsilon()) Then
                        ClasseCompr = 2
                    ElseIf (hcarbono / tw <= 42 * epsilon()) And (c1carbono / tf <= 14 * epsilon()) Then
                        ClasseCompr = 3
                    Else
                        ClasseCompr = 4
                    End If

                    ' The web class is recomputed on its own with the same 33, 38, 42 tiers, so
                    ' callers can see which part governs.
                    If (hcarbono / tw <= 33 * epsilon()) Then
                        SectionClass.N_Web = 1
                    ElseIf (hcarbono / tw <= 38 * epsilon()) Then
                        SectionClass.N_Web = 2
                    ElseIf (hcarbono / tw <= 42 * epsilon()) Then
                        SectionClass.N_Web = 3
                    Else
                        SectionClass.N_Web = 4
                    End If
                    ' Both flanges share b and tf here, so one ratio sets N_Flange1 and N_Flange2
                    ' to the same class.
                    If (c1carbono / tf <= 9 * epsilon()) Then
                        SectionClass.N_Flange1 = 1
                        SectionClass.N_Flange2 = 1
                    ElseIf (c1carbono / tf <= 10 * epsilon()) Then
                        SectionClass.N_Flange1 = 2
                        SectionClass.N_Flange2 = 2
                    ElseIf (c1carbono / tf <= 14 * epsilon()) Then
                        SectionClass.N_Flange1 = 3
                        SectionClass.N_Flange2 = 3
                    Else
                        SectionClass.N_Flange1 = 4
                        SectionClass.N_Flange2 = 4
                    End If


                Case Is = ProfileType.I_Assimetrico
                    ' The single radius r is copied into r1 and r2, overwriting whatever they
                    ' held, so both flange roots use the same radius.
                    r1 = r
                    r2 = r
                    c1carbono = b1 / 2 - tw / 2 - r1
                    c2carbono = b2 / 2 - tw / 2 - r2
                    ' The web depth deducts each flange thickness t1 and t2 and each root once,
                    ' because the flanges can differ.
                    hcarbono = h - t1 - t2 - r1 - r2
                    If Fabrication = ProfileFabrication.Welded Then
                        c1carbono = b1 / 2 - tw / 2 - r1 * (2) ^ 0.5
                        c2carbono = b2 / 2 - tw / 2 - r2 * (2) ^ 0.5
                        hcarbono = h - t1 - t2 - r1 * (2) ^ 0.5 - r2 * (2) ^ 0.5
                    End If

                    ' All three parts must pass a tier together, so the result equals the largest
                    ' of N_Web, N_Flange1 and N_Flange2.
                    If (hcarbono / tw <= 33 * epsilon()) And (c1carbono / t1 <= 9 * epsilon()) And (c2carbono / t2 <= 9 * epsilon()) Then
                        ClasseCompr = 1
                    ElseIf (hcarbono / tw <= 38 * epsilon()) And (c1carbono / t1 <= 10 * epsilon()) And (c2carbono / t2 <= 10 * epsilon()) Then
                        ClasseCompr = 2
                    ElseIf (hcarbono / tw <= 42 * epsilon()) And (c1carbono / t1 <= 14 * epsilon()) And (c2carbono / t2 <= 14 * epsilon()) Then
                        ClasseCompr = 3
                    Else
                        ClasseCompr = 4
                    End If

                    If (hcarbono / tw <= 33 * epsilon()) Then
                        SectionClass.N_Web = 1
                    ElseIf (hcarbono / tw <= 38 * epsilon()) Then
                        SectionClass.N_Web = 2
                    ElseIf (hcarbono / tw <= 42 * epsilon()) Then
                        SectionClass.N_Web = 3
                    Else
                        SectionClass.N_Web = 4
                    End If

                    ' Each flange is classed against its own thickness, so N_Flange1 and N_Flange2
                    ' may differ. For example, t1 = 20 and t2 = 10 with equal outstands give
                    ' flange 2 a ratio twice as large.
                    If (c1carbono / t1 <= 9 * epsilon()) Then
                        SectionClass.N_Flange1 = 1
                    ElseIf (c1carbono / t1 <= 10 * epsilon()) Then
                        SectionClass.N_Flange1 = 2
                    ElseIf (c1carbono / t1 <= 14 * epsilon()) Then
                        SectionClass.N_Flange1 = 3
                    Else
                        SectionClass.N_Flange1 = 4
                    End If

                    If (c2carbono / t2 <= 9 * epsilon()) Then
                        SectionClass.N_Flange2 = 1
                    ElseIf (c2carbono / t2 <= 10 * epsilon()) Then
                        SectionClass.N_Flange2 = 2
                    ElseIf (c2carbono / t2 <= 14 * epsilon()) Then
                        SectionClass.N_Flange2 = 3
                    Else
                        SectionClass.N_Flange2 = 4
                    End If

                Case Is = ProfileType.Tubular
                    ' The outer dimension h serves as the diameter and tw as the wall thickness.
                    dcarbono = h
                    tcarbono = tw
                    'classe 1 limite 50
                    If (dcarbono / tcarbono <= 50 * epsilon() ^ 2) Then
                        ClasseCompr = 1
                    ElseIf (dcarbono / tcarbono <= 70 * epsilon() ^ 2) Then 'classe 2 limite 70
                        ClasseCompr = 2
                    ElseIf (dcarbono / tcarbono <= 90 * epsilon() ^ 2) Then
                        ClasseCompr = 3
                    Else
                        ClasseCompr = 4
                    End If

                Case Else
                    ' All remaining types are treated as box profiles with one wall thickness, tw,
                    ' for all four sides.
                    tcarbono = tw ' Está na classe C'sd Formas Tubulares
                    ' A user-defined shape with r = 0 deducts only the two wall thicknesses;
                    ' otherwise three thicknesses come off. Example: h = 200 and tw = 10 give 180
                    ' versus 170, a ratio of 18 versus 17.
                    If r = 0 And UserDefined = True Then
                        hcarbono = h - tcarbono * 2
                        b1carbono = b - tcarbono * 2
                    Else
                        hcarbono = h - (tcarbono * 3)
                        b1carbono = b - (tcarbono * 3)
                    End If

                    ' The depth side h and the width side b use the same 33, 38, 42 tiers and must
                    ' pass together.
                    If (hcarbono / tcarbono <= 33 * epsilon()) And (b1carbono / tcarbono <= 33 * epsilon()) Then
                        ClasseCompr = 1
                    ElseIf (hcarbono / tcarbono <= 38 * epsilon()) And (b1carbono / tcarbono <= 38 * epsilon()) Then
                        ClasseCompr = 2
                    ElseIf (hcarbono / tcarbono <= 42 * epsilon()) And (b1carbono / tcarbono <= 42 * epsilon()) Then
                        ClasseCompr = 3
                    Else
                        ClasseCompr = 4
                    End If

                    If (hcarbono / tcarbono <= 33 * epsilon()) Then
                        SectionClass.N_Web = 1
                    ElseIf (hcarbono / tcarbono <= 38 * epsilon()) Then
                        SectionClass.N_Web = 2
                    ElseIf (hcarbono / tcarbono <= 42 * epsilon()) Then
                        SectionClass.N_Web = 3
                    Else
                        SectionClass.N_Web = 4
                    End If

                    ' The width side b sets both flange classes, since the top and bottom walls
                    ' share b and tw.
                    If (b1carbono / tcarbono <= 33 * epsilon()) Then
                        SectionClass.N_Flange1 = 1
                        SectionClass.N_Flange2 = 1
                    ElseIf (b1carbono / tcarbono <= 38 * epsilon()) Then
                        SectionClass.N_Flange1 = 2
                        SectionClass.N_Flange2 = 2
                    ElseIf (b1carbono / tcarbono <= 42 * epsilon()) Then
                        SectionClass.N_Flange1 = 3
                        SectionClass.N_Flange2 = 3
                    Else
                        SectionClass.N_Flange1 = 4
                        SectionClass.N_Flange2 = 4
                    End If
            End Select

            ' Inox
        Else

            ' Reached for every steel type other than Carbono. The geometry matches the carbon
            ' branch, but the limits are lower.
            Select Case Me.Type
                Case Is = ProfileType.I_Homogeneo
                    c1inox = b / 2 - tw / 2 - r
                    hinox = h - (tf * 2) - (r * 2)

                    If Fabrication = ProfileFabrication.Welded Then
                        c1inox = b / 2 - tw / 2 - r * (2) ^ 0.5
                        hinox = h - (tf * 2) - (r * 2 * (2) ^ 0.5)
                    End If


                    ' InoxidavelCold gets larger flange limits (10, 10.4, 11.9) than the other
                    ' non-carbon types (9, 9.4, 11). The web limits of 25.7, 26.7 and 30.7 are the
                    ' same in both.
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then

                        ' With the carbon example and epsilon() = 1, the web ratio of 33.4 exceeds
                        ' 30.7. The web class and the overall class are therefore 4, although the
                        ' flange at 5.1 is class 1.
                        If (hinox / tw <= 25.7 * epsilon()) And (c1inox / tf <= 10 * epsilon()) Then
                            ClasseCompr = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) And (c1inox / tf <= 10.4 * epsilon()) Then
                            ClasseCompr = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) And (c1inox / tf <= 11.9 * epsilon()) Then
                            ClasseCompr = 3
                        Else
                            ClasseCompr = 4
                        End If

                        If (hinox / tw <= 25.7 * epsilon()) Then
                            SectionClass.N_Web = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) Then
                            SectionClass.N_Web = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) Then
                            SectionClass.N_Web = 3
                        Else
                            SectionClass.N_Web = 4
                        End If

                        If (c1inox / tf <= 10 * epsilon()) Then
                            SectionClass.N_Flange1 = 1
                            SectionClass.N_Flange2 = 1
                        ElseIf (c1inox / tf <= 10.4 * epsilon()) Then
                            SectionClass.N_Flange1 = 2
                            SectionClass.N_Flange2 = 2
                        ElseIf (c1inox / tf <= 11.9 * epsilon()) Then
                            SectionClass.N_Flange1 = 3
                            SectionClass.N_Flange2 = 3
                        Else
                            SectionClass.N_Flange1 = 4
                            SectionClass.N_Flange2 = 4
                        End If

                    Else


                        ' The overall class again equals the larger of the web and flange classes,
                        ' since 9 < 9.4 < 11 and 25.7 < 26.7 < 30.7.
                        If (hinox / tw <= 25.7 * epsilon()) And (c1inox / tf <= 9 * epsilon()) Then
                            ClasseCompr = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) And (c1inox / tf <= 9.4 * epsilon()) Then
                            ClasseCompr = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) And (c1inox / tf <= 11 * epsilon()) Then
                            ClasseCompr = 3
                        Else
                            ClasseCompr = 4
                        End If

                        If (hinox / tw <= 25.7 * epsilon()) Then
                            SectionClass.N_Web = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) Then
                            SectionClass.N_Web = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) Then
                            SectionClass.N_Web = 3
                        Else
                            SectionClass.N_Web = 4
                        End If

                        If (c1inox / tf <= 9 * epsilon()) Then
                            SectionClass.N_Flange1 = 1
                            SectionClass.N_Flange2 = 1
                        ElseIf (c1inox / tf <= 9.4 * epsilon()) Then
                            SectionClass.N_Flange1 = 2
                            SectionClass.N_Flange2 = 2
                        ElseIf (c1inox / tf <= 11 * epsilon()) Then
                            SectionClass.N_Flange1 = 3
                            SectionClass.N_Flange2 = 3
                        Else
                            SectionClass.N_Flange1 = 4
                            SectionClass.N_Flange2 = 4
                        End If

                    End If
                Case Is = ProfileType.I_Assimetrico
                    ' As in the carbon branch, r replaces r1 and r2 before the outstands are
                    ' formed.
                    r1 = r
                    r2 = r
                    c1inox = b1 / 2 - tw / 2 - r1
                    c2inox = b2 / 2 - tw / 2 - r2
                    hinox = h - t1 - t2 - r1 - r2

                    If Fabrication = ProfileFabrication.Welded Then
                        c1inox = b1 / 2 - tw / 2 - r1 * (2) ^ 0.5
                        c2inox = b2 / 2 - tw / 2 - r2 * (2) ^ 0.5
                        hinox = h - t1 - t2 - r1 * (2) ^ 0.5 - r2 * (2) ^ 0.5
                    End If

                    ' Unequal flanges are classed separately with the InoxidavelCold flange tiers,
                    ' and the overall class is the largest of the three parts.
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then

                        If (hinox / tw <= 25.7 * epsilon()) And (c1inox / t1 <= 10 * epsilon()) And (c2inox / t2 <= 10 * epsilon()) Then
                            ClasseCompr = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) And (c1inox / t1 <= 10.4 * epsilon()) And (c2inox / t2 <= 10.4 * epsilon()) Then
                            ClasseCompr = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) And (c1inox / t1 <= 11.9 * epsilon()) And (c2inox / t2 <= 11.9 * epsilon()) Then
                            ClasseCompr = 3
                        Else
                            ClasseCompr = 4
                        End If

                        If (hinox / tw <= 25.7 * epsilon()) Then
                            SectionClass.N_Web = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) Then
                            SectionClass.N_Web = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) Then
                            SectionClass.N_Web = 3
                        Else
                            SectionClass.N_Web = 4
                        End If

                        If (c1inox / t1 <= 10 * epsilon()) Then
                            SectionClass.N_Flange1 = 1
                        ElseIf (c1inox / t1 <= 10.4 * epsilon()) Then
                            SectionClass.N_Flange1 = 2
                        ElseIf (c1inox / t1 <= 11.9 * epsilon()) Then
                            SectionClass.N_Flange1 = 3
                        Else
                            SectionClass.N_Flange1 = 4
                        End If

                        If (c2inox / t2 <= 10 * epsilon()) Then
                            SectionClass.N_Flange2 = 1
                        ElseIf (c2inox / t2 <= 10.4 * epsilon()) Then
                            SectionClass.N_Flange2 = 2
                        ElseIf (c2inox / t2 <= 11.9 * epsilon()) Then
                            SectionClass.N_Flange2 = 3
                        Else
                            SectionClass.N_Flange2 = 4
                        End If

                    Else

                        ' Other non-carbon types use the 9, 9.4, 11 flange tiers for both flanges.
                        If (hinox / tw <= 25.7 * epsilon()) And (c1inox / t1 <= 9 * epsilon()) And (c2inox / t2 <= 9 * epsilon()) Then
                            ClasseCompr = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) And (c1inox / t1 <= 9.4 * epsilon()) And (c2inox / t2 <= 9.4 * epsilon()) Then
                            ClasseCompr = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) And (c1inox / t1 <= 11 * epsilon()) And (c2inox / t2 <= 11 * epsilon()) Then
                            ClasseCompr = 3
                        Else
                            ClasseCompr = 4
                        End If

                        If (hinox / tw <= 25.7 * epsilon()) Then
                            SectionClass.N_Web = 1
                        ElseIf (hinox / tw <= 26.7 * epsilon()) Then
                            SectionClass.N_Web = 2
                        ElseIf (hinox / tw <= 30.7 * epsilon()) Then
                            SectionClass.N_Web = 3
                        Else
                            SectionClass.N_Web = 4
                        End If

                        If (c1inox / t1 <= 9 * epsilon()) Then
                            SectionClass.N_Flange1 = 1
                        ElseIf (c1inox / t1 <= 9.4 * epsilon()) Then
                            SectionClass.N_Flange1 = 2
                        ElseIf (c1inox / t1 <= 11 * epsilon()) Then
                            SectionClass.N_Flange1 = 3
                        Else
                            SectionClass.N_Flange1 = 4
                        End If

                        If (c2inox / t2 <= 9 * epsilon()) Then
                            SectionClass.N_Flange2 = 1
                        ElseIf (c2inox / t2 <= 9.4 * epsilon()) Then
                            SectionClass.N_Flange2 = 2
                        ElseIf (c2inox / t2 <= 11 * epsilon()) Then
                            SectionClass.N_Flange2 = 3
                        Else
                            SectionClass.N_Flange2 = 4
                        End If

                    End If

                Case Is = ProfileType.Tubular
                    ' The tube diameter and wall again come from h and tw. The stainless tube uses
                    ' the same 50, 70, 90 epsilon() squared limits as carbon steel and leaves
                    ' SectionClass unchanged.
                    dinox = h
                    tinox = tw
                    'classe 1 limite 50
                    If (dinox / tinox <= 50 * epsilon() ^ 2) Then
                        ClasseCompr = 1
                    ElseIf (dinox / tinox <= 70 * epsilon() ^ 2) Then 'classe 2 limite 70
                        ClasseCompr = 2
                    ElseIf (dinox / tinox <= 90 * epsilon() ^ 2) Then
                        ClasseCompr = 3
                    Else
                        ClasseCompr = 4
                    End If

                Case Else
                    ' Unlike carbon steel, stainless box profiles always deduct two wall
                    ' thicknesses, whatever r and UserDefined hold. Example: h = 200 and tw = 10
                    ' give hinox = 180 and a ratio of 18.
                    tinox = tw
                    hinox = h - (tinox * 2)
                    b1inox = b - (tinox * 2)

                    ' Both sides of the box use the stainless web tiers of 25.7, 26.7 and 30.7 and
                    ' must pass together.
                    If (hinox / tinox <= 25.7 * epsilon()) And (b1inox / tinox <= 25.7 * epsilon()) Then
                        ClasseCompr = 1
                    ElseIf (hinox / tinox <= 26.7 * epsilon()) And (b1inox / tinox <= 26.7 * epsilon()) Then
                        ClasseCompr = 2
                    ElseIf (hinox / tinox <= 30.7 * epsilon()) And (b1inox / tinox <= 30.7 * epsilon()) Then
                        ClasseCompr = 3
                    Else
                        ClasseCompr = 4
                    End If

                    If (hinox / tinox <= 25.7 * epsilon()) Then
                        SectionClass.N_Web = 1
                    ElseIf (hinox / tinox <= 26.7 * epsilon()) Then
                        SectionClass.N_Web = 2
                    ElseIf (hinox / tinox <= 30.7 * epsilon()) Then
                        SectionClass.N_Web = 3
                    Else
                        SectionClass.N_Web = 4
                    End If

                    ' The width side sets both flange classes together, as in the carbon box.
                    If (b1inox / tinox <= 25.7 * epsilon()) Then
                        SectionClass.N_Flange1 = 1
                        SectionClass.N_Flange2 = 1
                    ElseIf (b1inox / tinox <= 26.7 * epsilon()) Then
                        SectionClass.N_Flange1 = 2
                        SectionClass.N_Flange2 = 2
                    ElseIf (b1inox / tinox <= 30.7 * epsilon()) Then
                        SectionClass.N_Flange1 = 3
                        SectionClass.N_Flange2 = 3
                    Else
                        SectionClass.N_Flange1 = 4
                        SectionClass.N_Flange2 = 4
                    End If

            End Select

        End If


    End Function

#End Region

#End Region

End Class
