Imports System.Math
Imports System.Drawing.Drawing2D
Partial Public Class clsSection


    Overloads Function classeNMzTemp(ByVal N As Double, Optional ByVal FireDesign As Boolean = False, Optional ByVal Temperature As Double = 20, Optional ByVal EpsilonFunctionOfTemperature As Boolean = False) As Short

        Dim C As Double, kmaj As Double
        Dim X1, X2, X3, X4, X5, X6, X7, X8, X9, X10, X11, X12, X13, X14, X15, X16, X17, X18 As Double
        Dim A1, A2, A3 As Double, ProfileTypetemp As ProfileType, Fabricationtemp As ProfileFabrication

        ' 0 is what the function returns if no branch below assigns a class.
        classeNMzTemp = 0

        If ActualTipoAco = enumTiposAco.Carbono Then
            Select Case Type
                Case ProfileType.I
                    ' X1 is the flange outstand beyond web and radius, and X2 is the web depth
                    ' clear of flanges and radii; for example b=200, tw=10, r=15 gives
                    ' X1=100-5-15=80.
                    X1 = b / 2 - tw / 2 - r
                    X2 = h - tf * 2 - r * 2

                    ' Welded sections use r times Sqrt(2), so the same numbers give
                    ' X1=100-5-21.21=73.79.
                    If Fabrication = ProfileFabrication.Welded Then
                        X1 = b / 2 - tw / 2 - r * Sqrt(2)
                        X2 = h - tf * 2 - r * 2 * Sqrt(2)
                    End If

                    ' With b=200, tf=10, Aorig=5000 and N=0, X10=100+(4000-5000)/40=75. A value
                    ' below X1 is reset to b/2, and X1 never exceeds b/2 for non-negative tw and
                    ' r, so the flange test below is then always reached.
                    X10 = b / 2 + ((2 * b * tf - Aorig) * fy20 + N) / (4 * tf * fy20)
                    If FireDesign Then X10 = b / 2 + ((2 * b * tf - Aorig) * kfy(Temperature, False, False) * fy20 + N) / (4 * tf * kfy(Temperature, False, False) * fy20)
                    If X10 < X1 Then X10 = b / 2

                    ' X9 is 2N/(Aorig*fy20)-1: it is -1 at N=0 and 1 at N=Aorig*fy20, and it is
                    ' clamped at 1 for larger N. It has no lower clamp, so negative N gives values
                    ' under -1.
                    X9 = 2 * N / (Aorig * (fy20)) - 1
                    If FireDesign Then X9 = 2 * N / (Aorig * kfy(Temperature, False, False) * (fy20)) - 1
                    If X9 > 1 Then X9 = 1

                    ' With X9=-1, b=200 and X1=80, X11=1-2*80/200=0.2 and
                    ' X12=0.57-0.042+0.0028=0.5308, so the class-3 flange limit is about
                    ' 21*0.729=15.3 times epsilon().
                    X11 = 1 - (1 - X9) / b * X1
                    X12 = 0.57 - 0.21 * X11 + 0.07 * (X11 ^ 2)


                    'flange
                    If X10 >= X1 Then
                        ' Flange and web are each classed on their own. Each chain starts at 0 and
                        ' only the first passing test sets it, so the tests run from strictest to
                        ' loosest.
                        SectionClass.NMz_Flange = 0
                        If X1 / tf <= 9 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 1
                        If X1 / tf <= 10 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 2
                        If X1 / tf <= 21 * epsilon() * Sqrt(X12) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 3
                        If X1 / tf > 21 * epsilon() * Sqrt(X12) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 4

                        SectionClass.NMz_Web = 0
                        If X2 / tw <= 33 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 1
                        If X2 / tw <= 38 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                        If X2 / tw <= 42 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 3
                        If X2 / tw > 42 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 4

                        ' The overall class needs both parts within the same level's limits, so it
                        ' equals the worse of the two part classes. The flange limits stay
                        ' ascending because X12 never drops below 0.4125, which keeps 21*Sqrt(X12)
                        ' above 10.
                        If X2 / tw <= 33 * epsilon() And X1 / tf <= 9 * epsilon() Then
                            classeNMzTemp = 1
                        ElseIf X2 / tw <= 38 * epsilon() And X1 / tf <= 10 * epsilon() Then
                            classeNMzTemp = 2
                        ElseIf X2 / tw <= 42 * epsilon() And X1 / tf <= 21 * epsilon() * Sqrt(X12) Then
                            classeNMzTemp = 3
                        Else
                            classeNMzTemp = 4
                        End If
                    End If

                Case ProfileType.SHS

                    ' Only h over tw is tested, against multiples of epsilon() squared, and N
                    ' plays no part. The other branch repeats this test unchanged.
                    X3 = h
                    X4 = tw

                    If X3 / X4 <= 50 * (epsilon() ^ 2) Then
                        classeNMzTemp = 1
                    ElseIf X3 / X4 <= 70 * (epsilon() ^ 2) Then
                        classeNMzTemp = 2
                    ElseIf X3 / X4 <= 90 * (epsilon() ^ 2) Then
                        classeNMzTemp = 3
                    Else
                        classeNMzTemp = 4
                    End If

                Case Else

                    X7 = tw
                    ' User-defined sections without a root radius subtract 2*tw to get the flat
                    ' widths; all other cases subtract 3*tw.
                    If r = 0 And UserDefined = True Then
                        X6 = h - X7 * 2
                        X5 = b - X7 * 2
                    Else
                        X6 = h - X7 * 3
                        X5 = b - X7 * 3
                    End If

                    ' A1 is 0.5 at N=0 and is clamped at 1. For example, X5=100, tw=5 and fy20=235
                    ' reach 1 at N=470000.
                    A1 = 0.5 + N / (4 * X5 * tw * fy20)
                    If FireDesign Then A1 = 0.5 + N / (4 * X5 * tw * kfy(Temperature, False, False) * fy20)
                    If A1 > 1 Then A1 = 1

                    ' Above 0.5 the class 1 and 2 width limits scale as 1/(13*A1-1), so A1=1 gives
                    ' 396/12=33 and 456/12=38 times epsilon(). At or below 0.5 the limits are
                    ' 36/A1 and 41.5/A1.
                    If A1 > 0.5 Then
                        If X5 / tw <= 396 * epsilon() / (13 * A1 - 1) And X6 / X7 <= 33 * epsilon() Then
                            classeNMzTemp = 1
                        ElseIf X5 / tw <= 456 * epsilon() / (13 * A1 - 1) And X6 / X7 <= 38 * epsilon() Then
                            classeNMzTemp = 2
                        End If
                    Else
                        If X5 / tw <= 36 * epsilon() / A1 And X6 / X7 <= 33 * epsilon() Then
                            classeNMzTemp = 1
                        ElseIf X5 / tw <= 41.5 * epsilon() / A1 And X6 / X7 <= 38 * epsilon() Then
                            classeNMzTemp = 2
                        End If
                    End If

                    ' A2, built like X9, is computed only when neither class 1 nor class 2 was
                    ' reached, and it chooses between class 3 and class 4.
                    If Not (classeNMzTemp = 1 Or classeNMzTemp = 2) Then
                        A2 = 2 * N / (Aorig * fy20) - 1
                        If FireDesign Then A2 = 2 * N / (Aorig * kfy(Temperature, False, False) * fy20) - 1
                        If A2 > 1 Then A2 = 1

                        ' Above -1, the limit 42/(0.67+0.33*A2) falls from near 123.5 to 42 times
                        ' epsilon() as A2 rises to 1. At -1 or below the second form applies, so
                        ' A2=-1 gives 62*2*1=124.
                        If A2 > -1 Then
                            If X5 / tw <= 42 * epsilon() / (0.67 + 0.33 * A2) And X6 / X7 <= 42 * epsilon() Then
                                classeNMzTemp = 3
                            Else
                                classeNMzTemp = 4
                            End If
                        Else
                            If X5 / tw <= 62 * epsilon() * (1 - A2) * Sqrt(-A2) And X6 / X7 <= 42 * epsilon() Then
                                classeNMzTemp = 3
                            Else
                                classeNMzTemp = 4
                            End If
                        End If
                    End If

            End Select
        Else

            Select Case Type
                Case ProfileType.I

                    X1 = b / 2 - tw / 2 - r
                    X2 = h - tf * 2 - r * 2

                    If Fabrication = ProfileFabrication.Welded Then
                        X1 = b / 2 - tw / 2 - r * Sqrt(2)
                        X2 = h - tf * 2 - r * 2 * Sqrt(2)
                    End If

                    X13 = b / 2 + ((2 * b * tf - Aorig) * fy20 + N) / (4 * tf * fy20)
                    If FireDesign Then X13 = b / 2 + ((2 * b * tf - Aorig) * kfy(Temperature, False, False) * fy20 + N) / (4 * tf * kfy(Temperature, False, False) * fy20)
                    If X13 < X1 Then X13 = b / 2

                    X14 = 2 * N / (Aorig * fy20) - 1
                    If FireDesign Then X14 = 2 * N / (Aorig * kfy(Temperature, False, False) * fy20) - 1
                    If X14 > 1 Then X14 = 1

                    X15 = 1 - (1 - X14) / b * X1
                    X16 = 0.57 - 0.21 * X15 + 0.07 * (X15 ^ 2)


                    'flange
                    If X13 >= X1 Then

                        ' Flange limits for enumTiposAco.InoxidavelCold are 10, 10.4 and 18.1,
                        ' against 9, 9.4 and 16.7 for other types in this branch; the web limits
                        ' are shared.
                        If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                            If X2 / tw <= 25.7 * epsilon() And X1 / tf <= 10 * epsilon() Then
                                classeNMzTemp = 1
                            ElseIf X2 / tw <= 26.7 * epsilon() And X1 / tf <= 10.4 * epsilon() Then
                                classeNMzTemp = 2
                            ElseIf X2 / tw <= 30.7 * epsilon() And X1 / tf <= 18.1 * epsilon() * Sqrt(X16) Then
                                classeNMzTemp = 3
                            Else
                                classeNMzTemp = 4
                            End If
                        Else
                            If X2 / tw <= 25.7 * epsilon() And X1 / tf <= 9 * epsilon() Then
                                classeNMzTemp = 1
                            ElseIf X2 / tw <= 26.7 * epsilon() And X1 / tf <= 9.4 * epsilon() Then
                                classeNMzTemp = 2
                            ElseIf X2 / tw <= 30.7 * epsilon() And X1 / tf <= 16.7 * epsilon() * Sqrt(X16) Then
                                classeNMzTemp = 3
                            Else
                                classeNMzTemp = 4
                            End If
                        End If

                    End If

                Case ProfileType.SHS

                    X17 = h
                    X18 = tw

                    If X17 / X18 <= 50 * (epsilon() ^ 2) Then
                        classeNMzTemp = 1
                    ElseIf X17 / X18 <= 70 * (epsilon() ^ 2) Then
                        classeNMzTemp = 2
                    ElseIf X17 / X18 <= 90 * (epsilon() ^ 2) Then
                        classeNMzTemp = 3
                    Else
                        classeNMzTemp = 4
                    End If

                Case Else

                    ' X10 to X12 are reused here for the thickness and the flat widths, which
                    ' always subtract 2*tw whatever r is.
                    X12 = tw
                    X11 = b - X12 * 2
                    X10 = h - X12 * 2

                    A1 = 0.5 + N / (4 * X11 * tw * fy20)
                    If FireDesign Then A1 = 0.5 + N / (4 * X11 * tw * kfy(Temperature, False, False) * fy20)
                    If A1 > 1 Then A1 = 1

                    ' The scheme matches the Carbono branch with other coefficients; A1=1 gives
                    ' class 1 and 2 width limits of 308/12=25.67 and 320/12=26.67 times epsilon().
                    If A1 > 0.5 Then
                        If X11 / tw <= 308 * epsilon() / (13 * A1 - 1) And X10 / X12 <= 25.7 * epsilon() Then
                            classeNMzTemp = 1
                        ElseIf X11 / tw <= 320 * epsilon() / (13 * A1 - 1) And X10 / X12 <= 26.7 * epsilon() Then
                            classeNMzTemp = 2
                        End If
                    Else
                        If X11 / tw <= 28 * epsilon() / A1 And X10 / X12 <= 25.7 * epsilon() Then
                            classeNMzTemp = 1
                        ElseIf X11 / tw <= 29.1 * epsilon() / A1 And X10 / X12 <= 26.7 * epsilon() Then
                            classeNMzTemp = 2
                        End If
                    End If

                    If Not (classeNMzTemp = 1 Or classeNMzTemp = 2) Then
                        A2 = 2 * N / (Aorig * fy20) - 1
                        If FireDesign Then A2 = 2 * N / (Aorig * kfy(Temperature, False, False) * fy20) - 1
                        If A2 > 1 Then A2 = 1

                        ' C sets the class-3 width limit 15.3*epsilon()*Sqrt(C): A2=1 gives C=4
                        ' and 30.6, A2=0 gives 7.81 and about 42.8, and A2=-1 gives 23.88 and
                        ' about 74.8.
                        If A2 > 0 Then
                            C = 8.2 / (1.05 + A2)
                        Else
                            C = 7.81 - 6.29 * A2 + 9.78 * (A2 ^ 2)
                        End If

                        If X11 / tw <= 15.3 * epsilon() * Sqrt(C) And X10 / X12 <= 30.7 * epsilon() Then
                            classeNMzTemp = 3
                        Else
                            classeNMzTemp = 4
                        End If
                    End If

            End Select

        End If

    End Function
End Class
