Option Explicit On

Imports System.Math

Partial Public Class clsSection

    Public Function classeNMyTemp(ByVal N As Double, Optional ByVal FireDesign As Boolean = False, Optional ByVal Temperature As Double = 20, Optional ByVal EpsilonFunctionOfTemperature As Boolean = False) As Int16

        ' Every branch of the Select below overwrites this 0 with a value from 1 to 4, so the
        ' function never returns 0.
        Dim classe As Int16 = 0
		Dim psi As Double
		Dim i, beta, bts, hts, bf As Double
		Dim Profile_Type1, Profile_Type2 As ProfileType

		' Carbon steel takes this branch. Every other ActualTipoAco value goes to the Else, which
		' uses its own limits and never writes SectionClass.
		If Me.ActualTipoAco = enumTiposAco.Carbono Then
			Select Case Me.Type
                Case 0 'I
                    ' bts is the flange outstand measured from the web face less the root radius,
                    ' and hts is the web depth between the flanges less both radii. Example: b =
                    ' 200, tw = 10, r = 15 give bts = 100 − 5 − 15 = 80. With h = 400 and tf = 20,
                    ' hts = 400 − 40 − 30 = 330.
                    bts = Me.b / 2 - Me.tw / 2 - Me.r
                    hts = Me.h - Me.tf * 2 - Me.r * 2
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        ' For welded profiles r is deducted times √2 rather than once. With b =
                        ' 200, tw = 10 and r = 6, the deduction is about 8.49 instead of 6, so bts
                        ' ≈ 86.5.
                        bts = Me.b / 2 - Me.tw / 2 - (Me.r * Sqrt(2))
                        hts = Me.h - Me.tf * 2 - (Me.r * 2 * Sqrt(2))
                    End If

                    ' This is the share of the clear web depth in compression, capped at 1.
                    ' Example: hts = 300, tw = 10, fy20 = 275 and N = 412500 give 412500 / 1650000
                    ' = 0.25. So i = 0.75, and the class 1 web limit becomes 396ε / 8.75 ≈ 45.3ε.
                    i = 1 / 2 + N / (2 * hts * Me.tw * Me.fy20)
                    If FireDesign Then
                        ' In fire design the yield strength is fy20 times kfy(Temperature, ...),
                        ' so the same N gives a larger compressed share and a stricter limit.
                        i = 1 / 2 + N / (2 * hts * Me.tw * kfy(Temperature, False, False) * Me.fy20)
                    End If
                    ' Only an upper cap is applied. A tensile (negative) N pushes i below 0.5, and
                    ' the else-branch limits 36ε/i and 41.5ε/i then grow as i shrinks.
                    If i > 1 Then i = 1

                    ' The element class is reset before the ladders so that a value from an
                    ' earlier call cannot survive.
                    SectionClass.NMy_Web = 0
                    ' The two formula pairs meet at i = 0.5: 396/(13·0.5 − 1) = 72 = 36/0.5, and
                    ' 456/5.5 ≈ 82.9 ≈ 41.5/0.5. So the class does not jump when the branch
                    ' switches.
                    If i > 1 / 2 Then
                        ' This web ladder can only produce 0, 1 or 2. A 0 left behind here is
                        ' turned into 3 or 4 further down.
                        If hts / Me.tw <= 396 * epsilon() / (13 * i - 1) Then SectionClass.NMy_Web = 1
                        If hts / Me.tw <= 456 * epsilon() / (13 * i - 1) And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                    Else
                        ' At N = 0, i is exactly 0.5 and this branch applies. It gives the pure
                        ' bending limits 72ε for class 1 and 83ε for class 2.
                        If hts / Me.tw <= 36 * epsilon() / i And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 1
                        If hts / Me.tw <= 41.5 * epsilon() / i And SectionClass.NMy_Web = 0 Then SectionClass.NMy_Web = 2
                    End If

                    SectionClass.NMy_Flange = 0
                    ' The "= 0" guards make the first satisfied limit win, so these lines must
                    ' stay in ascending order of their limits.
                    If bts / Me.tf <= 9 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 1
                    If bts / Me.tf <= 10 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 2
                    If bts / Me.tf <= 14 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 3
                    ' Because this last test uses > against the same 14ε that the class 3 test
                    ' uses with <=, one of the four lines always sets the flange class.
                    If bts / Me.tf > 14 * epsilon() And SectionClass.NMy_Flange = 0 Then SectionClass.NMy_Flange = 4

                    ' Section class 1 or 2 needs the web and the flange to pass limits of the same
                    ' class together. Otherwise classe stays 0 and drops to the class 3/4 test
                    ' below.
                    If i > 1 / 2 Then
                        ' classe is decided here from the raw ratios again, not from NMy_Web and
                        ' NMy_Flange. Example: ε = 1, i = 0.75, hts/tw = 30 passes the web limits
                        ' of 45.3 and 52.1, but bts/tf = 9.5 fails 9. So the If fails, the ElseIf
                        ' passes, and classe = 2.
                        If hts / Me.tw <= 396 * epsilon() / (13 * i - 1) And bts / Me.tf <= 9 * epsilon() Then
                            classe = 1
                        ElseIf hts / Me.tw <= 456 * epsilon() / (13 * i - 1) And bts / Me.tf <= 10 * epsilon() Then
                            classe = 2
                        End If
                    Else
                        If hts / Me.tw <= 36 * epsilon() / i And bts / Me.tf <= 9 * epsilon() Then
                            classe = 1
                        ElseIf hts / Me.tw <= 41.5 * epsilon() / i And bts / Me.tf <= 10 * epsilon() Then
                            classe = 2
                        End If
                    End If
                    ' classe is still 0 here, so the block below always ends with it at 3 or 4.
                    If classe <> 1 And classe <> 2 Then
                        ' Stress ratio across the web from N alone, capped at 1. Values at or
                        ' below −1 only arise for N ≤ 0, and they use the second formula. At psi =
                        ' −1 the two class 3 limits nearly agree: 42ε/0.34 ≈ 123.5ε against
                        ' 62ε·2·1 = 124ε.
                        psi = 2 * N / (Me.Aorig * Me.fy20) - 1
                        If FireDesign Then
                            psi = 2 * N / (Me.Aorig * kfy(Temperature, False, False) * Me.fy20) - 1
                        End If
                        If psi > 1 Then psi = 1
                        If psi > -1 Then
                            ' Class 3 needs both the web limit and the flange limit bts/tf ≤ 14ε.
                            ' Failing either one gives class 4.
                            If hts / Me.tw <= 42 * epsilon() / (0.67 + 0.33 * psi) And bts / Me.tf <= 14 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        Else
                            ' For psi < −1, Sqrt(−psi) is above 1, so the limit grows quickly with
                            ' tension. Example: psi = −2 (N = −0.5·Aorig·fy20) gives 62ε·3·√2 ≈
                            ' 263ε.
                            If hts / Me.tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) And bts / Me.tf <= 14 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        End If
                    End If

                    ' The web's own class 3 or 4 is worked out only when it did not reach class 1
                    ' or 2 above. The flange ladder has already covered classes 3 and 4.
                    If SectionClass.NMy_Web <> 1 And SectionClass.NMy_Web <> 2 Then
                        ' psi is derived again in the same way as above, so this block gives the
                        ' same stress ratio whether or not the combined block ran.
                        psi = 2 * N / (Me.Aorig * Me.fy20) - 1
                        If FireDesign Then
                            psi = 2 * N / (Me.Aorig * kfy(Temperature, False, False) * Me.fy20) - 1
                        End If
                        If psi > 1 Then psi = 1

                        If psi > -1 Then
                            ' This is the same web limit as the combined class 3 test, but without
                            ' the flange condition, so NMy_Web ends at 3 or 4.
                            If hts / Me.tw <= 42 * epsilon() / (0.67 + 0.33 * psi) Then
                                SectionClass.NMy_Web = 3
                            Else
                                SectionClass.NMy_Web = 4
                            End If
                        Else
                            If hts / Me.tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) Then
                                SectionClass.NMy_Web = 3
                            Else
                                SectionClass.NMy_Web = 4
                            End If
                        End If
                    End If

                ' Circular hollow section: h serves as the diameter and tw as the wall thickness.
                ' The limits scale with ε² and do not depend on N. Example: h = 219.1 and tw = 5
                ' give 43.8, which is class 1 when ε = 1.
                Case 2 'O
                    Dim bts2, hts2 As Double
                    hts2 = Me.h
                    bts2 = Me.tw
                    ' Only the diameter-to-thickness ratio matters here, so N and FireDesign have
                    ' no effect on round sections. Example: a ratio of 60 with ε = 1 fails 50 and
                    ' passes 70, giving class 2.
                    If hts2 / bts2 <= 50 * epsilon() ^ 2 Then
                        classe = 1
                    ElseIf hts2 / bts2 <= 70 * epsilon() ^ 2 Then
                        classe = 2
                    ElseIf hts2 / bts2 <= 90 * epsilon() ^ 2 Then
                        classe = 3
                    Else
                        classe = 4
                    End If

                Case Else 'H
                    Dim bts2, hts2 As Double
                    ' tw is taken as the thickness of all four walls, and tf is not read for this
                    ' shape.
                    bts2 = Me.tw
                    ' Flat width of the walls. Two wall thicknesses are deducted for a
                    ' user-defined section with no corner radius, three otherwise. Example: h =
                    ' 200 and tw = 10 give 180 or 170.
                    If Me.r = 0 And Me.UserDefined = True Then
                        hts2 = Me.h - bts2 * 2
                        bf = Me.b - bts2 * 2
                    Else
                        hts2 = Me.h - bts2 * 3
                        bf = Me.b - bts2 * 3
                    End If

                    ' The 4 in the denominator puts half of N on each of the two webs. Example:
                    ' hts2 = 180, tw = 10, fy20 = 355 and N = 639000 give 639000 / 2556000 = 0.25,
                    ' so beta = 0.75.
                    beta = 1 / 2 + N / (4 * hts2 * Me.tw * Me.fy20)
                    If FireDesign Then
                        beta = 1 / 2 + N / (4 * hts2 * Me.tw * kfy(Temperature, False, False) * Me.fy20)
                    End If
                    If beta > 1 Then beta = 1

                    If beta > 1 / 2 Then
                        ' Both walls of the hollow section are internal elements, so the width bf
                        ' is held to the internal compression limits 33ε, 38ε and 42ε.
                        If hts2 / Me.tw <= 396 * epsilon() / (13 * beta - 1) And bf / bts2 <= 33 * epsilon() Then
                            classe = 1
                        ElseIf hts2 / Me.tw <= 456 * epsilon() / (13 * beta - 1) And bf / bts2 <= 38 * epsilon() Then
                            classe = 2
                        End If
                    Else
                        If hts2 / Me.tw <= 36 * epsilon() / beta And bf / bts2 <= 33 * epsilon() Then
                            classe = 1
                        ElseIf hts2 / Me.tw <= 41.5 * epsilon() / beta And bf / bts2 <= 38 * epsilon() Then
                            classe = 2
                        End If
                    End If
                    ' classe is 0 here, because neither combined class 1 nor class 2 test passed.
                    If classe <> 1 And classe <> 2 Then
                        psi = 2 * N / (Me.Aorig * Me.fy20) - 1
                        If FireDesign Then
                            psi = 2 * N / (Me.Aorig * kfy(Temperature, False, False) * Me.fy20) - 1
                        End If
                        If psi > 1 Then psi = 1
                        If psi > -1 Then
                            ' At psi = 1 the web limit 42ε/(0.67 + 0.33) is exactly 42ε, the same
                            ' as the limit used for the wall width bf.
                            If hts2 / Me.tw <= 42 * epsilon() / (0.67 + 0.33 * psi) And bf / bts2 <= 42 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        Else
                            If hts2 / Me.tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) And bf / bts2 <= 42 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        End If
                    End If
			End Select
		Else

			' The stainless branch computes only classe. SectionClass.NMy_Web and NMy_Flange keep
			' whatever values they held before.
			Select Case Me.Type
                Case 0 'I
                    bts = Me.b / 2 - Me.tw / 2 - Me.r
                    hts = Me.h - Me.tf * 2 - Me.r * 2
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        bts = Me.b / 2 - Me.tw / 2 - (Me.r * Sqrt(2))
                        hts = Me.h - Me.tf * 2 - (Me.r * 2 * Sqrt(2))
                    End If

                    ' beta plays the same part as i in the carbon branch, with the same fire
                    ' scaling and the same upper cap at 1.
                    beta = 1 / 2 + N / (2 * hts * Me.tw * Me.fy20)
                    If FireDesign Then
                        beta = 1 / 2 + N / (2 * hts * Me.tw * kfy(Temperature, False, False) * Me.fy20)
                    End If
                    If beta > 1 Then beta = 1


                    ' Cold-formed stainless allows wider flange outstands (10ε, 10.4ε, 11.9ε) than
                    ' other stainless (9ε, 9.4ε, 11ε). The web limits are the same for both.
                    If Me.ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        ' The stainless web limits 308/320 and 28/29.1 sit below the carbon
                        ' 396/456 and 36/41.5, so the same geometry can drop a class.
                        If beta > 1 / 2 Then
                            ' These pairs also meet at beta = 0.5: 308/5.5 = 56 = 28/0.5, and
                            ' 320/5.5 ≈ 58.2 = 29.1/0.5.
                            If hts / Me.tw <= 308 * epsilon() / (13 * beta - 1) And bts / Me.tf <= 10 * epsilon() Then
                                classe = 1
                            ElseIf hts / Me.tw <= 320 * epsilon() / (13 * beta - 1) And bts / Me.tf <= 10.4 * epsilon() Then
                                classe = 2
                            End If
                        Else
                            If hts / Me.tw <= 28 * epsilon() / beta And bts / Me.tf <= 10 * epsilon() Then
                                classe = 1
                            ElseIf hts / Me.tw <= 29.1 * epsilon() / beta And bts / Me.tf <= 10.4 * epsilon() Then
                                classe = 2
                            End If
                        End If

                        ' The class 3 web limit here comes from a buckling factor, not from the
                        ' 42ε/(0.67 + 0.33psi) form used for carbon steel.
                        If classe <> 1 And classe <> 2 Then
                            psi = 2 * N / (Me.Aorig * Me.fy20) - 1
                            If FireDesign Then
                                psi = 2 * N / (Me.Aorig * kfy(Temperature, False, False) * Me.fy20) - 1
                            End If
                            If psi > 1 Then psi = 1
                            ' Buckling factor for an internal element under stress ratio psi. At
                            ' psi = 1 it is 8.2/2.05 = 4.0, which gives 15.3ε·2 = 30.6ε. At psi =
                            ' −1 it is 23.88, which gives about 74.8ε.
                            Dim Kσ As Double
                            If psi > 0 Then
                                Kσ = 8.2 / (1.05 + psi)
                            Else
                                Kσ = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                            End If
                            ' Example: psi = 0.5 gives Kσ = 8.2/1.55 ≈ 5.29 and √Kσ ≈ 2.30, so the
                            ' web passes class 3 when hts/tw ≤ 35.2ε. At psi = 0, Kσ = 7.81 and
                            ' the limit is about 42.8ε.
                            If hts / Me.tw <= 15.3 * epsilon() * Sqrt(Kσ) And bts / Me.tf <= 11.9 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        End If

                    Else

                        ' The web formulas match the cold-formed branch. Only the flange outstand
                        ' limits 9ε, 9.4ε and 11ε differ.
                        If beta > 1 / 2 Then
                            If hts / Me.tw <= 308 * epsilon() / (13 * beta - 1) And bts / Me.tf <= 9 * epsilon() Then
                                classe = 1
                            ElseIf hts / Me.tw <= 320 * epsilon() / (13 * beta - 1) And bts / Me.tf <= 9.4 * epsilon() Then
                                classe = 2
                            End If
                        Else
                            If hts / Me.tw <= 28 * epsilon() / beta And bts / Me.tf <= 9 * epsilon() Then
                                classe = 1
                            ElseIf hts / Me.tw <= 29.1 * epsilon() / beta And bts / Me.tf <= 9.4 * epsilon() Then
                                classe = 2
                            End If
                        End If

                        If classe <> 1 And classe <> 2 Then
                            psi = 2 * N / (Me.Aorig * Me.fy20) - 1
                            If FireDesign Then
                                psi = 2 * N / (Me.Aorig * kfy(Temperature, False, False) * Me.fy20) - 1
                            End If
                            If psi > 1 Then psi = 1
                            Dim Kσ As Double

                            ' Both formulas give about 7.81 at psi = 0, so testing with >= here
                            ' and > elsewhere does not change the result.
                            If psi >= 0 Then
                                Kσ = 8.2 / (1.05 + psi)
                            Else
                                Kσ = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                            End If

                            ' As in the cold-formed branch, class 3 needs both elements to pass.
                            ' Otherwise the section is class 4.
                            If hts / Me.tw <= 15.3 * epsilon() * Sqrt(Kσ) And bts / Me.tf <= 11 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        End If
                    End If

                Case 2 'O
                    Dim bts2, hts2 As Double
                    hts2 = Me.h
                    bts2 = Me.tw
                    ' Stainless round sections use the same 50, 70 and 90 times ε² bounds as
                    ' carbon, so the result depends only on h/tw and epsilon().
                    If hts2 / bts2 <= 50 * epsilon() ^ 2 Then
                        classe = 1
                    ElseIf hts2 / bts2 <= 70 * epsilon() ^ 2 Then
                        classe = 2
                    ElseIf hts2 / bts2 <= 90 * epsilon() ^ 2 Then
                        classe = 3
                    Else
                        classe = 4
                    End If

                ' Stainless rectangular hollow sections always deduct two wall thicknesses,
                ' whatever the corner radius.
                Case Else 'H
                    Dim bts2, hts2 As Double
                    bts2 = Me.tw
                    hts2 = Me.h - bts2 * 2
                    bf = Me.b - bts2 * 2

                    ' Example: h = 200 and tw = 10 give hts2 = 180 here, where the carbon branch
                    ' would give 170 whenever r is nonzero.
                    beta = 1 / 2 + N / (4 * hts2 * Me.tw * Me.fy20)
                    If FireDesign Then
                        beta = 1 / 2 + N / (4 * hts2 * Me.tw * kfy(Temperature, False, False) * Me.fy20)
                    End If
                    If beta > 1 Then beta = 1

                    If beta > 1 / 2 Then
                        ' The wall width limits 25.7ε and 26.7ε for bf apply for class 1 and 2
                        ' whatever the value of beta.
                        If hts2 / Me.tw <= 308 * epsilon() / (13 * beta - 1) And bf / bts2 <= 25.7 * epsilon() Then
                            classe = 1
                        ElseIf hts2 / Me.tw <= 320 * epsilon() / (13 * beta - 1) And bf / bts2 <= 26.7 * epsilon() Then
                            classe = 2
                        End If
                    Else
                        If hts2 / Me.tw <= 28 * epsilon() / beta And bf / bts2 <= 25.7 * epsilon() Then
                            classe = 1
                        ElseIf hts2 / Me.tw <= 29.1 * epsilon() / beta And bf / bts2 <= 26.7 * epsilon() Then
                            classe = 2
                        End If
                    End If
                    If classe <> 1 And classe <> 2 Then
                        psi = 2 * N / (Me.Aorig * Me.fy20) - 1
                        If FireDesign Then
                            psi = 2 * N / (Me.Aorig * kfy(Temperature, False, False) * Me.fy20) - 1
                        End If
                        ' With psi capped at 1, Kσ = 8.2/2.05 = 4.0 and the web limit is 15.3ε·2 =
                        ' 30.6ε, close to the 30.7ε wall limit below.
                        If psi > 1 Then psi = 1
                        Dim Kσ As Double

                        If psi > 0 Then
                            Kσ = 8.2 / (1.05 + psi)
                        Else
                            Kσ = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                        End If

                        ' Class 3 needs both the web and the wall width to pass, so a slender wall
                        ' alone makes the section class 4.
                        If hts2 / Me.tw <= 15.3 * epsilon() * Sqrt(Kσ) And bf / bts2 <= 30.7 * epsilon() Then
                            classe = 3
                        Else
                            classe = 4
                        End If
                    End If
            End Select

		End If
		' The value is between 1 and 4 from whichever branch ran.
		Return classe

	End Function

    Public Function classeNMz(ByVal N As Double) As Int16
        Dim classe As Int16 = 0
        Dim beta, hts, bts, bf, psi, ksigma, alfa As Double
        Dim Profile_Type1, Profile_Type2 As ProfileType

        If Me.ActualTipoAco = enumTiposAco.Carbono Then
            Select Case Me.Type
                Case 0 'I
                    ' These are the same outstand and web-depth formulas as in classeNMyTemp,
                    ' including the √2 deduction for welded profiles.
                    bts = Me.b / 2 - Me.tw / 2 - Me.r
                    hts = Me.h - Me.tf * 2 - Me.r * 2
                    If Me.Fabrication = ProfileFabrication.Welded Then
                        bts = Me.b / 2 - Me.tw / 2 - (Me.r * Sqrt(2))
                        hts = Me.h - Me.tf * 2 - (Me.r * 2 * Sqrt(2))
                    End If

                    ' This width is derived from N and from the split of area between web and
                    ' flanges. If it falls below the outstand bts it is reset to b/2. Example: b =
                    ' 200, tf = 15, Aorig = 8000, fy20 = 275, N = 0 give 100 + (−2000·275)/16500 ≈
                    ' 66.7. That is below bts = 85 (tw = 10, r = 10), so bf becomes 100.
                    bf = Me.b / 2 + ((2 * Me.b * Me.tf - Me.Aorig) * Me.fy20 + N) / (4 * Me.tf * Me.fy20)
                    If bf < bts Then bf = Me.b / 2

                    ' Unlike classeNMyTemp, psi is not capped here. For example, N =
                    ' 1.2·Aorig·fy20 gives psi = 1.4 and so beta above 1.
                    psi = 2 * N / (Me.Aorig * fy20) - 1
                    ' This is the stress ratio across the flange outstand, found by scaling the
                    ' drop from 1 to psi over width b down to the width bts. It is stored in
                    ' psi_NMz, not psi itself. Example: psi = −1, b = 200, bts = 80 give beta = 1
                    ' − 2·80/200 = 0.2.
                    beta = 1 - (1 - psi) / Me.b * bts
                    ParametersClass.psi_NMz = beta
                    ' Buckling factor for the outstand. With beta = 1 it is 0.43, and 21ε·√0.43 ≈
                    ' 13.8ε, close to the 14ε used for major-axis bending. With beta = 0.2 it is
                    ' about 0.53.
                    ksigma = 0.57 - 0.21 * beta + 0.07 * beta ^ 2
                    ParametersClass.ksigma_NMz = ksigma
                    ' If bf is still below bts, nothing in this block runs. In that case classe
                    ' stays 0 and the NMz element classes keep whatever values they held before.
                    If bf >= bts Then
                        SectionClass.NMz_Flange = 0
                        ' Example: beta = 0.2 gives ksigma ≈ 0.531 and √ksigma ≈ 0.729, so the
                        ' class 3 outstand limit is about 15.3ε instead of 13.8ε at beta = 1.
                        If bts / Me.tf <= 9 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 1
                        If bts / Me.tf <= 10 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 2
                        If bts / Me.tf <= 21 * epsilon() * Sqrt(ksigma) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 3
                        If bts / Me.tf > 21 * epsilon() * Sqrt(ksigma) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 4
                        SectionClass.NMz_Web = 0
                        ' The web limits here do not depend on N.
                        If hts / Me.tw <= 33 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 1
                        If hts / Me.tw <= 38 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                        If hts / Me.tw <= 42 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 3
                        If hts / Me.tw > 42 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 4

                        ' The combined test mirrors the two ladders. Each class needs both
                        ' elements within that class's limits, and the first class that fits wins.
                        If hts / Me.tw <= 33 * epsilon() And bts / Me.tf <= 9 * epsilon() Then
                            classe = 1
                        ElseIf hts / Me.tw <= 38 * epsilon() And bts / Me.tf <= 10 * epsilon() Then
                            classe = 2
                        ElseIf hts / Me.tw <= 42 * epsilon() And bts / Me.tf <= 21 * epsilon() * Sqrt(ksigma) Then
                            classe = 3
                        Else
                            classe = 4
                        End If

                    End If

                Case 2 'O
                    Dim bts2, hts2 As Double
                    hts2 = Me.h
                    bts2 = Me.tw
                    ' N plays no part for round sections, so this matches the round-section result
                    ' of classeNMyTemp.
                    If hts2 / bts2 <= 50 * epsilon() ^ 2 Then
                        classe = 1
                    ElseIf hts2 / bts2 <= 70 * epsilon() ^ 2 Then
                        classe = 2
                    ElseIf hts2 / bts2 <= 90 * epsilon() ^ 2 Then
                        classe = 3
                    Else
                        classe = 4
                    End If

                Case Else 'H
                    Dim bts2, hts2 As Double
                    bts2 = Me.tw
                    ' For minor-axis bending the walls along b act as the webs, so hts2 takes
                    ' the b side and bf the h side here.
                    If Me.r = 0 And Me.UserDefined = True Then
                        hts2 = Me.b - bts2 * 2
                        bf = Me.h - bts2 * 2
                    Else
                        hts2 = Me.b - bts2 * 3
                        bf = Me.h - bts2 * 3
                    End If

                    ' alfa is the compressed share of the wall along b, with half of N on each
                    ' wall. Example: b = 150, tw = 8 and r > 0 give hts2 = 126. With N = 0, alfa =
                    ' 0.5, and the class 1 limit is 36ε/0.5 = 72ε.
                    alfa = 1 / 2 + N / (4 * hts2 * Me.tw * Me.fy20)
                    If alfa > 1 Then alfa = 1
                    ' The capped alfa is stored whether or not the later class tests use it.
                    ParametersClass.alfa_NMz = alfa
                    SectionClass.NMz_Web = 0
                    If alfa > 1 / 2 Then
                        ' As in classeNMyTemp, this ladder stops at class 2. A 0 left here is
                        ' resolved to 3 or 4 by the block further down.
                        If hts2 / Me.tw <= 396 * epsilon() / (13 * alfa - 1) Then SectionClass.NMz_Web = 1
                        If hts2 / Me.tw <= 456 * epsilon() / (13 * alfa - 1) And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                    Else
                        If hts2 / Me.tw <= 36 * epsilon() / alfa And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 1
                        If hts2 / Me.tw <= 41.5 * epsilon() / alfa And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                    End If
                    SectionClass.NMz_Flange = 0
                    If bf / Me.tf <= 33 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 1
                    If bf / Me.tf <= 38 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 2
                    If bf / Me.tf <= 42 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 3
                    If bf / Me.tf > 42 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 4

                    ' The combined class 1 and 2 tests pair the alfa-based wall limits with the
                    ' 33ε and 38ε internal limits for bf.
                    If alfa > 1 / 2 Then
                        If hts2 / Me.tw <= 396 * epsilon() / (13 * alfa - 1) And bf / bts2 <= 33 * epsilon() Then
                            classe = 1
                        ElseIf hts2 / Me.tw <= 456 * epsilon() / (13 * alfa - 1) And bf / bts2 <= 38 * epsilon() Then
                            classe = 2
                        End If
                    Else
                        If hts2 / Me.tw <= 36 * epsilon() / alfa And bf / bts2 <= 33 * epsilon() Then
                            classe = 1
                        ElseIf hts2 / Me.tw <= 41.5 * epsilon() / alfa And bf / bts2 <= 38 * epsilon() Then
                            classe = 2
                        End If
                    End If

                    ' psi_NMz is written only when this block runs, so after a class 1 or 2 result
                    ' it keeps its earlier value.
                    If classe <> 1 And classe <> 2 Then
                        psi = 2 * N / (Me.Aorig * fy20) - 1
                        ParametersClass.psi_NMz = psi
                        ' psi is not capped above here. A value above 1 makes the divisor 0.67 +
                        ' 0.33·psi exceed 1, which lowers the limit below 42ε.
                        If psi > -1 Then
                            If hts2 / Me.tw <= 42 * epsilon() / (0.67 + 0.33 * psi) And bf / bts2 <= 42 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        Else
                            If hts2 / Me.tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) And bf / bts2 <= 42 * epsilon() Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        End If
                    End If

                    ' The element web class is completed to 3 or 4 using the same psi test as the
                    ' combined check, but without the bf condition.
                    If SectionClass.NMz_Web <> 1 And SectionClass.NMz_Web <> 2 Then
                        psi = 2 * N / (Me.Aorig * fy20) - 1
                        ParametersClass.psi_NMz = psi
                        If psi > -1 Then
                            If hts2 / Me.tw <= 42 * epsilon() / (0.67 + 0.33 * psi) Then
                                SectionClass.NMz_Web = 3
                            Else
                                SectionClass.NMz_Web = 4
                            End If
                        Else
                            If hts2 / Me.tw <= 62 * epsilon() * (1 - psi) * Sqrt(-psi) Then
                                SectionClass.NMz_Web = 3
                            Else
                                SectionClass.NMz_Web = 4
                            End If
                        End If
                    End If
            End Select

        Else

            Select Case Me.Type
                Case 0 'I
                    bts = Me.b / 2 - Me.tw / 2 - Me.r
                    hts = Me.h - Me.tf * 2 - Me.r * 2

                    If Me.Fabrication = ProfileFabrication.Welded Then
                        bts = Me.b / 2 - Me.tw / 2 - (Me.r * Sqrt(2))
                        hts = Me.h - Me.tf * 2 - (Me.r * 2 * Sqrt(2))
                    End If

                    ' bf and the bf < bts fallback work as in the carbon branch. When bf < bts,
                    ' classe stays 0 and no SectionClass field is written.
                    bf = Me.b / 2 + ((2 * Me.b * Me.tf - Me.Aorig) * Me.fy20 + N) / (4 * Me.tf * Me.fy20)
                    If bf < bts Then bf = Me.b / 2

                    psi = 2 * N / (Me.Aorig * fy20) - 1
                    ' beta is again stored in psi_NMz, and ksigma in ksigma_NMz, before the bf
                    ' check, so both are set even when the function returns 0.
                    beta = 1 - (1 - psi) / Me.b * bts
                    ParametersClass.psi_NMz = beta
                    ksigma = 0.57 - 0.21 * beta + 0.07 * beta ^ 2
                    ParametersClass.ksigma_NMz = ksigma

                    If bf >= bts Then

                        ' Cold-formed and other stainless differ only in the flange limits: 10,
                        ' 10.4 and 18.1√ksigma against 9, 9.4 and 16.7√ksigma. The web ladder is
                        ' the same in both.
                        If Me.ActualTipoAco = enumTiposAco.InoxidavelCold Then

                            SectionClass.NMz_Flange = 0
                            If bts / Me.tf <= 10 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 1
                            If bts / Me.tf <= 10.4 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 2
                            ' 18.1·√0.43 ≈ 11.9, and in the other stainless branch 16.7·√0.43 ≈
                            ' 11.0. Both match the class 3 outstand limits used for major-axis
                            ' bending.
                            If bts / Me.tf <= 18.1 * epsilon() * Sqrt(ksigma) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 3
                            If bts / Me.tf > 18.1 * epsilon() * Sqrt(ksigma) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 4

                            SectionClass.NMz_Web = 0
                            ' The stainless web limits for minor-axis bending are fixed at 25.7ε,
                            ' 26.7ε and 30.7ε and do not depend on N.
                            If hts / Me.tw <= 25.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 1
                            If hts / Me.tw <= 26.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                            If hts / Me.tw <= 30.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 3
                            If hts / Me.tw > 30.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 4

                            ' classe takes the first class whose web and flange limits both pass.
                            ' Class 4 is the fallback.
                            If hts / Me.tw <= 25.7 * epsilon() And bts / Me.tf <= 10 * epsilon() Then
                                classe = 1
                            ElseIf hts / Me.tw <= 26.7 * epsilon() And bts / Me.tf <= 10.4 * epsilon() Then
                                classe = 2
                            ElseIf hts / Me.tw <= 30.7 * epsilon() And bts / Me.tf <= 18.1 * epsilon() * Sqrt(ksigma) Then
                                classe = 3
                            Else
                                classe = 4
                            End If

                        Else

                            SectionClass.NMz_Flange = 0
                            If bts / Me.tf <= 9 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 1
                            If bts / Me.tf <= 9.4 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 2
                            ' Example: with ksigma ≈ 0.531, the class 3 outstand limit is
                            ' 16.7·0.729 ≈ 12.2ε.
                            If bts / Me.tf <= 16.7 * epsilon() * Sqrt(ksigma) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 3
                            If bts / Me.tf > 16.7 * epsilon() * Sqrt(ksigma) And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 4

                            SectionClass.NMz_Web = 0
                            If hts / Me.tw <= 25.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 1
                            If hts / Me.tw <= 26.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                            If hts / Me.tw <= 30.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 3
                            If hts / Me.tw > 30.7 * epsilon() And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 4

                            If hts / Me.tw <= 25.7 * epsilon() And bts / Me.tf <= 9 * epsilon() Then
                                classe = 1
                            ElseIf hts / Me.tw <= 26.7 * epsilon() And bts / Me.tf <= 9.4 * epsilon() Then
                                classe = 2
                            ElseIf hts / Me.tw <= 30.7 * epsilon() And bts / Me.tf <= 16.7 * epsilon() * Sqrt(ksigma) Then
                                classe = 3
                            Else
                                classe = 4
                            End If
                        End If
                    End If

                Case 2 'O
                    Dim bts2, hts2 As Double
                    hts2 = Me.h
                    bts2 = Me.tw
                    ' This is the same round-section test as everywhere else in this file, and N
                    ' is not used.
                    If hts2 / bts2 <= 50 * epsilon() ^ 2 Then
                        classe = 1
                    ElseIf hts2 / bts2 <= 70 * epsilon() ^ 2 Then
                        classe = 2
                    ElseIf hts2 / bts2 <= 90 * epsilon() ^ 2 Then
                        classe = 3
                    Else
                        classe = 4
                    End If

                Case Else 'H
                    Dim bts2, hts2 As Double
                    ' For minor-axis bending of the stainless hollow section, the walls along b
                    ' act as the webs. So bf takes the web limits together with alfa, and hts2
                    ' takes the internal compression limits.
                    bts2 = Me.tw
                    ' bf is the flat width along b and hts2 the flat width along h. Both always
                    ' deduct two wall thicknesses, whatever r or UserDefined hold.
                    bf = Me.b - bts2 * 2
                    hts2 = Me.h - bts2 * 2

                    ' Unlike the carbon branch, alfa is computed here from bf rather than from
                    ' hts2.
                    alfa = 1 / 2 + N / (4 * bf * Me.tw * Me.fy20)
                    ' Only an upper cap is applied, so tension lowers alfa below 0.5 and widens
                    ' the 28ε/alfa limits. Example: b = 150, tw = 8 give bf = 134, and N = 0 gives
                    ' a class 1 web limit of 56ε.
                    If alfa > 1 Then alfa = 1
                    ParametersClass.alfa_NMz = alfa

                    ' This ladder sets NMz_Web only to 1 or 2. A 0 left here is filled in with 3
                    ' or 4 by the block near the end.
                    SectionClass.NMz_Web = 0
                    If alfa > 1 / 2 Then
                        If bf / Me.tw <= 308 * epsilon() / (13 * alfa - 1) Then SectionClass.NMz_Web = 1
                        If bf / Me.tw <= 320 * epsilon() / (13 * alfa - 1) And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                    Else
                        If bf / Me.tw <= 28 * epsilon() / alfa And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 1
                        If bf / Me.tw <= 29.1 * epsilon() / alfa And SectionClass.NMz_Web = 0 Then SectionClass.NMz_Web = 2
                    End If

                    ' The ladder always ends at a value from 1 to 4, because the last line uses >
                    ' against the same 30.7ε bound.
                    SectionClass.NMz_Flange = 0
                    If hts2 / Me.tf <= 25.7 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 1
                    If hts2 / Me.tf <= 26.7 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 2
                    If hts2 / Me.tf <= 30.7 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 3
                    If hts2 / Me.tf > 30.7 * epsilon() And SectionClass.NMz_Flange = 0 Then SectionClass.NMz_Flange = 4

                    ' Class 1 and 2 need the bf limits based on alfa together with hts2/tw within
                    ' 25.7ε or 26.7ε.
                    If alfa > 1 / 2 Then
                        If bf / Me.tw <= 308 * epsilon() / (13 * alfa - 1) And hts2 / bts2 <= 25.7 * epsilon() Then
                            classe = 1
                        ElseIf bf / Me.tw <= 320 * epsilon() / (13 * alfa - 1) And hts2 / bts2 <= 26.7 * epsilon() Then
                            classe = 2
                        End If
                    Else
                        If bf / Me.tw <= 28 * epsilon() / alfa And hts2 / bts2 <= 25.7 * epsilon() Then
                            classe = 1
                        ElseIf bf / Me.tw <= 29.1 * epsilon() / alfa And hts2 / bts2 <= 26.7 * epsilon() Then
                            classe = 2
                        End If
                    End If

                    ' psi and the resulting ksigma are stored in ParametersClass only when this
                    ' block runs. Otherwise the values from the I-section or an earlier call
                    ' remain.
                    If classe <> 1 And classe <> 2 Then
                        psi = 2 * N / (Me.Aorig * fy20) - 1
                        ParametersClass.psi_NMz = psi
                        ' Example: psi = −0.5 gives ksigma = 7.81 + 3.145 + 2.445 = 13.4 and
                        ' √ksigma ≈ 3.66, so the class 3 limit for bf/tw is about 56.0ε.
                        If psi > 0 Then
                            ksigma = 8.2 / (1.05 + psi)
                        Else
                            ksigma = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                        End If
                        ParametersClass.ksigma_NMz = ksigma
                        If bf / Me.tw <= 15.3 * epsilon() * Sqrt(ksigma) And hts2 / bts2 <= 30.7 * epsilon() Then
                            classe = 3
                        Else
                            classe = 4
                        End If
                    End If

                    ' The element web class repeats the ksigma calculation of the combined test
                    ' and overwrites psi_NMz and ksigma_NMz with the same values.
                    If SectionClass.NMz_Web <> 1 And SectionClass.NMz_Web <> 2 Then
                        psi = 2 * N / (Me.Aorig * fy20) - 1
                        ParametersClass.psi_NMz = psi
                        If psi > 0 Then
                            ksigma = 8.2 / (1.05 + psi)
                        Else
                            ksigma = 7.81 - 6.29 * psi + 9.78 * psi ^ 2
                        End If
                        ParametersClass.ksigma_NMz = ksigma
                        If bf / Me.tw <= 15.3 * epsilon() * Sqrt(ksigma) Then
                            SectionClass.NMz_Web = 3
                        Else
                            SectionClass.NMz_Web = 4
                        End If
                    End If

            End Select

        End If


        Return classe

    End Function


End Class
