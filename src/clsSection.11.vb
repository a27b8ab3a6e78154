' Sorts a steel cross-section into class 1 to 4 by comparing its slenderness ratios (flat width
' over thickness, or diameter over thickness) against limits scaled by epsilon(). The limits
' differ between carbon and other steels. Alongside the returned overall class, the function
' records a separate class for each part in SectionClass.VMz_Web and SectionClass.VMz_Flange. For
' non-carbon I-type sections it also stores the stress-ratio terms it derives in ParametersClass.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class clsSection

    ''' <summary>
    ''' Returns 1 to 4, or 0 when the steel is carbon and Type matches none of its cases; in that
    ''' case the two part classes are also left untouched.
    ''' </summary>
    Function classeVMz() As Short


        Dim d As Double
        Dim psi As Double
        Dim hw As Double
        Dim bf As Double
        Dim tff As Double
        Dim cf As Double

        Dim ksigma As Double
        Dim classeM As Short
        If ActualTipoAco = enumTiposAco.Carbono Then
            Select Case Type
                Case ProfileType.IPE_OLD, ProfileType.HEA_OLD, ProfileType.HEB_OLD, ProfileType.HEM_OLD,
                     ProfileType.Angular_isolated
                    ' cf is the flat outstand of one flange half, and hw is the clear web depth
                    ' between the root radii.
                    cf = b / 2 - tw / 2 - r
                    hw = h - tf * 2 - r * 2
                    ' For welded sections each radius term is scaled by √2, so r = 10 removes
                    ' about 14.14 instead of 10.
                    If Fabrication = ProfileFabrication.Welded Then
                        cf = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        hw = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If
                    ' Each cascade starts from 0, and each later test fires only while the value
                    ' is still 0, so the lowest class whose limit holds wins. The final ">" test
                    ' catches every remaining ratio. A zero thickness with a positive width gives
                    ' an infinite ratio and lands in class 4.
                    SectionClass.VMz_Web = 0
                    If hw / tw <= 72 * epsilon() Then SectionClass.VMz_Web = 1
                    If hw / tw <= 83 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 2
                    If hw / tw <= 124 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 3
                    If hw / tw > 124 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 4

                    SectionClass.VMz_Flange = 0
                    If cf / tf <= 9 * epsilon() Then SectionClass.VMz_Flange = 1
                    If cf / tf <= 10 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 2
                    If cf / tf <= 14 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 3
                    If cf / tf > 14 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 4


                    ' The overall class needs both ratios inside the same tier, so it equals the
                    ' worse of the two part classes. For example, hw/tw = 70ε with cf/tf = 9.5ε
                    ' fails tier 1 on the flange and gives class 2.
                    If hw / tw <= 72 * epsilon() And cf / tf <= 9 * epsilon() Then
                        classeM = 1
                    ElseIf hw / tw <= 83 * epsilon() And cf / tf <= 10 * epsilon() Then
                        classeM = 2
                    ElseIf hw / tw <= 124 * epsilon() And cf / tf <= 14 * epsilon() Then
                        classeM = 3
                    Else
                        classeM = 4
                    End If


                Case ProfileType.CHS_OLD
                    d = h
                    tff = tw
                    ' Tube limits scale with epsilon squared rather than epsilon, and use the
                    ' outside size h over the wall thickness tw.
                    If d / tff <= 50 * epsilon() ^ 2 Then
                        classeM = 1
                    ElseIf d / tff <= 70 * epsilon() ^ 2 Then
                        classeM = 2
                    ElseIf d / tff <= 90 * epsilon() ^ 2 Then
                        classeM = 3
                    Else
                        classeM = 4
                    End If


                Case ProfileType.SHS_OLD, ProfileType.RHS_OLD
                    tff = tw
                    ' Only a user-defined hollow section with no corner radius subtracts two wall
                    ' thicknesses. All others subtract three, which shortens the flat widths used
                    ' in the ratios.
                    If r = 0 And UserDefined = True Then
                        hw = h - tff * 2
                        bf = b - tff * 2
                    Else
                        hw = h - tff * 3
                        bf = b - tff * 3
                    End If
                    If bf / tff <= 72 * epsilon() And hw / tff <= 33 * epsilon() Then
                        classeM = 1
                    ElseIf bf / tff <= 83 * epsilon() And hw / tff <= 38 * epsilon() Then
                        classeM = 2
                    ElseIf bf / tff <= 124 * epsilon() And hw / tff <= 42 * epsilon() Then
                        classeM = 3
                    Else
                        classeM = 4
                    End If


                    ' Here VMz_Web is graded on the width ratio bf/t against the 72/83/124 limits,
                    ' and VMz_Flange on the depth ratio hw/t against 33/38/42. This mirrors the
                    ' pairing used for the overall class above.
                    SectionClass.VMz_Web = 0
                    If bf / tff <= 72 * epsilon() Then SectionClass.VMz_Web = 1
                    If bf / tff <= 83 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 2
                    If bf / tff <= 124 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 3
                    If bf / tff > 124 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 4

                    SectionClass.VMz_Flange = 0
                    If hw / tff <= 33 * epsilon() Then SectionClass.VMz_Flange = 1
                    If hw / tff <= 38 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 2
                    If hw / tff <= 42 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 3
                    If hw / tff > 42 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 4

            End Select
        Else

            Select Case Type
                Case ProfileType.IPE_OLD, ProfileType.HEA_OLD, ProfileType.HEB_OLD, ProfileType.HEM_OLD,
                     ProfileType.Angular_isolated
                    cf = b / 2 - tw / 2 - r
                    hw = h - tf * 2 - r * 2
                    If Fabrication = ProfileFabrication.Welded Then
                        cf = b / 2 - tw / 2 - r * Math.Sqrt(2)
                        hw = h - tf * 2 - r * 2 * Math.Sqrt(2)
                    End If
                    ' psi and ksigma feed the class-3 limit below. For b = 200 and cf = 80, psi =
                    ' 0.2 and ksigma = 0.57 − 0.042 + 0.0028 = 0.5308, so √ksigma ≈ 0.729.
                    psi = 1 - 2 * cf / b
                    ksigma = 0.57 - 0.21 * psi + 0.07 * psi ^ 2
                    ' The derived values are kept so they can be read from ParametersClass after
                    ' the call.
                    ParametersClass.psi_VMz = psi
                    ParametersClass.ksigma_VMz = ksigma
                    ' In this branch only the flange ratio decides the class, and VMz_Web is not
                    ' assigned, so it keeps whatever value it already had.
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then

                        SectionClass.VMz_Flange = 0
                        If cf / tf <= 10 * epsilon() Then SectionClass.VMz_Flange = 1
                        If cf / tf <= 10.4 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 2
                        ' With √ksigma ≈ 0.729, the class-3 limit becomes about 13.2ε, which is
                        ' below the 10.4ε class-2 limit only when ksigma is small. The cascade
                        ' still picks the first limit that holds.
                        If cf / tf <= 18.1 * epsilon() * Math.Sqrt(ksigma) And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 3
                        If cf / tf > 18.1 * epsilon() * Math.Sqrt(ksigma) And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 4

                        If cf / tf <= 10 * epsilon() Then
                            classeM = 1
                        ElseIf cf / tf <= 10.4 * epsilon() Then
                            classeM = 2
                        ElseIf cf / tf <= 18.1 * epsilon() * Math.Sqrt(ksigma) Then
                            classeM = 3
                        Else
                            classeM = 4
                        End If
                    Else

                        SectionClass.VMz_Flange = 0
                        If cf / tf <= 9 * epsilon() Then SectionClass.VMz_Flange = 1
                        If cf / tf <= 9.4 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 2
                        ' Same cascade as the cold-formed case, with lower limits; with √ksigma ≈
                        ' 0.729, the class-3 limit is about 12.2ε.
                        If cf / tf <= 16.7 * epsilon() * Math.Sqrt(ksigma) And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 3
                        If cf / tf > 16.7 * epsilon() * Math.Sqrt(ksigma) And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 4


                        If cf / tf <= 9 * epsilon() Then
                            classeM = 1
                        ElseIf cf / tf <= 9.4 * epsilon() Then
                            classeM = 2
                        ElseIf cf / tf <= 16.7 * epsilon() * Math.Sqrt(ksigma) Then
                            classeM = 3
                        Else
                            classeM = 4
                        End If
                    End If


                ' The tube limits are the same for non-carbon steel as for carbon steel.
                Case ProfileType.CHS_OLD
                    d = h
                    tff = tw
                    If d / tff <= 50 * epsilon() ^ 2 Then
                        classeM = 1
                    ElseIf d / tff <= 70 * epsilon() ^ 2 Then
                        classeM = 2
                    ElseIf d / tff <= 90 * epsilon() ^ 2 Then
                        classeM = 3
                    Else
                        classeM = 4
                    End If


                ' Every remaining type, hollow rectangles included, lands here, and two wall
                ' thicknesses are always subtracted regardless of radius or the UserDefined flag.
                Case Else
                    tff = tw
                    bf = b - tff * 2
                    hw = h - tff * 2
                    If bf / tff <= 56 * epsilon() And hw / tff <= 25.7 * epsilon() Then
                        classeM = 1
                    ElseIf bf / tff <= 58.2 * epsilon() And hw / tff <= 26.7 * epsilon() Then
                        classeM = 2
                    ElseIf bf / tff <= 74.8 * epsilon() And hw / tff <= 30.7 * epsilon() Then
                        classeM = 3
                    Else
                        classeM = 4
                    End If


                    ' As in the carbon hollow-section case, the width ratio grades VMz_Web and the
                    ' depth ratio grades VMz_Flange.
                    SectionClass.VMz_Web = 0
                    If bf / tff <= 56 * epsilon() Then SectionClass.VMz_Web = 1
                    If bf / tff <= 58.2 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 2
                    If bf / tff <= 74.8 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 3
                    If bf / tff > 74.8 * epsilon() And SectionClass.VMz_Web = 0 Then SectionClass.VMz_Web = 4

                    SectionClass.VMz_Flange = 0
                    If hw / tff <= 25.7 * epsilon() Then SectionClass.VMz_Flange = 1
                    If hw / tff <= 26.7 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 2
                    If hw / tff <= 30.7 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 3
                    If hw / tff > 30.7 * epsilon() And SectionClass.VMz_Flange = 0 Then SectionClass.VMz_Flange = 4

            End Select


        End If


        ' classeM starts at 0 and is returned unchanged when no case assigned it.
        classeVMz = classeM
    End Function

End Class
