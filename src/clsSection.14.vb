Option Strict On
Option Explicit On

Partial Public Class clsSection

    'second moment about the section y-y axis [mm4]
    'elastic modulus about the section y-y axis [mm3]
    'second moment about the section z-z axis [mm4]
    'elastic modulus about the section z-z axis [mm3]
    'EN 1993-1-2 4.2.3
    'Structure with EN 1993-1-1 Table 5.2 properties

    'Class4 Wyeff_Iass
    'Classify the web of the section for y-y axis of Iass profiles
    Private Function Class4_Wyeff_Iass() As Double
        'basic verifications
        r1 = r
        ' For welded profiles only r1 and r2 are scaled below. r is later set to r1Original, which
        ' is the value it had on entry.
        r2 = r
        'dependent variables
        Dim b_flange As Double, k_sigma_flambar As Double, lambda_pbarra_flambar As Double, ro_flambar As Double, phi_flambar As Double, epsilon As Double
        ' b_flange is reused: first as the clear width of one flange outstand, later as the clear
        ' depth of the web. bc_eff and bt_eff are the distances from the current centroid to the
        ' two ends of the web clear depth, and they feed only the stress ratio.
        Dim be1 As Double, be2 As Double, bc As Double, bt As Double, b_eff As Double, bc_eff As Double, bt_eff As Double, z_G As Double
        ' N is the current effective area: the gross area minus the flange strips and the web hole
        ' removed so far.
        Dim N As Double
        ' M is the area of the ineffective web hole (hole length times tw). VB initialises it to
        ' 0, so the first pass removes only the flange strips.
        Dim M As Double
        ' Holds an area, not a second moment: the strip area lost from both outstands of the
        ' flange at BMed_Zg1.
        Dim Iy_Flange As Double
        ' Holds a length: the part of the compressed web depth that is not effective, equal to (1
        ' - ro) times bc.
        Dim A_eff As Double
        ' Change in the centroid position during one pass, in the same length units as h.
        Dim difference As Double
        Dim aux As Double
        ' M1 and M2 are the second moments of the removed flange strips and of the web hole about
        ' the reference line z = 0, each taken as its own term plus area times distance squared.
        Dim M1 As Double
        Dim M2 As Double
        ' Effective second moment about the reference line, before the shift to the effective
        ' centroid.
        Dim IyEff0 As Double
        'variables iteration
        Dim iter As Integer
        Dim IyEff As Double
        Dim r1Original As Double = r1
        Dim r2Original As Double = r2
        ' Lever arms from z = 0 (the outer face of the t2 flange) to the removed flange strip and
        ' to the web hole. BMed_Zg2 starts at 0 by default, which matches the zero hole area on
        ' the first pass.
        Dim BMed_Zg1 As Double
        Dim BMed_Zg2 As Double
        ' Set at the end of every pass and tested by Loop While. The two stopping modes are
        ' described on ConvergenceCriteriaDefinition.
        Dim largeDifference As Boolean
        ' Scaling by √2 enlarges the strip deducted beside the web for welded sections; r = 10
        ' becomes about 14.14. Rolled sections keep r1 = r2 = r.
        If Fabrication = ProfileFabrication.Welded Then
            r1 = r1Original * Math.Sqrt(2)
            r2 = r2Original * Math.Sqrt(2)
        End If

        'flange
        '#######################################################################
        'width of the flange
        b_flange = (b1 - 2 * r1 - tw) / 2
        'buckling factor
        k_sigma_flambar = 0.43
        'stress ratio
        phi_flambar = 1
        'modification factor related to the yield strength of the material
        epsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        'EN 1993-1-4 Table 4.1
        lambda_pbarra_flambar = b_flange / t1 / (28.4 * epsilon * Math.Sqrt(k_sigma_flambar))
        ' Mid-thickness of the t1 flange measured from z = 0. This flange is the one taken in
        ' uniform compression, so its lost strips sit at this height.
        BMed_Zg1 = h - t1 / 2
        ' Carbon steel picks a formula by the HowToCalculateCS setting; every other steel type
        ' takes the stainless branch.
        If ActualTipoAco = enumTiposAco.Carbono Then
            'Eurocode 3 Part 1.5
            'Table 4.1
            If My.Settings.HowToCalculateCS = 0 Then
                ' Worked example: lambda = 1.0 is above 0.748, so ro = (1.0 - 0.188) / 1.0² =
                ' 0.812.
                If lambda_pbarra_flambar <= 0.748 Then
                    'the flange is fully effective
                    ro_flambar = 1
                Else
                    ' At lambda = 0.748 the expression gives about 1.001, so the Min keeps ro at 1
                    ' where the two branches meet.
                    ro_flambar = System.Math.Min((lambda_pbarra_flambar - 0.188) / Math.Pow(lambda_pbarra_flambar, 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                'Eq. (25) of Garlock et al
                ro_flambar = System.Math.Min((Math.Pow(lambda_pbarra_flambar + 1.1 - (0.52 / epsilon), 1.2) - 0.188) / Math.Pow(lambda_pbarra_flambar + 1.1 - 0.52 / epsilon, 2.4), 1)
            End If
        Else
            'EN 1993-1-4 Table 4.2
            ro_flambar = System.Math.Min(1 / lambda_pbarra_flambar - 0.242 / Math.Pow(lambda_pbarra_flambar, 2), 1)
        End If
        ' Each of the two outstands loses (1 - ro) of its width b_flange over thickness t1.
        ' Example: b_flange = 80, t1 = 10 and ro = 0.812 give 2 × 0.188 × 80 × 10 = 300.8.
        Iy_Flange = 2 * (1 - ro_flambar) * b_flange * t1
        'results
        Class4Properties.My_Flange.Type = PlateType.External
        ' Gross area of both outstands minus the lost strips: 1600 - 300.8 = 1299.2 in the example
        ' above.
        Class4Properties.My_Flange.Aeff = 2 * b_flange * t1 - Iy_Flange
        Class4Properties.My_Flange.b = b_flange
        Class4Properties.My_Flange.t = t1
        Class4Properties.My_Flange.epsilon = epsilon
        Class4Properties.My_Flange.kSigma = k_sigma_flambar
        Class4Properties.My_Flange.lambdap = lambda_pbarra_flambar
        Class4Properties.My_Flange.ro = ro_flambar
        Class4Properties.My_Flange.phi = phi_flambar
        ' Total effective flange width: both reduced outstands plus the web and the two root
        ' radii, using r1 after any √2 scaling.
        Class4Properties.My_Flange.b1total = 2 * (ro_flambar * b_flange) + tw + 2 * r1

        'web
        '#######################################################################
        'define width of the web
        b_flange = h - r1 - r2 - t1 - t2
        ' The loop overwrites N on its first line, so this value is never read.
        N = 0 'Normal force
        'beginning of the iterations...in this case, the procedures 2 and 3 indicated
        'in chapter 4.4 of EN 1993-1-1 are repeated until a convergence is verified
        iter = 0
        ' Each pass places the centroid using the hole from the previous pass (none on the first),
        ' then derives a new hole from that centroid. Do...Loop While always runs at least one
        ' pass.
        Do
            'increment
            iter = iter + 1
            'for the first iteration, the result is the gross cross-section
            N = A - Iy_Flange - M
            ' Centroid by first moments about z = 0: the gross moment zgg·A, less each removed
            ' area times its lever arm, divided by the remaining area. With M = 0 the centroid
            ' only moves away from the reduced flange.
            z_G = (zgg * A - BMed_Zg1 * Iy_Flange - BMed_Zg2 * M) / N
            ' Distances from the centroid to the two ends of the web clear depth. Their negated
            ' ratio is the stress ratio for a linear bending stress.
            bc_eff = z_G - t2 - r2
            bt_eff = h - z_G - t1 - r1
            ' Example: a centroid at mid-depth gives bc_eff = bt_eff, so phi = -1 and kσ = 7.81 +
            ' 6.29 + 9.78 = 23.88.
            phi_flambar = -bc_eff / bt_eff
            k_sigma_flambar = 7.81 - 6.29 * phi_flambar + 9.78 * Math.Pow(phi_flambar, 2)
            ' The web is checked on its clear depth over tw, with the same epsilon as the flange.
            lambda_pbarra_flambar = b_flange / tw / (28.4 * epsilon * Math.Sqrt(k_sigma_flambar))
            If ActualTipoAco = enumTiposAco.Carbono Then
                'Eurocode 3 Part 1.5
                'Table 4.1
                If My.Settings.HowToCalculateCS = 0 Then
                    ' The limit depends on phi: at phi = -1 it is 0.5 + √0.14 ≈ 0.874. Example:
                    ' lambda = 1.2 gives ro = (1.2 - 0.055 × 2) / 1.44 ≈ 0.757.
                    If lambda_pbarra_flambar <= (0.5 + Math.Sqrt(0.085 - 0.055 * phi_flambar)) Then
                        'the web is fully effective
                        ro_flambar = 1
                    Else
                        ro_flambar = System.Math.Min((lambda_pbarra_flambar - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar, 2), 1)
                    End If
                ElseIf My.Settings.HowToCalculateCS = 1 Then
                    'Eq. (25) of Garlock et al
                    ro_flambar = System.Math.Min((Math.Pow(lambda_pbarra_flambar + 0.9 - (0.26 / epsilon), 1.5) - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar + 0.9 - 0.26 / epsilon, 3), 1)
                End If
            Else
                'EN 1993-1-5 Table 4.2
                ro_flambar = System.Math.Min((0.772 / lambda_pbarra_flambar) - (0.125 / Math.Pow(lambda_pbarra_flambar, 2)), 1)
            End If
            ' Compressed part of the web depth from the stress ratio: phi = -1 gives bc = b/2, and
            ' phi = 0 gives the full depth. The denominator is zero only at phi = 1.
            bc = b_flange / (1 - phi_flambar)
            ' The tension part is the remainder and stays fully effective.
            bt = b_flange - bc
            ' The effective compressed width is split 40/60. be1 lies next to the web end at the
            ' t1 flange, and be2 lies on the neutral-axis side of the hole.
            b_eff = ro_flambar * bc
            be1 = 0.4 * b_eff
            be2 = 0.6 * b_eff
            ' b - b_eff - bt equals bc - b_eff = (1 - ro)·bc, the hole length. Example: b = 400,
            ' phi = -1 and ro = 0.757 give bc = 200 and a hole of 48.6.
            A_eff = b_flange - b_eff - bt
            ' Hole centroid from z = 0: up to the t1 end of the web clear depth, back down by be1,
            ' then half the hole length.
            BMed_Zg2 = t2 + r2 + b_flange - be1 - A_eff / 2
            ' This hole area is used by the next pass's centroid and by the final properties.
            M = A_eff * tw
            'check for convergence
            difference = Math.Abs(((zgg * A - BMed_Zg1 * Iy_Flange - BMed_Zg2 * M) / N) - z_G)
            ' Numeric mode has no pass limit; a NaN difference compares false and ends the loop.
            ' Count mode runs exactly IterationsNumber passes, as in the other three
            ' functions.
            largeDifference = ((ConvergenceCriteria.Numeric) And (difference >= ConvergenceCriteria.NumericalValue)) Or (Not ConvergenceCriteria.Numeric And (iter < ConvergenceCriteria.IterationsNumber))
        Loop While largeDifference
        'Computing the properties of the effective profile
        N = A - Iy_Flange - M
        'ibidem
        z_G = (zgg * A - BMed_Zg1 * Iy_Flange - BMed_Zg2 * M) / N
        ' Gross second moment moved to the reference line z = 0 by the parallel-axis rule, so the
        ' removed parts can be subtracted about the same line.
        aux = Iny + A * Math.Pow((zgg), 2)
        'auxiliar variables
        M1 = Iy_Flange * Math.Pow(t1, 2) / 12 + Iy_Flange * Math.Pow(BMed_Zg1, 2)
        ' Own term of the hole about its centroid (tw·length³/12) plus its area times its lever
        ' arm squared.
        M2 = tw * Math.Pow(A_eff, 3) / 12 + M * Math.Pow(BMed_Zg2, 2)
        'results
        IyEff0 = aux - M1 - M2
        ' Parallel-axis shift from z = 0 back to the effective centroid: I_c = I_0 - N·z_G².
        IyEff = IyEff0 - N * Math.Pow((z_G), 2)

        'results
        Class4Properties.My_Web.Type = PlateType.Internal
        ' Effective web area: gross clear-depth area less the hole.
        Class4Properties.My_Web.Aeff = b_flange * tw - M
        Class4Properties.My_Web.b = b_flange
        Class4Properties.My_Web.t = tw
        Class4Properties.My_Web.epsilon = epsilon
        Class4Properties.My_Web.kSigma = k_sigma_flambar
        Class4Properties.My_Web.lambdap = lambda_pbarra_flambar
        Class4Properties.My_Web.ro = ro_flambar
        Class4Properties.My_Web.phi = phi_flambar
        ' Stored as the distance from the t1 face rather than from z = 0.
        Class4Properties.My_Web.zG = h - z_G
        Class4Properties.My_Web.bc = bc
        Class4Properties.My_Web.bt = bt
        Class4Properties.My_Web.be1 = be1
        Class4Properties.My_Web.be2 = be2
        Class4Properties.My_Web.iter = iter
        ' Effective web lengths on each side of the hole: above it be1 plus the root radius at the
        ' t1 flange; below it be2, the tension part and the radius at the t2 flange.
        Class4Properties.My_Web.be1total = Class4Properties.My_Web.be1 + r1
        Class4Properties.My_Web.be2total = Class4Properties.My_Web.be2 + r2 + Class4Properties.My_Web.bt

        'for Alfa > 0.5
        '#######################################################################

        r = r1Original
        ' The full effective properties are stored even when the gross modulus is returned.
        Class4Properties.IyEff = IyEff
        ' Moduli for the fibre at z = 0 (distance z_G) and for the opposite face (distance h -
        ' z_G).
        Class4Properties.WyEff_inf = IyEff / z_G
        Class4Properties.WyEff_sup = IyEff / (h - z_G)

        ' If both plates are fully effective, the gross Wy is returned. Otherwise the smaller of
        ' the two fibre moduli governs.
        If Class4Properties.My_Flange.ro = Class4Properties.My_Web.ro And Class4Properties.My_Web.ro = 1 Then
            Return Wy
        Else
            Return System.Math.Min(IyEff / z_G, IyEff / (h - z_G))
        End If

    End Function

    'Class4 Wyeff_RHS
    'Classify the web of the section for RHS profiles bent in the y-y axis above the minor axis
    Private Function Class4_Wyeff_RHS() As Double
        'dependent variables
        Dim b_flange As Double, k_sigma_flambar As Double, lambda_pbarra_flambar As Double, ro_flambar As Double, phi_flambar As Double, epsilon As Double
        ' For y-y bending of a hollow section, the compression flange is an internal plate under
        ' uniform stress. Both webs carry the same stress gradient, so each web hole is counted
        ' twice. z is measured from the outer face opposite the reduced flange, and the gross
        ' centroid is at h/2.
        Dim be1 As Double, be2 As Double, bc As Double, bt As Double, b_eff As Double, bc_eff As Double, bt_eff As Double, z_G As Double
        Dim N As Double
        Dim M As Double
        Dim largeDifference As Boolean
        'variables iteration
        Dim iter As Integer
        Dim A_eff As Double
        Dim difference As Double
        Dim aux As Double
        Dim Iy_Flange As Double
        Dim M1 As Double
        Dim M2 As Double
        Dim IyEff0 As Double
        Dim IyEff As Double
        Dim BMed_Zg1 As Double
        Dim BMed_Zg2 As Double

        'flanges
        '#######################################################################
        'plate slenderness
        If ActualTipoAco = enumTiposAco.Carbono Then
            ' A zero radius on a user-defined section gives a flat width of b - 2tw; otherwise 3tw
            ' is subtracted. Example: b = 100 and tw = 5 give 90 or 85.
            If (r = 0) And UserDefined Then
                b_flange = b - 2 * tw 'EN 1993-1-1 Table 5.2
            Else
                b_flange = b - 3 * tw 'EN 1993-1-1 Table 5.2
            End If
        Else
            ' Non-carbon steel always uses b - 2tw for the flange.
            b_flange = b - 2 * tw 'EN 1993-1-1 Table 5.2
        End If

        'buckling factor
        k_sigma_flambar = 4
        'stress ratio
        phi_flambar = 1
        'modification factor related to the yield strength of the material
        epsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        'EN 1993-1-4 Table 4.1
        lambda_pbarra_flambar = b_flange / tf / (28.4 * epsilon * Math.Sqrt(k_sigma_flambar))
        ' Mid-thickness of the reduced flange, measured from the opposite outer face.
        BMed_Zg1 = h - tf / 2
        If ActualTipoAco = enumTiposAco.Carbono Then
            'Eurocode 3 Part 1.5
            'Table 4.1
            If My.Settings.HowToCalculateCS = 0 Then
                ' For an internal plate under uniform compression, kσ = 4 and phi = 1, so the
                ' limit is 0.673 and the formula reduces to (lambda - 0.22) / lambda². Example:
                ' lambda = 1.0 gives ro = 0.78.
                If lambda_pbarra_flambar <= 0.673 Then
                    'the flange is fully effective
                    ro_flambar = 1
                Else
                    ro_flambar = System.Math.Min((lambda_pbarra_flambar - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar, 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                'Eq. (25) of Garlock et al
                ro_flambar = System.Math.Min((Math.Pow(lambda_pbarra_flambar + 0.9 - (0.26 / epsilon), 1.5) - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar + 0.9 - 0.26 / epsilon, 3), 1)
            End If
        Else
            'EN 1993-1-4 Table 4.2
            ro_flambar = System.Math.Min((0.772 / lambda_pbarra_flambar) - (0.125 / Math.Pow(lambda_pbarra_flambar, 2)), 1)
        End If
        ' Only one flange is reduced, so there is no factor 2. Stainless example: lambda = 1.0
        ' gives ro = 0.772 - 0.125 = 0.647.
        Iy_Flange = (1 - ro_flambar) * b_flange * tf

        'results
        Class4Properties.My_Flange.Type = PlateType.Internal
        Class4Properties.My_Flange.Aeff = b_flange * tf - Iy_Flange
        Class4Properties.My_Flange.b = b_flange
        Class4Properties.My_Flange.t = tf
        Class4Properties.My_Flange.epsilon = epsilon
        Class4Properties.My_Flange.kSigma = k_sigma_flambar
        Class4Properties.My_Flange.lambdap = lambda_pbarra_flambar
        Class4Properties.My_Flange.ro = ro_flambar
        Class4Properties.My_Flange.phi = phi_flambar


        'web
        '#######################################################################
        're-define plate slenderness, b_p
        If ActualTipoAco = enumTiposAco.Carbono Then
            If (r = 0) And UserDefined Then
                b_flange = h - 2 * tf 'EN 1993-1-1 Table 5.2
            Else
                b_flange = h - 3 * tf 'EN 1993-1-1 Table 5.2
            End If
        Else
            ' Non-carbon steel always uses h - 3tf for the webs, unlike the b - 2tw it uses for
            ' the flange.
            b_flange = h - 3 * tf 'EN 1993-1-1 Table 5.2
        End If
        N = 0 'Normal force
        'beginning of the iterations...in this case, the procedures 2 and 3 indicated
        'in chapter 4.4 of EN 1993-1-1 are repeated until a convergence is verified
        iter = 0
        Do
            'increment
            iter = iter + 1
            'for the first iteration, the result is the gross cross-section
            N = A - Iy_Flange - 2 * M
            z_G = ((h / 2 * A - BMed_Zg1 * Iy_Flange - (BMed_Zg2) * 2 * M) / N)
            ' Both ends of the web depth are taken 1.5tf in from the outer faces.
            bc_eff = (z_G - 1.5 * tf)
            bt_eff = (h - z_G - 1.5 * tf)
            phi_flambar = -bc_eff / bt_eff
            k_sigma_flambar = 7.81 - 6.29 * phi_flambar + 9.78 * Math.Pow(phi_flambar, 2)
            lambda_pbarra_flambar = b_flange / tw / (28.4 * epsilon * Math.Sqrt(k_sigma_flambar))
            ' Unlike the flange, the carbon-steel web here uses the first expression whatever
            ' HowToCalculateCS holds.
            If ActualTipoAco = enumTiposAco.Carbono Then
                'Eurocode 3 Part 1.5
                'Table 4.1
                If lambda_pbarra_flambar <= (0.5 + Math.Sqrt(0.085 - 0.055 * phi_flambar)) Then
                    'the web is fully effective
                    ro_flambar = 1
                Else
                    ro_flambar = System.Math.Min((lambda_pbarra_flambar - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar, 2), 1)
                End If
            Else
                'EN 1993-1-5 Table 4.2

                ro_flambar = System.Math.Min((0.772 / lambda_pbarra_flambar) - (0.125 / Math.Pow(lambda_pbarra_flambar, 2)), 1)
            End If
            bc = b_flange / (1 - phi_flambar)
            bt = b_flange - bc
            b_eff = ro_flambar * bc
            be1 = 0.4 * b_eff
            be2 = 0.6 * b_eff
            A_eff = b_flange - b_eff - bt
            ' Hole centroid from z = 0: the web's compressed end at 1.5tf + b_flange, down by be1,
            ' then half the hole length.
            BMed_Zg2 = 1.5 * tf + b_flange - be1 - A_eff / 2
            ' Area of one web's hole. The two webs are alike, so 2·M is removed in total.
            M = A_eff * tw
            'check for convergence
            difference = Math.Abs(((h / 2 * A - (BMed_Zg1) * Iy_Flange - (BMed_Zg2) * 2 * M) / N) - z_G)
            largeDifference = ((ConvergenceCriteria.Numeric) And (difference >= ConvergenceCriteria.NumericalValue)) Or (Not ConvergenceCriteria.Numeric And (iter < ConvergenceCriteria.IterationsNumber))
        Loop While largeDifference
        ' Recomputed with the final hole, since the loop's last N and z_G came from the previous
        ' hole.
        N = A - Iy_Flange - 2 * M
        z_G = (h / 2 * A - (BMed_Zg1) * Iy_Flange - (BMed_Zg2) * 2 * M) / N
        ' Gross second moment moved to z = 0, with the gross centroid at mid-height.
        aux = Iny + A * Math.Pow((h / 2), 2)
        'auxiliar variables
        M1 = Iy_Flange * Math.Pow(tf, 2) / 12 + Iy_Flange * Math.Pow((BMed_Zg1), 2)
        ' Own term and transfer term, doubled for the two identical web holes.
        M2 = 2 * (tw * Math.Pow(A_eff, 3) / 12 + M * Math.Pow((BMed_Zg2), 2))
        'results
        IyEff0 = aux - M1 - M2
        IyEff = IyEff0 - N * Math.Pow((z_G), 2)


        Class4Properties.My_Web.Type = PlateType.Internal
        Class4Properties.My_Web.Aeff = b_flange * tw - M
        Class4Properties.My_Web.b = b_flange
        Class4Properties.My_Web.t = tw
        Class4Properties.My_Web.epsilon = epsilon
        Class4Properties.My_Web.kSigma = k_sigma_flambar
        Class4Properties.My_Web.lambdap = lambda_pbarra_flambar
        Class4Properties.My_Web.ro = ro_flambar
        Class4Properties.My_Web.phi = phi_flambar
        Class4Properties.My_Web.iter = iter
        ' Distance from the reduced flange's outer face.
        Class4Properties.My_Web.zG = (h - z_G)
        Class4Properties.My_Web.bc = bc
        Class4Properties.My_Web.bt = bt
        Class4Properties.My_Web.be1 = be1
        Class4Properties.My_Web.be2 = be2

        ' Only IyEff is written here; WyEff_inf and WyEff_sup are left as they were.
        Class4Properties.IyEff = IyEff

        'for Alfa > 0.5
        '#######################################################################
        If Class4Properties.My_Flange.ro = Class4Properties.My_Web.ro And Class4Properties.My_Web.ro = 1 Then
            ' Both plates fully effective: the gross Wy is returned.
            Return Wy
        Else
            Return System.Math.Min(IyEff / z_G, IyEff / (h - z_G))
        End If

    End Function

    'Class4 Wzeff_I
    'Classify the flanges of the section for I profiles bent in the z-z axis
    Private Function Class4_Wzeff_I() As Double
        'dependent variables
        Dim b_flange As Double, k_sigma_flambar As Double, lambda_pbarra_flambar As Double, ro_flambar As Double, phi_flambar As Double, epsilon As Double
        Dim N As Double
        Dim M As Double
        ' Width lost from each compressed outstand, measured in from its tip.
        Dim b_lost As Double
        Dim difference As Double
        Dim M3 As Double
        Dim IzEff0 As Double
        Dim M4 As Double
        'variables iteration
        Dim iter As Integer
        Dim IzEff As Double
        'basic verifications
        Dim r1Original As Double = r
        Dim stress1 As Double
        Dim stress2 As Double
        Dim z_G As Double
        ' Lever arm of the lost strip: its centroid sits half the strip width in from the tip at z
        ' = 0.
        Dim controlo As Double
        Dim largeDifference As Boolean
        ' For welded profiles the shared field r is temporarily set to r·√2. That value feeds
        ' b_flange, stress1 and b_lost, and r is set back before returning.
        If Fabrication = ProfileFabrication.Welded Then
            r = r1Original * Math.Sqrt(2)
        End If

        'flanges
        '#######################################################################
        're-define plate slenderness, b_p
        b_flange = (b - 2 * r - tw) / 2
        ' Example: fy20 = 355 MPa and E = 210 GPa give epsilon = √(235/355) ≈ 0.814.
        epsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        'beginning of the iterations...in this case, the procedures 2 and 3 indicated
        'in chapter 4.4 of EN 1993-1-1 are repeated until a convergence is verified
        controlo = 0 : iter = 0 : M = 0
        ' controlo and M start at zero, so the first pass uses the gross centroid b/2.
        Do
            'increment
            iter = iter + 1
            N = A - 2 * M
            z_G = (b / 2 * A - 2 * M * controlo) / N
            ' stress2 is the distance from the centroid to the tip, where the stress peaks.
            ' stress1 is the distance from the centroid to the root of the outstand at b/2 - tw/2
            ' - r. Their ratio is the stress ratio across the outstand.
            stress1 = z_G + tw / 2 + r - b / 2
            stress2 = z_G
            ' Example: b = 200, tw = 10, r = 15 and z_G = 100 give phi = 20/100 = 0.2 and kσ =
            ' 0.57 - 0.042 + 0.0028 ≈ 0.531.
            phi_flambar = stress1 / stress2
            k_sigma_flambar = 0.57 - (0.21 * phi_flambar) + (0.07 * Math.Pow(phi_flambar, 2))
            lambda_pbarra_flambar = b_flange / tf / (28.4 * epsilon * Math.Sqrt(k_sigma_flambar))
            If ActualTipoAco = enumTiposAco.Carbono Then
                'Eurocode 3 Part 1.5
                'Table 4.1
                If My.Settings.HowToCalculateCS = 0 Then
                    If lambda_pbarra_flambar <= 0.748 Then
                        'the flange is fully effective
                        ro_flambar = 1
                    Else
                        ro_flambar = System.Math.Min((lambda_pbarra_flambar - 0.188) / Math.Pow(lambda_pbarra_flambar, 2), 1)
                    End If
                ElseIf My.Settings.HowToCalculateCS = 1 Then
                    'Eq. (25) of Garlock et al
                    ro_flambar = System.Math.Min((Math.Pow(lambda_pbarra_flambar + 1.1 - (0.52 / epsilon), 1.2) - 0.188) / Math.Pow(lambda_pbarra_flambar + 1.1 - 0.52 / epsilon, 2.4), 1)
                End If
            Else
                'EN 1993-1-5 Table 4.2

                ro_flambar = Math.Min((1 / lambda_pbarra_flambar) - (0.242 / Math.Pow(lambda_pbarra_flambar, 2)), 1)
            End If
            ' (b - tw - 2r)/2 is b_flange, so b_lost = (1 - ro)·b_flange. Example: b_flange = 80
            ' and ro = 0.9 give 8.
            b_lost = ((1 - ro_flambar) * (b - tw - 2 * r)) / 2
            controlo = b_lost / 2
            ' Area lost from one outstand; the centroid and inertia use two of them.
            M = b_lost * tf
            'check for convergence
            difference = System.Math.Abs(((b / 2 * A - 2 * M * controlo) / N) - z_G)
            largeDifference = ((ConvergenceCriteria.Numeric) And (difference >= ConvergenceCriteria.NumericalValue)) Or (Not ConvergenceCriteria.Numeric And (iter < ConvergenceCriteria.IterationsNumber))
        Loop While largeDifference
        N = A - 2 * M
        z_G = (b / 2 * A - 2 * M * controlo) / N
        ' Gross Iz moved to z = 0 at the tips, with the gross centroid at b/2.
        M3 = Inz + A * Math.Pow((b / 2), 2)
        ' Own term and transfer term of one lost strip; IzEff0 subtracts two of them.
        M4 = tf * Math.Pow(b_lost, 3) / 12 + M * Math.Pow(controlo, 2)
        'results
        IzEff0 = M3 - 2 * M4
        'ibidem
        IzEff = IzEff0 - N * Math.Pow(z_G, 2)


        Class4Properties.Mz_Flange.Type = PlateType.External
        ' Effective area of one outstand.
        Class4Properties.Mz_Flange.Aeff = b_flange * tf - M
        Class4Properties.Mz_Flange.b = b_flange
        Class4Properties.Mz_Flange.t = tf
        Class4Properties.Mz_Flange.epsilon = epsilon
        Class4Properties.Mz_Flange.kSigma = k_sigma_flambar
        Class4Properties.Mz_Flange.lambdap = lambda_pbarra_flambar
        Class4Properties.Mz_Flange.ro = ro_flambar
        Class4Properties.Mz_Flange.phi = phi_flambar
        Class4Properties.Mz_Flange.iter = iter

        'web
        '#######################################################################
        Class4Properties.Mz_Flange.b1total = b - b_lost
        Class4Properties.IzEff = IzEff

        ' Restores the shared radius scaled above for welded profiles.
        r = r1Original
        ' Only the flange is checked here: ro = 1 returns the gross Wz.
        If Class4Properties.Mz_Flange.ro = 1 Then
            Return Wz
        Else
            ' Moduli at the compressed tips (distance z_G) and at the opposite tips (distance b -
            ' z_G).
            Return System.Math.Min(IzEff / z_G, IzEff / (b - z_G))
        End If

    End Function

    'Class4 Wzeff_RHS
    'Classify the web of the section for RHS profiles bent in the z-z axis
    Private Function Class4_Wzeff_RHS() As Double
        'dependent variables
        Dim b_flange As Double, k_sigma_flambar As Double, lambda_pbarra_flambar As Double, ro_flambar As Double, phi_flambar As Double, epsilon As Double
        ' For z-z bending the roles swap. Here the "flange" is one side wall of thickness tw under
        ' uniform compression, and the "web" is the pair of plates of thickness tf across b under
        ' a stress gradient.
        Dim be1 As Double, be2 As Double, bc As Double, bt As Double, b_eff As Double, bc_eff As Double, bt_eff As Double, z_G As Double
        Dim N As Double
        Dim M As Double
        Dim largeDifference As Boolean
        'variables iteration
        Dim iter As Integer
        Dim A_eff As Double
        Dim difference As Double
        Dim aux As Double
        Dim Iz_Flange As Double
        Dim M1 As Double
        Dim M2 As Double
        Dim IzEff0 As Double
        Dim IzEff As Double
        Dim BMed_Zg1 As Double
        Dim BMed_Zg2 As Double

        'flanges
        '#######################################################################
        'plate slenderness
        If ActualTipoAco = enumTiposAco.Carbono Then
            ' Wall depth taken from h by the same rule the y-y routine uses for the flange.
            If (r = 0) And UserDefined Then
                b_flange = h - 2 * tf 'EN 1993-1-1 Table 5.2
            Else
                b_flange = h - 3 * tf 'EN 1993-1-1 Table 5.2
            End If
        Else
            b_flange = h - 2 * tf 'EN 1993-1-1 Table 5.2
        End If
        'buckling factor
        k_sigma_flambar = 4
        'stress ratio
        phi_flambar = 1
        'modification factor related to the yield strength of the material
        epsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        'EN 1993-1-4 Table 4.1
        lambda_pbarra_flambar = b_flange / tw / (28.4 * epsilon * Math.Sqrt(k_sigma_flambar))
        ' Mid-thickness of the compressed wall, measured from the opposite outer face; the gross
        ' centroid is at b/2.
        BMed_Zg1 = b - tw / 2
        If ActualTipoAco = enumTiposAco.Carbono Then
            'Eurocode 3 Part 1.5
            'Table 4.1
            If My.Settings.HowToCalculateCS = 0 Then
                ' With phi = 1 the limit is 0.5 + √0.03 ≈ 0.673, the same as for the compressed
                ' flange in y-y bending.
                If lambda_pbarra_flambar <= (0.5 + Math.Sqrt(0.085 - 0.055 * phi_flambar)) Then
                    'the flange is fully effective
                    ro_flambar = 1
                Else
                    ro_flambar = System.Math.Min((lambda_pbarra_flambar - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar, 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                'Eq. (25) of Garlock et al
                ro_flambar = System.Math.Min((Math.Pow(lambda_pbarra_flambar + 0.9 - (0.26 / epsilon), 1.5) - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar + 0.9 - 0.26 / epsilon, 3), 1)
            End If
        Else
            'EN 1993-1-4 Table 4.2
            ro_flambar = System.Math.Min((0.772 / lambda_pbarra_flambar) - (0.125 / Math.Pow(lambda_pbarra_flambar, 2)), 1)
        End If
        ' Area lost from the single compressed wall.
        Iz_Flange = (1 - ro_flambar) * b_flange * tw

        'results
        Class4Properties.Mz_Flange.Type = PlateType.Internal
        Class4Properties.Mz_Flange.Aeff = b_flange * tw - Iz_Flange
        Class4Properties.Mz_Flange.b = b_flange
        Class4Properties.Mz_Flange.t = tw
        Class4Properties.Mz_Flange.epsilon = epsilon
        Class4Properties.Mz_Flange.kSigma = k_sigma_flambar
        Class4Properties.Mz_Flange.lambdap = lambda_pbarra_flambar
        Class4Properties.Mz_Flange.ro = ro_flambar
        Class4Properties.Mz_Flange.phi = phi_flambar
        'web
        '#######################################################################
        're-define plate slenderness, b_p
        If ActualTipoAco = enumTiposAco.Carbono Then
            If (r = 0) And UserDefined Then
                b_flange = b - 2 * tw 'EN 1993-1-1 Table 5.2
            Else
                b_flange = b - 3 * tw 'EN 1993-1-1 Table 5.2
            End If
        Else
            b_flange = b - 2 * tw 'EN 1993-1-1 Table 5.2
        End If
        N = 0 'Normal force

        'beginning of the iterations...in this case, the procedures 2 and 3 indicated
        'in chapter 4.4 of EN 1993-1-1 are repeated until a convergence is verified
        iter = 0
        Do
            'increment
            iter = iter + 1
            'for the first iteration, the result is the gross cross-section
            N = A - Iz_Flange - 2 * M


            ' First-moment balance about z = 0, with the plate hole counted twice.
            z_G = (b / 2 * A - (BMed_Zg1) * Iz_Flange - (BMed_Zg2) * 2 * M) / N
            bc_eff = (z_G - 1.5 * tw)
            bt_eff = (b - z_G - 1.5 * tw)
            phi_flambar = -bc_eff / bt_eff
            k_sigma_flambar = 7.81 - 6.29 * phi_flambar + 9.78 * Math.Pow(phi_flambar, 2)
            ' The plates across b are checked on their flat width over tf.
            lambda_pbarra_flambar = b_flange / tf / (28.4 * epsilon * Math.Sqrt(k_sigma_flambar))
            If ActualTipoAco = enumTiposAco.Carbono Then
                'Eurocode 3 Part 1.5
                'Table 4.1
                If lambda_pbarra_flambar <= (0.5 + Math.Sqrt(0.085 - 0.055 * phi_flambar)) Then
                    'the plate is fully effective
                    ro_flambar = 1
                Else
                    ro_flambar = System.Math.Min((lambda_pbarra_flambar - 0.055 * (3 + phi_flambar)) / Math.Pow(lambda_pbarra_flambar, 2), 1)
                End If
            Else
                'EN 1993-1-5 Table 4.2
                ro_flambar = System.Math.Min((0.772 / lambda_pbarra_flambar) - (0.125 / Math.Pow(lambda_pbarra_flambar, 2)), 1)
            End If
            bc = b_flange / (1 - phi_flambar)
            bt = b_flange - bc
            b_eff = ro_flambar * bc
            be1 = 0.4 * b_eff
            be2 = 0.6 * b_eff
            A_eff = b_flange - b_eff - bt
            ' Hole centroid from z = 0: the compressed end at 1.5tw + b_flange, down by be1, then
            ' half the hole length.
            BMed_Zg2 = 1.5 * tw + b_flange - be1 - A_eff / 2
            ' Hole area of one plate; 2·M is removed in total.
            M = A_eff * tf
            'check for convergence
            difference = Math.Abs(((b / 2 * A - (BMed_Zg1) * Iz_Flange - (BMed_Zg2) * 2 * M) / N) - z_G)
            largeDifference = ((ConvergenceCriteria.Numeric) And (difference >= ConvergenceCriteria.NumericalValue)) Or (Not ConvergenceCriteria.Numeric And (iter < ConvergenceCriteria.IterationsNumber))
        Loop While largeDifference
        N = A - Iz_Flange - 2 * M
        z_G = (b / 2 * A - (BMed_Zg1) * Iz_Flange - (BMed_Zg2) * 2 * M) / N
        aux = Inz + A * Math.Pow((b / 2), 2)
        'auxiliar variables
        M1 = Iz_Flange * Math.Pow(tw, 2) / 12 + Iz_Flange * Math.Pow((BMed_Zg1), 2)
        ' Own term and transfer term, doubled for the two identical plates.
        M2 = 2 * (tf * Math.Pow(A_eff, 3) / 12 + M * Math.Pow((BMed_Zg2), 2))
        'results
        IzEff0 = aux - M1 - M2
        IzEff = IzEff0 - N * Math.Pow((z_G), 2)


        Class4Properties.Mz_Web.Type = PlateType.Internal
        Class4Properties.Mz_Web.Aeff = b_flange * tf - M
        Class4Properties.Mz_Web.b = b_flange
        Class4Properties.Mz_Web.t = tf
        Class4Properties.Mz_Web.epsilon = epsilon
        Class4Properties.Mz_Web.kSigma = k_sigma_flambar
        Class4Properties.Mz_Web.lambdap = lambda_pbarra_flambar
        Class4Properties.Mz_Web.ro = ro_flambar
        Class4Properties.Mz_Web.phi = phi_flambar
        Class4Properties.Mz_Web.iter = iter
        ' Stored as measured from z = 0, whereas the y-y routines store h - z_G.
        Class4Properties.Mz_Web.zG = z_G
        Class4Properties.Mz_Web.bc = bc
        Class4Properties.Mz_Web.bt = bt
        Class4Properties.Mz_Web.be1 = be1
        Class4Properties.Mz_Web.be2 = be2

        Class4Properties.IzEff = IzEff
        'for Alfa > 0.5
        '#######################################################################
        If Class4Properties.Mz_Flange.ro = Class4Properties.Mz_Web.ro And Class4Properties.Mz_Web.ro = 1 Then
            ' Both plates fully effective: the gross Wz is returned.
            Return Wz
        Else
            Return System.Math.Min(IzEff / z_G, IzEff / (b - z_G))
        End If

    End Function


#Region " Structures "

    ''' <summary>
    ''' Class of each plate for each action, stored as Short. 0 means no class has been assigned,
    ''' and the Section functions take the highest class as governing.
    ''' </summary>
    Public Structure SectionClassType
        Public My_Web As Short
        Public Mz_Web As Short
        Public My_Flange As Short
        Public Mz_Flange As Short
        Public N_Web As Short
        Public N_Flange1 As Short
        Public N_Flange2 As Short
        Public NMy_Web As Short
        Public NMy_Flange As Short
        Public NMz_Web As Short
        Public NMz_Flange As Short
        Public FTMy_Web As Short
        Public FTMy_Flange As Short
        Public FTMz_Web As Short
        Public FTMz_Flange As Short
        Public VMy_Web As Short
        Public VMy_Flange As Short
        Public VMz_Web As Short
        Public VMz_Flange As Short

        ''' <summary>
        ''' Governing class for axial force: the highest of the web and both flanges.
        ''' </summary>
        Public Function SectionN() As Short
            Return Math.Max(Math.Max(Me.N_Web, Me.N_Flange1), Me.N_Flange2)
        End Function
        ''' <summary>
        ''' With Ignore left True, every set is included; with Ignore False, Tension chooses the
        ''' FTMy pair and its absence the NMy pair. Example: My_Web = 2, NMy_Flange = 3 and FTMy_Web
        ''' = 4 return 4 by default, or 3 with Tension False and Ignore False.
        ''' </summary>
        Public Function SectionY(Optional ByVal Tension As Boolean = False, Optional ByVal Ignore As Boolean = True) As Short
            SectionY = Math.Max(Me.My_Web, Me.My_Flange)
            If Ignore Or Not Tension Then SectionY = Math.Max(Math.Max(Me.NMy_Web, Me.NMy_Flange), SectionY)
            If Ignore Or Tension Then SectionY = Math.Max(Math.Max(Me.FTMy_Web, Me.FTMy_Flange), SectionY)
            Return CShort(SectionY)

        End Function
        ''' <summary>
        ''' Same selection as SectionY, applied to the z-z pairs.
        ''' </summary>
        Public Function SectionZ(Optional ByVal Tension As Boolean = False, Optional ByVal Ignore As Boolean = True) As Short
            SectionZ = Math.Max(Me.Mz_Web, Me.Mz_Flange)
            If Ignore Or Not Tension Then SectionZ = Math.Max(Math.Max(Me.NMz_Web, Me.NMz_Flange), SectionZ)
            If Ignore Or Tension Then SectionZ = Math.Max(Math.Max(Me.FTMz_Web, Me.FTMz_Flange), SectionZ)
            Return CShort(SectionZ)
        End Function
    End Structure

    ''' <summary>
    ''' The routines above mark I-section flange outstands External, and webs and hollow-section
    ''' walls Internal.
    ''' </summary>
    Public Enum PlateType As Integer
        Internal = 0
        External = 1
    End Enum

    ''' <summary>
    ''' Welded makes the I-section routines scale the radius by √2.
    ''' </summary>
    Public Enum ProfileFabrication
        Welded = 0
        Rolled = 1
    End Enum

    Public Enum ProfileFabricationHollow
        ColdFormed = 0
        HotFinished = 1
        Welded = 2
        None = 3
    End Enum

    ''' <summary>
    ''' The aliases share values, so any comparison with ProfileType.I also matches IPE, HEA_OLD and
    ''' the rest, and Enum.ToString on such a value may return any of its names.
    ''' </summary>
    Public Enum ProfileType
        I = 0
        Iass = 1
        CHS = 2
        RHS_or_SHS = 3
        L = 4
        CHS_solid = 5
        RHS_or_SHS_solid = 6
        ' Names the classification routines and forms read, each joined to the section its branch computes
        I_Homogeneo = I : I_Section = I : IPE = I : Hollow = I : IPE_OLD = I : HEA_OLD = I : HEB_OLD = I : HEM_OLD = I : Angular_isolated = I
        I_Assimetrico = Iass : Unsymm = Iass : mono = Iass : UPN = Iass : IUnequal = Iass : IMono = Iass
        Tubular = CHS : Round = CHS : SHS = CHS : HR = CHS : Rectangular = CHS : Circular_Hollow = CHS : CHS_OLD = CHS
        RHS = RHS_or_SHS : Solid_Rectangle = RHS_or_SHS : SHS_OLD = RHS_or_SHS : RHS_OLD = RHS_or_SHS
    End Enum

    ''' <summary>Part class of a section element; the Short class fields hold 0 when no class is assigned.</summary>
    Public Enum ClassMember
        NotClassified = 0
    End Enum

    ''' <summary>
    ''' Per-plate record of a class 4 calculation. The routines above fill the plain fields, plus
    ''' the split widths, totals and iteration count where they set them.
    ''' </summary>
    Public Structure Class4Plate
        Public Type As PlateType
        Public b As Double 'plate depth
        Public b1 As Double
        Public b2 As Double
        Public t As Double 'plate thickness
        Public t1 As Double
        Public t2 As Double
        Public kSigma As Double 'buckling factor
        Public kSigma1 As Double
        Public kSigma2 As Double
        Public ro As Double 'reduction factor
        Public ro1 As Double
        Public ro2 As Double
        Public phi As Double 'smaller to greater stress ratio phi = stress1/stress2
        Public phi1 As Double
        Public phi2 As Double
        Public lambdap As Double 'relative plate slenderness
        Public lambdap1 As Double
        Public lambdap2 As Double
        Public epsilon As Double
        Public Aeff As Double 'Effective plate area
        Public yG As Double
        Public zG As Double
        Public be1 As Double
        Public be2 As Double
        Public bc As Double
        Public bt As Double
        ''' <summary>
        ''' Number of passes the centroid iteration took.
        ''' </summary>
        Public iter As Integer
        Public b1total As Double
        Public b2total As Double
        Public be1total As Double
        Public be2total As Double
    End Structure

    ''' <summary>
    ''' Section-level result. The routines above write IyEff, IzEff, WyEff_inf and WyEff_sup, and
    ''' each plate member holds the data for one action.
    ''' </summary>
    Public Structure Class4Results
        'profile
        Public A As Double 'cross section area [mm2]
        Public Aeff As Double 'Effective plate area [mm2]
        Public Wy As Double 'section modulus about the section y-y axis [mm3]
        Public WyEff As Double
        Public WyEff_sup As Double
        Public WyEff_inf As Double
        Public Iy As Double 'second moment about the section y-y axis [mm4]
        Public IyEff As Double
        Public Iz As Double 'second moment about the section z-z axis [mm4]
        Public Wz As Double 'section modulus about the section z-z axis [mm3]
        Public WzEff As Double
        Public IzEff As Double
        'plates (flanges and webs)
        Public N_Flange As Class4Plate
        Public N_Flange1 As Class4Plate
        Public N_Flange2 As Class4Plate
        Public N_Web As Class4Plate
        Public My_Flange As Class4Plate
        Public My_Web As Class4Plate
        Public Mz_Flange As Class4Plate
        Public Mz_Web As Class4Plate
        Public zgg_eff As Double
    End Structure

    ''' <summary>
    ''' Controls the centroid iterations. With Numeric True a loop stops once the centroid moves
    ''' less than NumericalValue in a pass; with Numeric False it runs IterationsNumber passes, and
    ''' any value of 1 or less gives a single pass.
    ''' </summary>
    Public Structure ConvergenceCriteriaDefinition
        Public Numeric As Boolean
        Public NumericalValue As Double
        Public IterationsNumber As Integer
    End Structure

    Public Structure ParametersClassValues
        Public alfa_My As Double
        Public alfa_NMy As Double
        Public alfa_FMy As Double
        Public alfa_NMz As Double
        Public alfa_FMz As Double
        Public alfa_VMy As Double
        Public psi_My As Double
        Public psi_NMy As Double
        Public psi_FMy As Double
        Public psi_Mz As Double
        Public psi_NMz As Double
        Public psi_FMz As Double
        Public psi_VMy As Double
        Public psi_VMz As Double
        Public vi_My As Double
        Public vs_My As Double
        Public vi_VMy As Double
        Public vs_VMy As Double
        Public ksigma_Mz As Double
        Public ksigma_FMz As Double
        Public ksigma_NMz As Double
        Public ksigma_VMz As Double
    End Structure

    ''' <summary>
    ''' The class 4 routines test only for Carbono; every other value, including Outro, takes the
    ''' stainless reduction formulas. The alias names share values with the first members.
    ''' </summary>
    Public Enum enumTiposAco
        Carbono = 0
        InoxidavelCold = 1
        InoxidavelHot1 = 2
        InoxidavelHot2 = 3
        BarsRodsSections = 4
        Outro = 5
        Stainless_Cold = InoxidavelCold : Stainless_Hot1 = InoxidavelHot1 : Stainless_Hot2 = InoxidavelHot2 : Stainless_Sections = BarsRodsSections
        Enformagem_a_Frio = InoxidavelCold : Enformagem_a_Quente_TipoB = InoxidavelHot1 : Enformagem_a_Quente_TipoC = InoxidavelHot2 : Seccoes_Compostas = BarsRodsSections
    End Enum

#End Region

End Class
