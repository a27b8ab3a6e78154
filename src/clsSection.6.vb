' Works out the Eurocode 3 cross-section class (1 to 4) for bending about the parallel axis, and
' the shear area of the profile. classeMy picks a set of width-to-thickness limits by steel kind
' and profile type, all scaled by epsilon(). It returns the overall class. As side effects it also
' stores the separate web and flange classes in SectionClass and the mono-section parameters in
' ParametersClass. Av is independent of classeMy, but for mono sections it reads r1 and r2, which
' classeMy sets equal to r.
Option Explicit On
Option Strict On

Partial Public Class clsSection
    '-------------------------------------DIMENSIONS
    '-------------------------------------CLASSIFICATION
#Region "IS class, RHS Class, Alfa class, etc"
    ''' <summary>
    ''' returns the section classification, considering the stress ratio parallel to the applied moment, and in bending compression only
    ''' </summary>
    Public Function classeMy() As Short
        ' Starts at 0, but every branch of both Select Case blocks ends by assigning 1, 2, 3 or 4,
        ' so the returned class is always in that range.
        Dim tfs As Short = 0                'tfs represents the parallel axis properties
        ' Used only by the mono branches, where it holds the stress ratio -zgg/(h - zgg) that sets
        ' the class 3 and 4 web limits.
        Dim c As Double                         'variavel c as in EN1993-1-1 Table5.2
        '-----EC3 class parameters
        '-----------------------------------
        If ActualTipoAco = enumTiposAco.Carbono Then
            'carbon steel section classification according to clause 5.5 and Table 5.2
            Select Case Type
                ' Doubly symmetric I: the web and flange are classed separately into SectionClass,
                ' and tfs becomes the worse of the two.
                Case ProfileType.I
                    Dim c_Flange As Double                'variavel c as in EN1993-1-1 Table5.2
                    Dim c_Web As Double                   'variavel c as in EN1993-1-1 Table5.2
                    '-------------------------------get c1, c2
                    c_Flange = b / 2 - tw / 2 - r 'EN1993-1-1 (table 5.2. sheet1 of 3)
                    ' Clear web depth between the flanges, less both root radii, for example
                    ' h=400, tf=16, r=15 gives 338, so with tw=10 the ratio is 33.8.
                    c_Web = h - tf * 2 - r * 2 'flange class
                    ' Welded sections deduct r·√2 instead of r, for example b=200, tw=10, r=15
                    ' gives a flange outstand of 73.79 rather than 80.
                    If Fabrication = ProfileFabrication.Welded Then
                        c_Flange = (b / 2 - tw / 2 - r * Math.Sqrt(2)) 'EN1993-1-1 (table 5.2. sheet1 of 3)
                        c_Web = (h - tf * 2 - r * 2 * Math.Sqrt(2)) 'flange class
                    End If
                    'AXIAL Compression Web
                    SectionClass.My_Web = 0 'initialize to zero
                    ' Each later test also requires the class to still be 0, so the first
                    ' (smallest) limit met wins. A ratio exactly on a limit takes the lower class
                    ' because the tests use <=.
                    If c_Web / tw <= 72 * epsilon() Then SectionClass.My_Web = 1 'webclass 1 axial compression
                    If c_Web / tw <= 83 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                    If c_Web / tw <= 124 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 3 'webclass 3 axial compression
                    ' This catch-all means the web class never stays 0 after this block.
                    If c_Web / tw > 124 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 4 'webclass 4 axial compression
                    'AXIAL Compression Flanges
                    SectionClass.My_Flange = 0 'initialize to zero
                    ' With the flange example above (80/16 = 5.0) and epsilon() = 1, 5.0 <= 9
                    ' gives flange class 1.
                    If c_Flange / tf <= 9 * epsilon() Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                    If c_Flange / tf <= 10 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                    If c_Flange / tf <= 14 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                    If c_Flange / tf > 14 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression
                    ' Both parts must meet the same class limit, so tfs equals the larger of
                    ' My_Web and My_Flange, for example web class 1 and flange class 3 give 3.
                    If (c_Web / tw <= 72 * epsilon()) And (c_Flange / tf <= 9 * epsilon()) Then
                        tfs = 1
                    ElseIf (c_Web / tw <= 83 * epsilon()) And (c_Flange / tf <= 10 * epsilon()) Then
                        tfs = 2
                    ElseIf (c_Web / tw <= 124 * epsilon()) And (c_Flange / tf <= 14 * epsilon()) Then
                        tfs = 3
                    Else
                        tfs = 4
                    End If

                ' Mono-symmetric I: only flange 1 (b1, t1) is checked for outstand slenderness,
                ' and the web limit depends on alfa or on the stress ratio.
                Case ProfileType.mono 'EC3 1-1 table 5.2
                    ' Overwrites the fields r1 and r2 with r; Av reads these later for rolled mono
                    ' sections.
                    r1 = r : r2 = r
                    Dim cf1 As Double = b1 / 2 - tw / 2 - r1
                    Dim cw As Double = h - t1 - t2 - r1 - r2
                    If Fabrication = ProfileFabrication.Welded Then
                        cf1 = b1 / 2 - tw / 2 - r1 * Math.Sqrt(2)
                        cw = (h - t1 - t2 - r1 * Math.Sqrt(2) - r2 * Math.Sqrt(2))
                    End If
                    ' alfa = (b2·t2 − b1·t1 + tw·cw) / (2·tw·cw). Equal flange areas give exactly
                    ' 0.5. As an example, tw=10, cw=300, b2·t2=4000 and b1·t1=2250 give 4750/6000
                    ' ≈ 0.79. Values above 1 are capped at 1 on the next line.
                    Dim alfa As Double = 1 / (2 * tw * cw) * (b2 * t2 - b1 * t1 + tw * cw)
                    If alfa > 1 Then alfa = 1
                    'EC3 "classes" parameters
                    ParametersClass.alfa_My = alfa
                    '---------------------------------------------------------------------------
                    'AXIAL Compression Web
                    SectionClass.My_Web = 0
                    ' The two limit formulas meet at alfa = 0.5: 396/(13·0.5−1) = 72 and 36/0.5 =
                    ' 72, so the class 1 limit is continuous across the switch.
                    If alfa > 0.5 Then
                        ' With alfa ≈ 0.79 and epsilon() = 1 the class 1 limit is 396/9.29 ≈ 42.6.
                        If cw / tw <= 396 * epsilon() / (13 * alfa - 1) Then SectionClass.My_Web = 1 'web class 1 axial compr.
                        If cw / tw <= 456 * epsilon() / (13 * alfa - 1) And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                    Else
                        ' Only classes 1 and 2 are assigned here; a web that fails both stays 0
                        ' and is classed 3 or 4 in the stress-ratio block further down.
                        If cw / tw <= 36 * epsilon() / alfa And SectionClass.My_Web = 0 Then SectionClass.My_Web = 1 'web class 1 axial compr.
                        If cw / tw <= 41.5 * epsilon() / alfa And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compr.
                    End If
                    'AXIAL Compression Flanges!!!!!!!!!!!!!!!!!!!!!!!
                    SectionClass.My_Flange = 0 'initialize to zero
                    If cf1 / t1 <= 9 * epsilon() Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                    If cf1 / t1 <= 10 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                    If cf1 / t1 <= 14 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                    If cf1 / t1 > 14 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression
                    ' tfs can only become 1 or 2 here; otherwise it stays 0 and is settled by the
                    ' next block.
                    If alfa > 0.5 Then
                        If (cw / tw <= 396 * epsilon() / (13 * (alfa) - 1)) And (cf1 / t1 <= 9 * epsilon()) Then
                            tfs = 1
                        ElseIf (cw / tw <= 456 * epsilon() / (13 * (alfa) - 1)) And (cf1 / t1 <= 10 * epsilon()) Then
                            tfs = 2
                        End If
                    Else
                        If (cw / tw <= 36 * epsilon() / alfa) And (cf1 / t1 <= 9 * epsilon()) Then
                            tfs = 1
                        ElseIf (cw / tw <= 41.5 * epsilon() / alfa) And (cf1 / t1 <= 10 * epsilon()) Then
                            tfs = 2
                        End If
                    End If
                    ' This test is reached only when tfs is still 0. It computes the stress ratio
                    ' and stores it with zgg and h − zgg in ParametersClass before choosing
                    ' between classes 3 and 4.
                    If tfs <> 1 And tfs <> 2 Then
                        ' For example, zgg=150 and h=400 give c = −150/250 = −0.6, while zgg = h/2
                        ' gives exactly −1.
                        c = -zgg / (h - zgg)
                        'EC3 "classes" parameters
                        ParametersClass.psi_My = c
                        ParametersClass.vi_My = zgg : ParametersClass.vs_My = h - zgg
                        'AXIAL Compression top flange
                        If c > -1 Then
                            ' For c = −0.6 the web limit is 42/(0.67 − 0.198) ≈ 89.0·epsilon().
                            ' The flange must also meet the class 3 limit of 14, or the result is
                            ' 4.
                            If cw / tw <= 42 * epsilon() / (0.67 + 0.33 * (c)) And cf1 / t1 <= 14 * epsilon() Then
                                tfs = 3
                            Else
                                tfs = 4
                            End If
                        Else
                            ' For c <= −1 this formula gives 62·2·1 = 124 at c = −1, the same as
                            ' the I-section class 3 web limit.
                            If cw / tw <= 62 * epsilon() * (1 - c) * Math.Sqrt(-c) And cf1 / t1 <= 14 * epsilon() Then
                                tfs = 3
                            Else
                                tfs = 4
                            End If
                        End If
                    End If
                    ' This repeats the same stress-ratio test for the web alone, so My_Web ends at
                    ' 1 to 4. It writes the same psi, vi and vs values again.
                    If SectionClass.My_Web <> 1 And SectionClass.My_Web <> 2 Then
                        c = -zgg / (h - zgg)
                        'EC3 "classes" parameters
                        ParametersClass.psi_My = c
                        ParametersClass.vi_My = zgg : ParametersClass.vs_My = h - zgg
                        'AXIAL Compression Web
                        If c > -1 Then
                            If cw / tw <= 42 * epsilon() / (0.67 + 0.33 * (c)) Then
                                SectionClass.My_Web = 3
                            Else
                                SectionClass.My_Web = 4
                            End If
                        Else
                            If cw / tw <= 62 * epsilon() * (1 - c) * Math.Sqrt(-c) Then
                                SectionClass.My_Web = 3
                            Else
                                SectionClass.My_Web = 4
                            End If
                        End If
                    End If

                ' h is taken as the tube diameter and tw as the wall thickness. The limits scale
                ' with epsilon() squared, and SectionClass is left unchanged for tubes.
                Case ProfileType.CHS
                    Dim c_CHS = h
                    Dim t = tw
                    ' For example, h=200 and t=5 give 40, which is at most 50 when epsilon() = 1,
                    ' so the class is 1.
                    If c_CHS / t <= 50 * epsilon() ^ 2 Then
                        tfs = 1
                    ElseIf c_CHS / t <= 70 * epsilon() ^ 2 Then
                        tfs = 2
                    ElseIf c_CHS / t <= 90 * epsilon() ^ 2 Then
                        tfs = 3
                    Else
                        tfs = 4
                    End If
                ' Every other type (hollow rectangular and the rest) is classed from flat widths
                ' derived from the wall thickness tw.
                Case Else 'EC3-1-1 (5.5.2) (Table 5.2 - sheet3 of 3)
                    Dim t As Double = tw
                    Dim cf As Double
                    Dim cw As Double
                    ' A user-defined section with no corner radius deducts 2t, and otherwise 3t,
                    ' for example h=200, t=8 gives 184 or 176.
                    If r = 0 And UserDefined Then
                        cw = h - t * 2
                        cf = b - t * 2
                    Else
                        cw = h - t * 3
                        cf = b - t * 3
                    End If
                    If (cw / t <= 72 * epsilon()) And (cf / t <= 33 * epsilon()) Then
                        tfs = 1
                    ElseIf (cw / t <= 83 * epsilon()) And (cf / t <= 38 * epsilon()) Then
                        tfs = 2
                    ElseIf (cw / t <= 124 * epsilon()) And (cf / t <= 42 * epsilon()) Then
                        tfs = 3
                    Else
                        tfs = 4
                    End If
                    'AXIAL Compression Web
                    SectionClass.My_Web = 0 'initialize to zero
                    If cw / t <= 72 * epsilon() Then SectionClass.My_Web = 1 'webclass 1 axial compression
                    If cw / t <= 83 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                    If cw / t <= 124 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 3 'webclass 3 axial compression
                    If cw / t > 124 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 4 'webclass 4 axial compression
                    'AXIAL Compression Flanges
                    SectionClass.My_Flange = 0 'initialize to zero
                    If cf / t <= 33 * epsilon() Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                    If cf / t <= 38 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                    If cf / t <= 42 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                    If cf / t > 42 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression
            End Select
        Else
            '-----stainless steel section classification according to clause 3.6.1.5.2 and 3.6.1.5.3
            '---------------------------------------------------------
            '-------------------------------------------My
            Select Case Type
                ' Stainless I: the flat widths are computed as in the carbon case, but with
                ' stainless limits.
                Case ProfileType.I
                    Dim c_Flange As Double                'variavel c as in EN1993-1-1 Table5.2
                    Dim c_Web As Double                   'variavel c as in EN1993-1-1 Table5.2
                    c_Flange = b / 2 - tw / 2 - r                                          'EN1993-1-1 (table 5.2. sheet1 of 3)
                    c_Web = h - tf * 2 - r * 2
                    If Fabrication = ProfileFabrication.Welded Then
                        c_Flange = (b / 2 - tw / 2 - r * Math.Sqrt(2))                                      'EN1993-1-1 (table 5.2. sheet1 of 3)
                        c_Web = (h - tf * 2 - r * 2 * Math.Sqrt(2))                                        'flange class
                    End If

                    ' The InoxidavelCold grade and the other stainless grades share the web limits
                    ' 56/58.2/74.8 and differ only in flange limits (10/10.4/11.9 against
                    ' 9/9.4/11).
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        'AXIAL Compression Web
                        SectionClass.My_Web = 0 'initialize to zero
                        If c_Web / tw <= 56 * epsilon() Then SectionClass.My_Web = 1 'webclass 1 axial compression
                        If c_Web / tw <= 58.2 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                        If c_Web / tw <= 74.8 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 3 'webclass 3 axial compression
                        If c_Web / tw > 74.8 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 4 'webclass 4 axial compression
                        'AXIAL Compression Flanges
                        SectionClass.My_Flange = 0 'initialize to zero
                        If c_Flange / tf <= 10 * epsilon() Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                        If c_Flange / tf <= 10.4 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                        If c_Flange / tf <= 11.9 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                        If c_Flange / tf > 11.9 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression
                        ' tfs again equals the larger of the web and flange classes.
                        If (c_Web / tw <= 56 * epsilon()) And (c_Flange / tf <= 10 * epsilon()) Then
                            tfs = 1
                        ElseIf (c_Web / tw <= 58.2 * epsilon()) And (c_Flange / tf <= 10.4 * epsilon()) Then
                            tfs = 2
                        ElseIf (c_Web / tw <= 74.8 * epsilon()) And (c_Flange / tf <= 11.9 * epsilon()) Then
                            tfs = 3
                        Else
                            tfs = 4
                        End If
                    Else
                        'AXIAL Compression Web
                        SectionClass.My_Web = 0 'initialize to zero
                        If c_Web / tw <= 56 * epsilon() Then SectionClass.My_Web = 1 'webclass 1 axial compression
                        If c_Web / tw <= 58.2 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                        If c_Web / tw <= 74.8 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 3 'webclass 3 axial compression
                        If c_Web / tw > 74.8 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 4 'webclass 4 axial compression
                        'AXIAL Compression Flanges
                        SectionClass.My_Flange = 0 'initialize to zero
                        If c_Flange / tf <= 9 * epsilon() Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                        If c_Flange / tf <= 9.4 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                        If c_Flange / tf <= 11 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                        If c_Flange / tf > 11 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression
                        If (c_Web / tw <= 56 * epsilon()) And (c_Flange / tf <= 9 * epsilon()) Then
                            tfs = 1
                        ElseIf (c_Web / tw <= 58.2 * epsilon()) And (c_Flange / tf <= 9.4 * epsilon()) Then
                            tfs = 2
                        ElseIf (c_Web / tw <= 74.8 * epsilon()) And (c_Flange / tf <= 11 * epsilon()) Then
                            tfs = 3
                        Else
                            tfs = 4
                        End If
                    End If
                ' Stainless mono: the same geometry and alfa as the carbon case, with stainless
                ' limits. Classes 3 and 4 come from a buckling factor k_sigma_com instead of the
                ' carbon formulas.
                Case ProfileType.mono
                    r1 = r : r2 = r
                    Dim cf1 As Double = b1 / 2 - tw / 2 - r1
                    Dim cw As Double = h - t1 - t2 - r1 - r2
                    If Fabrication = ProfileFabrication.Welded Then
                        cf1 = b1 / 2 - tw / 2 - r1 * Math.Sqrt(2)
                        cw = (h - t1 - t2 - r1 * Math.Sqrt(2) - r2 * Math.Sqrt(2))
                    End If
                    Dim alfa As Double = 1 / (2 * tw * cw) * (b2 * t2 - b1 * t1 + tw * cw)
                    If alfa > 1 Then alfa = 1
                    'EC3 "classes" parameters
                    ParametersClass.alfa_My = alfa
                    '----------------------------------------------------------
                    If ActualTipoAco = enumTiposAco.InoxidavelCold Then
                        'AXIAL Compression Web
                        SectionClass.My_Web = 0
                        ' At alfa = 0.5 both formulas give 56·epsilon() for class 1 (308/5.5 and
                        ' 28/0.5), matching the stainless I-section web limit.
                        If alfa > 0.5 Then
                            If cw / tw <= 308 * epsilon() / (13 * (alfa) - 1) Then SectionClass.My_Web = 1 'webclass 1 axial compression
                            If cw / tw <= 320 * epsilon() / (13 * (alfa) - 1) And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                        Else
                            If cw / tw <= 28 * epsilon() / alfa And SectionClass.My_Web = 0 Then SectionClass.My_Web = 1 'webclass 1 axial compression
                            If cw / tw <= 29.1 * epsilon() / alfa And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                        End If

                        'AXIAL Compression Flanges!!!!!!!!!!!!!!!!!!!!!!!
                        SectionClass.My_Flange = 0 'initialize to zero
                        ' Flange 1 uses the InoxidavelCold flange limits 10/10.4/11.9 here.
                        If cf1 / t1 <= 10 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                        If cf1 / t1 <= 10.4 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                        If cf1 / t1 <= 11.9 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                        If cf1 / t1 > 11.9 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression

                        If alfa > 0.5 Then
                            If (cw / tw <= 308 * epsilon() / (13 * (alfa) - 1)) And (cf1 / t1 <= 10 * epsilon()) Then
                                tfs = 1
                            ElseIf (cw / tw <= 320 * epsilon() / (13 * (alfa) - 1)) And (cf1 / t1 <= 10.4 * epsilon()) Then
                                tfs = 2
                            End If
                        Else
                            If (cw / tw <= 28 * epsilon() / alfa) And (cf1 / t1 <= 10 * epsilon()) Then
                                tfs = 1
                            ElseIf (cw / tw <= 29.1 * epsilon() / alfa) And (cf1 / t1 <= 10.4 * epsilon()) Then
                                tfs = 2
                            End If
                        End If
                        ' This branch is reached only when tfs is still 0, and it stores psi, vi
                        ' and vs the same way as the carbon branch.
                        If tfs <> 1 And tfs <> 2 Then
                            c = -zgg / (h - zgg)
                            ParametersClass.psi_My = c
                            ParametersClass.vi_My = zgg : ParametersClass.vs_My = h - zgg
                            'AXIAL Compression top flange
                            Dim k_sigma_com As Double
                            ' For c = −1 the polynomial gives 7.81 + 6.29 + 9.78 = 23.88, and
                            ' 15.3·√23.88 ≈ 74.8, the same as the I-section class 3 web limit.
                            If c > 0 Then
                                k_sigma_com = 8.2 / (1.05 + c)
                            Else
                                k_sigma_com = 7.81 - 6.29 * c + 9.78 * c ^ 2
                            End If
                            ' For c = −0.6, k_sigma_com ≈ 15.10, so the web limit is about
                            ' 15.3·3.886 ≈ 59.5·epsilon().
                            If cw / tw <= 15.3 * epsilon() * Math.Sqrt(k_sigma_com) And cf1 / t1 <= 11.9 * epsilon() Then
                                tfs = 3
                            Else
                                tfs = 4
                            End If
                        End If
                        ' This is the web-only version of the block above, leaving My_Web at 1 to
                        ' 4.
                        If SectionClass.My_Web <> 1 And SectionClass.My_Web <> 2 Then
                            c = -zgg / (h - zgg)
                            ParametersClass.psi_My = c
                            ParametersClass.vi_My = zgg : ParametersClass.vs_My = h - zgg
                            'AXIAL Compression Web
                            Dim k_sigma_com As Double
                            If c > 0 Then
                                k_sigma_com = 8.2 / (1.05 + c)
                            Else
                                k_sigma_com = 7.81 - 6.29 * c + 9.78 * c ^ 2
                            End If
                            If cw / tw <= 15.3 * epsilon() * Math.Sqrt(k_sigma_com) Then
                                SectionClass.My_Web = 3
                            Else
                                SectionClass.My_Web = 4
                            End If
                        End If
                    Else
                        'AXIAL Compression Web
                        SectionClass.My_Web = 0
                        ' For the other stainless grades the web tests are the same as above; only
                        ' the flange limits change to 9/9.4/11.
                        If alfa > 0.5 Then
                            If cw / tw <= 308 * epsilon() / (13 * (alfa) - 1) Then SectionClass.My_Web = 1 'webclass 1 axial compression
                            If cw / tw <= 320 * epsilon() / (13 * (alfa) - 1) And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                        Else
                            If cw / tw <= 28 * epsilon() / alfa And SectionClass.My_Web = 0 Then SectionClass.My_Web = 1 'webclass 1 axial compression
                            If cw / tw <= 29.1 * epsilon() / alfa And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                        End If
                        'AXIAL Compression Flanges!!!!!!!!!!!!!!!!!!!!!!!
                        SectionClass.My_Flange = 0 'initialize to zero
                        If cf1 / t1 <= 9 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                        If cf1 / t1 <= 9.4 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                        If cf1 / t1 <= 11 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                        If cf1 / t1 > 11 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression
                        If alfa > 0.5 Then
                            If (cw / tw <= 308 * epsilon() / (13 * (alfa) - 1)) And (cf1 / t1 <= 9 * epsilon()) Then
                                tfs = 1
                            ElseIf (cw / tw <= 320 * epsilon() / (13 * (alfa) - 1)) And (cf1 / t1 <= 9.4 * epsilon()) Then
                                tfs = 2
                            End If
                        Else
                            If (cw / tw <= 28 * epsilon() / alfa) And (cf1 / t1 <= 9 * epsilon()) Then
                                tfs = 1
                            ElseIf (cw / tw <= 29.1 * epsilon() / alfa) And (cf1 / t1 <= 9.4 * epsilon()) Then
                                tfs = 2
                            End If
                        End If
                        If tfs <> 1 And tfs <> 2 Then
                            c = -zgg / (h - zgg)
                            ParametersClass.psi_My = c
                            ParametersClass.vi_My = zgg : ParametersClass.vs_My = h - zgg
                            'AXIAL Compression top flange
                            Dim k_sigma_com As Double
                            ' At c = 0 both formulas give about 7.81 (8.2/1.05 ≈ 7.8095), so
                            ' whether 0 falls in this branch has no practical effect.
                            If c >= 0 Then
                                k_sigma_com = 8.2 / (1.05 + c)
                            Else
                                k_sigma_com = 7.81 - 6.29 * c + 9.78 * c ^ 2
                            End If
                            ' The flange must also meet the class 3 limit of 11 for tfs to be 3.
                            If cw / tw <= 15.3 * epsilon() * Math.Sqrt(k_sigma_com) And cf1 / t1 <= 11 * epsilon() Then
                                tfs = 3
                            Else
                                tfs = 4
                            End If
                        End If
                        If SectionClass.My_Web <> 1 And SectionClass.My_Web <> 2 Then
                            c = -zgg / (h - zgg)
                            ParametersClass.psi_My = c
                            ParametersClass.vi_My = zgg : ParametersClass.vs_My = h - zgg
                            'AXIAL Compression Web
                            Dim k_sigma_com As Double
                            If c >= 0 Then
                                k_sigma_com = 8.2 / (1.05 + c)
                            Else
                                k_sigma_com = 7.81 - 6.29 * c + 9.78 * c ^ 2
                            End If
                            If cw / tw <= 15.3 * epsilon() * Math.Sqrt(k_sigma_com) Then
                                SectionClass.My_Web = 3
                            Else
                                SectionClass.My_Web = 4
                            End If
                        End If
                    End If
                ' Stainless tubes use the same 50/70/90 limits on h/tw as the carbon case and also
                ' leave SectionClass unchanged.
                Case ProfileType.CHS
                    Dim c_CHS = h
                    Dim t = tw

                    If c_CHS / t <= 50 * epsilon() ^ 2 Then
                        tfs = 1
                    ElseIf c_CHS / t <= 70 * epsilon() ^ 2 Then
                        tfs = 2
                    ElseIf c_CHS / t <= 90 * epsilon() ^ 2 Then
                        tfs = 3
                    Else
                        tfs = 4
                    End If
                Case Else

                    Dim t = tw
                    ' The flat widths always deduct 2t here, with no radius or user-defined check.
                    Dim cw = h - t * 2
                    Dim cf = b - t * 2

                    ' Stainless web limits 56/58.2/74.8 pair with flange limits 25.7/26.7/30.7,
                    ' and tfs again takes the worse class.
                    If cw / t <= 56 * epsilon() And cf / t <= 25.7 * epsilon() Then
                        tfs = 1
                    ElseIf cw / t <= 58.2 * epsilon() And cf / t <= 26.7 * epsilon() Then
                        tfs = 2
                    ElseIf cw / t <= 74.8 * epsilon() And cf / t <= 30.7 * epsilon() Then
                        tfs = 3
                    Else
                        tfs = 4
                    End If
                    'AXIAL Compression Web
                    SectionClass.My_Web = 0 'initialize to zero
                    If cw / t <= 56 * epsilon() Then SectionClass.My_Web = 1 'webclass 1 axial compression
                    If cw / t <= 58.2 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 2 'webclass 2 axial compression
                    If cw / t <= 74.8 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 3 'webclass 3 axial compression
                    If cw / t > 74.8 * epsilon() And SectionClass.My_Web = 0 Then SectionClass.My_Web = 4 'webclass 4 axial compression
                    'AXIAL Compression Flanges
                    SectionClass.My_Flange = 0 'initialize to zero
                    If cf / t <= 25.7 * epsilon() Then SectionClass.My_Flange = 1 'webclass 1 axial compression
                    If cf / t <= 26.7 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 2 'webclass 2 axial compression
                    If cf / t <= 30.7 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 3 'webclass 3 axial compression
                    If cf / t > 30.7 * epsilon() And SectionClass.My_Flange = 0 Then SectionClass.My_Flange = 4 'webclass 4 axial compression
            End Select
        End If

        ' Always 1 to 4; the separate web and flange classes are available only through
        ' SectionClass.
        Return tfs

    End Function
#End Region
#Region "Shear areas BS5950, older than EC3"
    ''' <summary>
    ''' returns the shear area for shear under loads parallel or perpendicular to the web
    ''' As such, can be used for the factored resistance of members in shear and also local buckling using BS5950 and EC3
    ''' </summary>
    Public Function Av(ByVal LoadParallelToWeb As Boolean, ByVal eta_shear As Double) As Double
        If Type = ProfileType.I Then
            If LoadParallelToWeb Then
                If Fabrication = ProfileFabrication.Rolled Then
                    ' Gross area less both flanges, plus the web-and-root strip through each
                    ' flange. For example, A=10000, b=200, tf=15, tw=10, r=20 gives 4000 + 750 =
                    ' 4750.
                    Av = Aorig - 2 * b * tf + (tw + 2 * r) * tf '  ------------BS5950
                    ' This is a lower bound: with h=400 and eta_shear=1.2 it is 1.2·10·370 = 4440,
                    ' so 4750 is kept.
                    If Av < eta_shear * tw * (h - 2 * tf) Then Av = eta_shear * tw * (h - 2 * tf)
                Else
                    ' Welded sections count only the web between the flanges, scaled by eta_shear.
                    Av = eta_shear * tw * (h - 2 * tf)
                End If
            Else
                ' For load perpendicular to the web, both flanges carry the shear, for example
                ' 2·200·15 = 6000.
                Av = 2 * b * tf
            End If
        ElseIf Type = ProfileType.mono Then
            If LoadParallelToWeb Then
                If Fabrication = ProfileFabrication.Rolled Then
                    Av = Aorig - b1 * t1 - b2 * t2 + (tw + 2 * r2) * (t1 / 2) + (tw + 2 * r1) * (t2 / 2) '-------------------sesao monosimetrica soldada ou laminada
                    If Av < eta_shear * tw * (h - t1 - t2) Then Av = eta_shear * tw * (h - t1 - t2)
                Else
                    Av = eta_shear * tw * (h - t1 - t2)
                End If
            Else
                ' For load perpendicular to the web, both flange areas are added without any
                ' fillet term.
                Av = b1 * t1 + b2 * t2
            End If
        ElseIf Type = ProfileType.CHS Then
            ' A tube takes 2A/π, for example A=1000 gives about 636.6.
            Av = 2 * Aorig / Math.PI
        ElseIf Type = ProfileType.RHS Then
            If LoadParallelToWeb Then
                ' The area is split in proportion to the side lengths, for example A=3000, h=200,
                ' b=100 gives 2000 here and 1000 for the other direction.
                Av = Aorig * h / (b + h)
            Else
                Av = Aorig * b / (b + h)
            End If
        End If
    End Function
#End Region

End Class
