' Classifies a cross-section from 1 to 4 for bending about the z axis by comparing the
' width-to-thickness ratios of its plate elements with limits scaled by epsilon(). The single
' function first branches on ActualTipoAco (carbon or any other steel type), then on Type: IPE,
' CHS, or any other type, which is handled as a box of uniform wall thickness. Each branch has its
' own set of limits. Besides returning the overall class, the IPE branches write psi_Mz and
' ksigma_Mz to ParametersClass and the flange class to SectionClass. The box branches write both
' the web and flange classes, so callers can read element classes after the call.
Partial Public Class clsSection

    ''' <summary>
    ''' The result is the lowest class whose limits the section meets, and a ratio equal to a limit
    ''' counts as meeting it. Only the IPE and Case Else branches update SectionClass, and only IPE
    ''' updates ParametersClass, so after a CHS call those fields keep the values from an earlier
    ''' call.
    ''' </summary>
    Function classeMz() As Short
        Dim c As Double
        Dim alfrbw As Double
        Dim alfrbf As Double
        Dim ht As Double
        Dim bt As Double
        Dim Ksigma As Double
        Dim Psi As Double
        Dim cWeb, cFlange, tWall As Double

        ' Carbon steel uses one table of limits, and every other ActualTipoAco value falls into
        ' the Else branch with its own tables.
        If Me.ActualTipoAco = enumTiposAco.Carbono Then
            Select Case Me.Type
                Case ProfileType.IPE
                    ' c is half the width, minus half the web thickness, minus r. For example, b =
                    ' 100, tw = 6 and r = 7 give c = 50 - 3 - 7 = 40.
                    c = b / 2 - tw / 2 - r
                    alfrbf = h - tf * 2 - r * 2
                    ' Welded profiles deduct r·√2 instead of r, so the same example gives c ≈ 50 -
                    ' 3 - 9.90 = 37.10.
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        c = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        alfrbf = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If

                    ' In the rolled case Psi reduces to (tw + 2r)/b. For the example, Psi = 1 -
                    ' 80/100 = 0.2 and Ksigma = 0.57 - 0.042 + 0.0028 = 0.5308. That makes √Ksigma
                    ' ≈ 0.729, so the class 3 limit becomes about 21 × 0.729 ≈ 15.3 times
                    ' epsilon().
                    Psi = 1 - 2 * c / b
                    Ksigma = 0.57 - 0.21 * Psi + 0.07 * Psi ^ 2
                    Me.ParametersClass.psi_Mz = Psi
                    Me.ParametersClass.ksigma_Mz = Ksigma

                    ' Mz_Flange is reset to 0 first so that the "= 0" guards below store only the
                    ' first, lowest passing class. The last test catches any ratio above the class
                    ' 3 limit.
                    Me.SectionClass.Mz_Flange = 0
                    If c / tf <= 9 * epsilon() Then
                        Me.SectionClass.Mz_Flange = 1
                    End If
                    If c / tf <= 10 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 2
                    End If
                    If c / tf <= 21 * epsilon() * Math.Sqrt(Ksigma) And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 3
                    End If
                    If c / tf > 21 * epsilon() * Math.Sqrt(Ksigma) And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 4
                    End If
                    ' The returned class uses the same three limits as the stored flange class
                    ' above, so a limit changed in one place must be changed in the other.
                    If c / tf <= 9 * epsilon() Then
                        classeMz = 1
                    Else
                        If c / tf <= 10 * epsilon() Then
                            classeMz = 2
                        Else
                            If c / tf <= 21 * epsilon() * Math.Sqrt(Ksigma) Then
                                classeMz = 3
                            Else
                                classeMz = 4
                            End If
                        End If
                    End If

                ' Circular hollow sections compare h/tw against limits scaled by epsilon() squared
                ' rather than epsilon(), and they set no element classes.
                Case ProfileType.CHS
                    ht = h
                    bt = tw
                    If ht / bt <= 50 * epsilon() ^ 2 Then
                        classeMz = 1
                    Else
                        If ht / bt <= 70 * epsilon() ^ 2 Then
                            classeMz = 2
                        Else
                            If ht / bt <= 90 * epsilon() ^ 2 Then
                                classeMz = 3
                            Else
                                classeMz = 4
                            End If
                        End If
                    End If
                ' Every type other than IPE and CHS is treated as a box of wall thickness tw, with
                ' cWeb taken from b and cFlange from h.
                Case Else
                    tWall = tw
                    ' User-defined sections with r = 0 deduct two wall thicknesses from each
                    ' dimension, and all others deduct three. For example, b = 200 and tw = 10
                    ' give cWeb = 180 in the first case and 170 otherwise.
                    If r = 0 And UserDefined Then
                        cWeb = b - tWall * 2
                        cFlange = h - tWall * 2
                    Else
                        cWeb = b - tWall * 3
                        cFlange = h - tWall * 3
                    End If
                    ' A class is granted only when both ratios pass that class's pair of limits,
                    ' so the result is the worse of the two element classes. For example,
                    ' cWeb/tWall = 80·epsilon() and cFlange/tWall = 30·epsilon() fail class 1 on
                    ' the web, pass class 2, and return 2.
                    If cWeb / tWall <= 72 * epsilon() And cFlange / tWall <= 33 * epsilon() Then
                        classeMz = 1
                    Else
                        If cWeb / tWall <= 83 * epsilon() And cFlange / tWall <= 38 * epsilon() Then
                            classeMz = 2
                        Else
                            If cWeb / tWall <= 124 * epsilon() And cFlange / tWall <= 42 * epsilon() Then
                                classeMz = 3
                            Else
                                classeMz = 4
                            End If
                        End If
                    End If

                    ' Web and flange classes are stored separately, using the same cascade of
                    ' guarded tests, so either one can be better than the returned class.
                    Me.SectionClass.Mz_Web = 0
                    If cWeb / tWall <= 72 * epsilon() Then
                        Me.SectionClass.Mz_Web = 1
                    End If
                    If cWeb / tWall <= 83 * epsilon() And Me.SectionClass.Mz_Web = 0 Then
                        Me.SectionClass.Mz_Web = 2
                    End If
                    If cWeb / tWall <= 124 * epsilon() And Me.SectionClass.Mz_Web = 0 Then
                        Me.SectionClass.Mz_Web = 3
                    End If
                    If cWeb / tWall > 124 * epsilon() And Me.SectionClass.Mz_Web = 0 Then
                        Me.SectionClass.Mz_Web = 4
                    End If

                    Me.SectionClass.Mz_Flange = 0
                    If cFlange / tWall <= 33 * epsilon() Then
                        Me.SectionClass.Mz_Flange = 1
                    End If
                    If cFlange / tWall <= 38 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 2
                    End If
                    If cFlange / tWall <= 42 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 3
                    End If
                    If cFlange / tWall > 42 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 4
                    End If
            End Select
        Else
            ' For every non-carbon steel type, the IPE limits depend on whether ActualTipoAco is
            ' InoxidavelCold, while the CHS and box limits are shared by all of them.
            Select Case Me.Type
                Case ProfileType.IPE
                    ' alfrbw plays the role of c in the carbon branch, with the same rolled and
                    ' welded deductions.
                    alfrbw = b / 2 - tw / 2 - r
                    alfrbf = h - tf * 2 - r * 2
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        alfrbw = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        alfrbf = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If

                    ' Psi and Ksigma are computed exactly as for carbon steel, so the example b =
                    ' 100, tw = 6, r = 7 again gives Ksigma ≈ 0.531.
                    Psi = 1 - 2 * alfrbw / b
                    Ksigma = 0.57 - 0.21 * Psi + 0.07 * Psi ^ 2
                    Me.ParametersClass.psi_Mz = Psi
                    Me.ParametersClass.ksigma_Mz = Ksigma

                    ' InoxidavelCold uses the limits 10, 10.4 and 18.1·√Ksigma, and any other
                    ' non-carbon type uses 9, 9.4 and 16.7·√Ksigma. With √Ksigma ≈ 0.729, those
                    ' class 3 limits come to about 13.2 and 12.2 times epsilon().
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        Me.SectionClass.Mz_Flange = 0
                        If alfrbw / tf <= 10 * epsilon() Then
                            Me.SectionClass.Mz_Flange = 1
                        End If
                        If alfrbw / tf <= 10.4 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                            Me.SectionClass.Mz_Flange = 2
                        End If
                        If alfrbw / tf <= 18.1 * epsilon() * Math.Sqrt(Ksigma) And Me.SectionClass.Mz_Flange = 0 Then
                            Me.SectionClass.Mz_Flange = 3
                        End If
                        If alfrbw / tf > 18.1 * epsilon() * Math.Sqrt(Ksigma) And Me.SectionClass.Mz_Flange = 0 Then
                            Me.SectionClass.Mz_Flange = 4
                        End If
                        If alfrbw / tf <= 10 * epsilon() Then
                            classeMz = 1
                        Else
                            If alfrbw / tf <= 10.4 * epsilon() Then
                                classeMz = 2
                            Else
                                If alfrbw / tf <= 18.1 * epsilon() * Math.Sqrt(Ksigma) Then
                                    classeMz = 3
                                Else
                                    classeMz = 4
                                End If
                            End If
                        End If
                    Else
                        ' This follows the same reset-and-guard pattern with the lower limits,
                        ' then a nested If returns the matching class.
                        Me.SectionClass.Mz_Flange = 0
                        If alfrbw / tf <= 9 * epsilon() Then
                            Me.SectionClass.Mz_Flange = 1
                        End If
                        If alfrbw / tf <= 9.4 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                            Me.SectionClass.Mz_Flange = 2
                        End If
                        If alfrbw / tf <= 16.7 * epsilon() * Math.Sqrt(Ksigma) And Me.SectionClass.Mz_Flange = 0 Then
                            Me.SectionClass.Mz_Flange = 3
                        End If
                        If alfrbw / tf > 16.7 * epsilon() * Math.Sqrt(Ksigma) And Me.SectionClass.Mz_Flange = 0 Then
                            Me.SectionClass.Mz_Flange = 4
                        End If
                        If alfrbw / tf <= 9 * epsilon() Then
                            classeMz = 1
                        Else
                            If alfrbw / tf <= 9.4 * epsilon() Then
                                classeMz = 2
                            Else
                                If alfrbw / tf <= 16.7 * epsilon() * Math.Sqrt(Ksigma) Then
                                    classeMz = 3
                                Else
                                    classeMz = 4
                                End If
                            End If
                        End If
                    End If

                ' The CHS limits here are the same as in the carbon branch.
                Case ProfileType.CHS
                    ht = h
                    bt = tw
                    If ht / bt <= 50 * epsilon() ^ 2 Then
                        classeMz = 1
                    Else
                        If ht / bt <= 70 * epsilon() ^ 2 Then
                            classeMz = 2
                        Else
                            If ht / bt <= 90 * epsilon() ^ 2 Then
                                classeMz = 3
                            Else
                                classeMz = 4
                            End If
                        End If
                    End If
                Case Else
                    tWall = tw
                    ' Unlike the carbon branch, the box deduction is always two wall thicknesses,
                    ' whatever r or UserDefined hold.
                    cWeb = b - tWall * 2
                    cFlange = h - tWall * 2
                    ' As with carbon, both cWeb and cFlange must pass a class's limits for that
                    ' class to be returned.
                    If cWeb / tWall <= 56 * epsilon() And cFlange / tWall <= 25.7 * epsilon() Then
                        classeMz = 1
                    Else
                        If cWeb / tWall <= 58.2 * epsilon() And cFlange / tWall <= 26.7 * epsilon() Then
                            classeMz = 2
                        Else
                            If cWeb / tWall <= 74.8 * epsilon() And cFlange / tWall <= 30.7 * epsilon() Then
                                classeMz = 3
                            Else
                                classeMz = 4
                            End If
                        End If
                    End If

                    ' Element classes again use the reset-to-0 and guard pattern, so only the
                    ' lowest passing class is kept.
                    Me.SectionClass.Mz_Web = 0
                    If cWeb / tWall <= 56 * epsilon() Then
                        Me.SectionClass.Mz_Web = 1
                    End If
                    If cWeb / tWall <= 58.2 * epsilon() And Me.SectionClass.Mz_Web = 0 Then
                        Me.SectionClass.Mz_Web = 2
                    End If
                    If cWeb / tWall <= 74.8 * epsilon() And Me.SectionClass.Mz_Web = 0 Then
                        Me.SectionClass.Mz_Web = 3
                    End If
                    If cWeb / tWall > 74.8 * epsilon() And Me.SectionClass.Mz_Web = 0 Then
                        Me.SectionClass.Mz_Web = 4
                    End If

                    Me.SectionClass.Mz_Flange = 0
                    If cFlange / tWall <= 25.7 * epsilon() Then
                        Me.SectionClass.Mz_Flange = 1
                    End If
                    If cFlange / tWall <= 26.7 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 2
                    End If
                    If cFlange / tWall <= 30.7 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 3
                    End If
                    If cFlange / tWall > 30.7 * epsilon() And Me.SectionClass.Mz_Flange = 0 Then
                        Me.SectionClass.Mz_Flange = 4
                    End If
            End Select
        End If
    End Function

End Class
