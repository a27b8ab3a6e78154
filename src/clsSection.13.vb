Partial Public Class clsSection

#Region "Class Properties"

#Region "Structures"

#End Region

#Region "Section properties necessary to class 4 calculations"

    ''' <summary>
    ''' Class4_Wyeff_I reads this as the gross second moment about an axis at mid-height. It moves
    ''' it to the section base by adding A·(h/2)², so it must hold gross values when that helper
    ''' runs.
    ''' </summary>
    Public Iny As Double               ' relativas a 'y','G' no eixo y
    ''' <summary>
    ''' Holds the gross modulus until Class4_Properties overwrites it with the effective one for I,
    ''' IUnequal and RHS types. Class4_Wyeff_I returns this value unchanged when neither flange nor
    ''' web is reduced.
    ''' </summary>
    Public Wy As Double
    ''' <summary>
    ''' Copied into Class4Properties.Iz as the gross value; nothing here derives an effective
    ''' counterpart from it.
    ''' </summary>
    Public Inz As Double               ' relativas a 'z','G' no eixo z

#End Region

#Region "Class 4 Properties"

#End Region

#End Region

#Region "Class 4 procedure for no linear stress profile and not numerically calculated properties"
    Public Sub calcfySS(ByVal thickness As Double)
        Dim tmaxfyi As Int16
        Dim grade_aux_text As String
        Dim grade_text As String
        ' Set before the grade check so that every grade starts from 200 GPa. Grade 1.4003 later
        ' overrides it.
        profile.E = 200 * GPa_units ' define módulo de elasticidade para aços inoxidáveis

        ' Maximum thickness per product type. A type outside these four leaves tmaxfyi at 0, so
        ' any positive thickness falls through to the message branch.
        If profile.ActualTipoAco = enumTiposAco.InoxidavelCold Then tmaxfyi = 6
        If profile.ActualTipoAco = enumTiposAco.InoxidavelHot1 Then tmaxfyi = 12
        If profile.ActualTipoAco = enumTiposAco.InoxidavelHot2 Then tmaxfyi = 75
        If profile.ActualTipoAco = enumTiposAco.BarsRodsSections Then tmaxfyi = 250

        grade_aux_text = T.T("Other")
        grade_text = selected_steel
        Select Case grade_text
            Case "Grade 1.4301"
                If profile.ActualTipoAco = enumTiposAco.InoxidavelCold And thickness <= tmaxfyi Then
                    profile.fy20 = 230.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot1 And thickness <= tmaxfyi Then
                    profile.fy20 = 210.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot2 And thickness <= tmaxfyi Then
                    profile.fy20 = 210.0
                ElseIf profile.ActualTipoAco = enumTiposAco.BarsRodsSections And thickness <= tmaxfyi Then
                    profile.fy20 = 190.0
                Else
                    ' For example, a cold-formed product 8 thick gives "Maximum thickness = 6 mm.
                    ' Please choose another profile." Each translated fragment is concatenated
                    ' around the limit.
                    message = T.T("Maximum thickness = ") & CStr(tmaxfyi) & T.T(" mm. Please choose another profile.")
                End If
            Case "Grade 1.4401/1.4404"
                If profile.ActualTipoAco = enumTiposAco.InoxidavelCold And thickness <= tmaxfyi Then
                    profile.fy20 = 240.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot1 And thickness <= tmaxfyi Then
                    profile.fy20 = 220.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot2 And thickness <= tmaxfyi Then
                    profile.fy20 = 220.0
                ElseIf profile.ActualTipoAco = enumTiposAco.BarsRodsSections And thickness <= tmaxfyi Then
                    profile.fy20 = 200.0
                Else
                    message = T.T("Maximum thickness = ") & CStr(tmaxfyi) & T.T(" mm. Please choose another profile.")
                End If
            Case "Grade 1.4571"
                If profile.ActualTipoAco = enumTiposAco.InoxidavelCold And thickness <= tmaxfyi Then
                    profile.fy20 = 240.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot1 And thickness <= tmaxfyi Then
                    profile.fy20 = 220.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot2 And thickness <= tmaxfyi Then
                    profile.fy20 = 220.0
                ElseIf profile.ActualTipoAco = enumTiposAco.BarsRodsSections And thickness <= tmaxfyi Then
                    profile.fy20 = 200.0
                Else
                    message = T.T("Maximum thickness = ") & CStr(tmaxfyi) & T.T(" mm. Please choose another profile.")
                End If
            Case "Grade 1.4003"
                ' This grade narrows the limits before the checks: 25 for InoxidavelHot2 and 100
                ' for BarsRodsSections. A hot-rolled type-2 plate 30 thick therefore reports 25
                ' instead of the default 75.
                If profile.ActualTipoAco = enumTiposAco.InoxidavelHot2 Then tmaxfyi = 25
                If profile.ActualTipoAco = enumTiposAco.BarsRodsSections Then tmaxfyi = 100
                If profile.ActualTipoAco = enumTiposAco.InoxidavelCold And thickness <= tmaxfyi Then
                    profile.fy20 = 280.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot1 And thickness <= tmaxfyi Then
                    profile.fy20 = 250.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot2 And thickness <= tmaxfyi Then
                    profile.fy20 = 250.0
                ElseIf profile.ActualTipoAco = enumTiposAco.BarsRodsSections And thickness <= tmaxfyi Then
                    profile.fy20 = 260.0
                Else
                    message = T.T("Maximum thickness = ") & CStr(tmaxfyi) & T.T(" mm. Please choose another profile.")
                End If
                ' Runs after the If chain, so E becomes 220 GPa for this grade even when the
                ' thickness check failed.
                profile.E = 220 * GPa_units
            Case "Grade 1.4462"
                If profile.ActualTipoAco = enumTiposAco.InoxidavelCold And thickness <= tmaxfyi Then
                    profile.fy20 = 480.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot1 And thickness <= tmaxfyi Then
                    profile.fy20 = 460.0
                ElseIf profile.ActualTipoAco = enumTiposAco.InoxidavelHot2 And thickness <= tmaxfyi Then
                    profile.fy20 = 460.0
                ElseIf profile.ActualTipoAco = enumTiposAco.BarsRodsSections And thickness <= tmaxfyi Then
                    profile.fy20 = 450.0
                Else
                    message = T.T("Maximum thickness = ") & CStr(tmaxfyi) & T.T(" mm. Please choose another profile.")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Calculates Class 4 Section properties
    ''' </summary>
    Public Sub Class4_Properties(ByVal SectionClass As SectionClassType)

        ' Must be stored first. The area helpers read m_SectionClass.N_Flange1 and N_Flange2 to
        ' decide whether a flange is reduced at all.
        m_SectionClass = SectionClass
        ClasseCompr()
        classeMy()
        classeMz()
        Calculate()

        'Convergence criteria verification
        If Not ConvergenceCriteria.Numeric And ConvergenceCriteria.IterationsNumber = 0 Then
            ' When neither a numerical tolerance nor an iteration count is set, a tolerance of
            ' 0.0001 is stored as the default.
            ConvergenceCriteria.NumericalValue = 0.0001
        End If

        Select Case Type
            Case ProfileType.I
                ' Define class 4 section properties in general section
                Class4Properties.A = A

                ' Gross values are copied before A, Wy and Wz are overwritten, so Class4Properties
                ' keeps both the gross and the effective sets.
                Class4Properties.Iy = Iny
                Class4Properties.Iz = Inz
                Class4Properties.Wy = Wy
                Class4Properties.Wz = Wz

                ' All three helpers run before any field is reassigned. Class4_Wyeff_I reads A and
                ' Wy, so assigning A first would feed it the effective area instead of the gross
                ' one.
                Dim Aeff_I As Double = Class4_Aeff_I()
                Dim WyEff_I As Double = Class4_Wyeff_I()
                Dim WzEff_I As Double = Class4_Wzeff_I()

                ' From here on, the section's own A, Wy and Wz hold effective values for every
                ' later calculation.
                A = Aeff_I
                Wy = WyEff_I
                Wz = WzEff_I

                ' Define section properties in class 4
                Class4Properties.Aeff = A

                Class4Properties.WyEff = Wy
                Class4Properties.WzEff = Wz


            Case ProfileType.IUnequal
                ' Define class 4 section properties in general section
                Class4Properties.A = A

                Class4Properties.Iy = Iny
                Class4Properties.Iz = Inz
                Class4Properties.Wy = Wy
                Class4Properties.Wz = Wz

                Dim Aeff_Iass As Double = Class4_Aeff_Iass()
                Dim WyEff_Iass As Double = Class4_Wyeff_Iass()
                Dim WzEff_Iass As Double = Wz

                A = Aeff_Iass
                Wy = WyEff_Iass
                Wz = WzEff_Iass

                ' Define section properties in class 4
                Class4Properties.Aeff = A

                Class4Properties.WyEff = Wy
                Class4Properties.WzEff = Wz

            Case ProfileType.RHS

                ' Define class 4 section properties in general section
                Class4Properties.A = A

                Class4Properties.Iy = Iny
                Class4Properties.Iz = Inz
                Class4Properties.Wy = Wy
                Class4Properties.Wz = Wz
                Dim Aeff_RHS As Double = Class4_Aeff_RHS()
                Dim WyEff_RHS As Double = Class4_Wyeff_RHS()
                Dim WzEff_RHS As Double = Class4_Wzeff_RHS()

                A = Aeff_RHS
                Wy = WyEff_RHS
                Wz = WzEff_RHS

                ' Define section properties in class 4
                Class4Properties.Aeff = A

                Class4Properties.WyEff = Wy
                Class4Properties.WzEff = Wz

            Case ProfileType.CHS

                ' Define class 4 section properties in general section
                Class4Properties.A = A
                ' For circular hollow sections only the gross properties are recorded. A, Wy and
                ' Wz stay gross, and no Aeff or WyEff is written.
                Class4Properties.Iy = Iny
                Class4Properties.Iz = Inz
                Class4Properties.Wy = Wy
                Class4Properties.Wz = Wz

        End Select

    End Sub

    Private Function Class4_Aeff_I() As Double

        ' The field r is scaled for welded sections below. The original is kept here and restored
        ' before returning, so callers never see the scaled radius.
        Dim r_aux As Double = r

        Dim b_aux1 As Double, slend As Double, ro As Double, phi As Double
        Dim Kb As Double, cEpsilon As Double
        Dim Aeffr As Double, Aeffwr As Double, zrs As Double

        ' For a welded section the fillet radius is multiplied by √2. For example, r = 5 becomes
        ' about 7.07.
        If Fabrication = ProfileFabrication.Welded Then r *= Math.Sqrt(2) ' raio de concordância em secções soldadas

        ' Width of one flange outstand. Half of b minus the web and two fillets; for example, b =
        ' 200, r = 10 and tw = 8 give (200 − 20 − 8)/2 = 86.
        b_aux1 = (b - 2 * r - tw) / 2     ' b (aba)
        Kb = 0.43
        phi = 1

        ' Combines a strength ratio and a modulus ratio. fy20 = 235·MPa_units with E =
        ' 210·GPa_units gives 1. Stainless at E = 200 GPa gives √(200/210) ≈ 0.976 for that same
        ' strength.
        cEpsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        ' Outstand slenderness: the b/t ratio divided by 28.4·epsilon·√kSigma, with kSigma 0.43
        ' for an outstand under uniform compression (phi = 1).
        slend = b_aux1 / tf / (28.4 * cEpsilon * Math.Sqrt(Kb))

        ' calcula zr ***************************************************************************************************
        zrs = h - tf / 2
        ' **************************************************************************************************************
        ' *** Dupla simetria. Calcula apenas uma aba e depois faz-se o dobro (simétrica)*****************************
        ' **************************************************************************************************************
        If ActualTipoAco = enumTiposAco.Carbono Then
            ' HowToCalculateCS chooses between a stepped formula (0) and a continuous one (1) for
            ' carbon steel. Either result is capped at 1.
            If My.Settings.HowToCalculateCS = 0 Then
                If slend <= 0.748 Then
                    ro = 1
                Else
                    ' Only reached above 0.748. For slend = 1.0, ro = (1 − 0.188)/1 = 0.812, so
                    ' 18.8% of the outstand width is lost.
                    ro = Math.Min((slend - 0.188) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 1.1 - (0.52 / cEpsilon)) ^ 1.2 - 0.188) / ((slend + 1.1 - 0.52 / cEpsilon) ^ 2.4), 1)
            End If
        Else : ro = Math.Min((1 / slend) - (0.242 / (slend ^ 2)), 1)
        End If

        ' **********************************************************************************************************
        If m_SectionClass.N_Flange1 = 4 Or My.Settings.HowToCalculateCS = 1 Then
            ' The factor 2 covers both outstands of the one flange.
            Aeffr = 2 * (1 - ro) * b_aux1 * tf
        End If

        Class4Properties.N_Flange.Type = PlateType.External
        Class4Properties.N_Flange.Aeff = (2 * b_aux1 * tf) - Aeffr
        Class4Properties.N_Flange.b = b_aux1
        Class4Properties.N_Flange.t = tf
        Class4Properties.N_Flange.epsilon = cEpsilon
        Class4Properties.N_Flange.kSigma = Kb
        Class4Properties.N_Flange.lambdap = slend
        Class4Properties.N_Flange.ro = ro
        Class4Properties.N_Flange.phi = phi
        ' Total effective flange width: both reduced outstands plus the web thickness and the two
        ' fillets.
        Class4Properties.N_Flange.b1total = 2 * (ro * b_aux1) + tw + 2 * r

        ' **************************************************************************************************************
        ' *** Calcula alma
        ' **************************************************************************************************************
        b_aux1 = h - 2 * r - 2 * tf
        ' The web is an internal plate in uniform compression, so kSigma is 4 and phi stays 1.
        Kb = 4
        slend = b_aux1 / tw / (28.4 * cEpsilon * Math.Sqrt(Kb))
        If ActualTipoAco = enumTiposAco.Carbono Then
            If My.Settings.HowToCalculateCS = 0 Then
                ' With phi = 1 the limit is 0.5 + √0.03 ≈ 0.673. Webs at or below this slenderness
                ' stay fully effective.
                If slend <= 0.5 + Math.Sqrt(0.085 - 0.055 * phi) Then
                    ro = 1
                Else : ro = Math.Min((slend - 0.055 * (3 + phi)) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 0.9 - (0.26 / cEpsilon)) ^ 1.5 - 0.055 * (3 + phi)) / ((slend + 0.9 - 0.26 / cEpsilon) ^ 3), 1)
            End If
        Else : ro = Math.Min((0.772 / slend) - (0.125 / slend ^ 2), 1)
        End If
        ' Web area lost to buckling. It is zero when ro = 1.
        Aeffwr = (1 - ro) * b_aux1 * tw

        Class4Properties.N_Web.Type = PlateType.Internal
        Class4Properties.N_Web.Aeff = b_aux1 * tw - Aeffwr
        Class4Properties.N_Web.b = b_aux1
        ' Under uniform compression the effective web width is split equally, half next to each
        ' flange.
        Class4Properties.N_Web.be1 = 0.5 * ro * b_aux1
        Class4Properties.N_Web.be2 = Class4Properties.N_Web.be1
        Class4Properties.N_Web.t = tw
        Class4Properties.N_Web.epsilon = cEpsilon
        Class4Properties.N_Web.kSigma = Kb
        Class4Properties.N_Web.lambdap = slend
        Class4Properties.N_Web.ro = ro
        Class4Properties.N_Web.phi = phi
        ' The fillet radius is added to each effective part to give its extent measured from the
        ' flange face.
        Class4Properties.N_Web.be1total = Class4Properties.N_Web.be1 + r
        Class4Properties.N_Web.be2total = Class4Properties.N_Web.be2 + r

        r = r_aux

        Return A - (2 * Aeffr) - Aeffwr ' área efetiva

    End Function

    Private Function Class4_Aeff_Iass() As Double

        Dim b_aux1 As Double, b_aux2 As Double, slend As Double, ro As Double, phi As Double
        Dim kSig As Double, epsilon As Double
        Dim Aeff1r As Double, Aeff2r As Double, Aeffwr As Double

        ' Both radii start from the single section radius r and are scaled for welded sections.
        ' The saved copies are taken before the scaling.
        r1 = r
        r2 = r
        Dim r1_aux As Double = r1
        Dim r2_aux As Double = r2

        If Fabrication = ProfileFabrication.Welded Then
            r1 *= Math.Sqrt(2) ' raio de concordância em secções soldadas
            r2 *= Math.Sqrt(2) ' raio de concordância em secções soldadas
        End If

        ' **************************************************************************************************************
        ' *** Calcula aba 1
        ' **************************************************************************************************************
        b_aux1 = (b1 - 2 * r1 - tw) / 2     ' b (aba)
        kSig = 0.43
        phi = 1

        ' Computed once and reused for flange 2 and the web, since fy20 and E are common to the
        ' whole section.
        epsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        slend = b_aux1 / t1 / (28.4 * epsilon * Math.Sqrt(kSig))

        ' calcula zr ***************************************************************************************************
        Dim zrs As Double = h - t1 / 2

        ' **************************************************************************************************************
        ' *** Dupla simetria. Calcula apenas uma aba e depois faz-se o dobro (simétrica)*****************************
        ' **************************************************************************************************************
        If ActualTipoAco = enumTiposAco.Carbono Then
            If My.Settings.HowToCalculateCS = 0 Then
                If slend <= 0.748 Then
                    ro = 1
                Else
                    ro = Math.Min((slend - 0.188) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 1.1 - (0.52 / epsilon)) ^ 1.2 - 0.188) / ((slend + 1.1 - 0.52 / epsilon) ^ 2.4), 1)
            End If
        Else : ro = Math.Min((1 / slend) - (0.242 / (slend ^ 2)), 1)
        End If

        ' **********************************************************************************************************
        If m_SectionClass.N_Flange1 = 4 Or My.Settings.HowToCalculateCS = 1 Then
            Aeff1r = 2 * (1 - ro) * b_aux1 * t1
        End If

        Class4Properties.N_Flange1.Type = PlateType.External
        Class4Properties.N_Flange1.Aeff = (2 * b_aux1 * t1) - Aeff1r
        Class4Properties.N_Flange1.b1 = b_aux1
        Class4Properties.N_Flange1.t1 = t1
        Class4Properties.N_Flange1.epsilon = epsilon
        Class4Properties.N_Flange1.kSigma1 = kSig
        Class4Properties.N_Flange1.lambdap1 = slend
        Class4Properties.N_Flange1.ro1 = ro
        Class4Properties.N_Flange1.phi1 = phi
        Class4Properties.N_Flange1.b1total = 2 * (ro * b_aux1) + tw + 2 * r1

        ' The radii are reset to r and rescaled, so flange 2 starts from the same fillet radius as
        ' flange 1.
        r1 = r
        r2 = r

        r2_aux = r2
        r1_aux = r1

        If Fabrication = ProfileFabrication.Welded Then
            r2 *= Math.Sqrt(2) ' raio de concordância em secções soldadas
            r1 *= Math.Sqrt(2) ' raio de concordância em secções soldadas
        End If

        ' **************************************************************************************************************
        ' *** Calcula aba 2
        ' **************************************************************************************************************
        b_aux2 = (b2 - 2 * r2 - tw) / 2     ' b (aba)

        kSig = 0.43
        phi = 1

        slend = b_aux2 / t2 / (28.4 * epsilon * Math.Sqrt(kSig))

        ' calcula zr ***************************************************************************************************
        Dim zrs2 As Double = h - t2 / 2

        ' **************************************************************************************************************
        ' *** Dupla simetria. Calcula apenas uma aba e depois faz-se o dobro (simétrica)*****************************
        ' **************************************************************************************************************
        If ActualTipoAco = enumTiposAco.Carbono Then
            If My.Settings.HowToCalculateCS = 0 Then
                If slend <= 0.748 Then
                    ro = 1
                Else
                    ro = Math.Min((slend - 0.188) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 1.1 - (0.52 / epsilon)) ^ 1.2 - 0.188) / ((slend + 1.1 - 0.52 / epsilon) ^ 2.4), 1)
            End If
        Else : ro = Math.Min((1 / slend) - (0.242 / (slend ^ 2)), 1)
        End If

        ' **********************************************************************************************************
        If m_SectionClass.N_Flange2 = 4 Or My.Settings.HowToCalculateCS = 1 Then
            Aeff2r = 2 * (1 - ro) * b_aux2 * t2
        End If

        Class4Properties.N_Flange2.Type = PlateType.External
        Class4Properties.N_Flange2.Aeff = (2 * b_aux2 * t2) - Aeff2r
        Class4Properties.N_Flange2.b2 = b_aux2
        Class4Properties.N_Flange2.t2 = t2
        Class4Properties.N_Flange2.epsilon = epsilon
        Class4Properties.N_Flange2.kSigma2 = kSig
        Class4Properties.N_Flange2.lambdap2 = slend
        Class4Properties.N_Flange2.ro2 = ro
        Class4Properties.N_Flange2.phi2 = phi
        Class4Properties.N_Flange2.b2total = 2 * (ro * b_aux2) + tw + 2 * r2

        'Calcula alma ****************************************************************************************************
        b_aux1 = h - r1 - r2 - t1 - t2
        kSig = 4
        phi = 1
        slend = b_aux1 / tw / (28.4 * epsilon * Math.Sqrt(kSig))
        If ActualTipoAco = enumTiposAco.Carbono Then
            If My.Settings.HowToCalculateCS = 0 Then
                If slend <= 0.5 + Math.Sqrt(0.085 - 0.055 * phi) Then
                    ro = 1
                Else : ro = Math.Min((slend - 0.055 * (3 + phi)) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 0.9 - (0.26 / epsilon)) ^ 1.5 - 0.055 * (3 + phi)) / ((slend + 0.9 - 0.26 / epsilon) ^ 3), 1)
            End If
        Else : ro = Math.Min((0.772 / slend) - (0.125 / slend ^ 2), 1)
        End If

        Aeffwr = (1 - ro) * b_aux1 * tw

        Class4Properties.N_Web.Type = PlateType.Internal
        Class4Properties.N_Web.Aeff = b_aux1 * tw - Aeffwr
        Class4Properties.N_Web.b = b_aux1
        Class4Properties.N_Web.be1 = 0.5 * ro * b_aux1
        Class4Properties.N_Web.be2 = Class4Properties.N_Web.be1
        Class4Properties.N_Web.b = b_aux1
        Class4Properties.N_Web.t = tw
        Class4Properties.N_Web.epsilon = epsilon
        Class4Properties.N_Web.kSigma = kSig
        Class4Properties.N_Web.lambdap = slend
        Class4Properties.N_Web.ro = ro
        Class4Properties.N_Web.phi = phi
        Class4Properties.N_Web.be1total = Class4Properties.N_Web.be1 + r1
        Class4Properties.N_Web.be2total = Class4Properties.N_Web.be2 + r2

        ' Restores r from the copy taken before the welded scaling.
        r = r1_aux

        ' Calculates zgg - distance of the gross section centre of gravity to the effective section centre of gravity
        Dim z0c_1 As Double = 2 * (Class4Properties.N_Flange1.b1 * Class4Properties.N_Flange1.ro1) + tw + 2 * r1
        Dim z0c_2 As Double = 2 * (Class4Properties.N_Flange2.b2 * Class4Properties.N_Flange2.ro2) + tw + 2 * r2

        ' Effective web parts measured from each flange face, fillet included.
        Dim bc As Double = Class4Properties.N_Web.be1 + r1
        Dim bt As Double = Class4Properties.N_Web.be2 + r2

        ' New centroid from the base. The first moment of the gross area (A·zgg) minus the moments
        ' of the removed parts: flange 1 at h − t1/2, flange 2 at t2/2, and the ineffective web
        ' length centred at t2 + bt plus half its length. The result is divided by the remaining
        ' area.
        Dim zgg_eff As Double = 1 / (A - Aeff1r - Aeff2r - Aeffwr) * (A * zgg - (h - t1 / 2) * (t1 * (b1 - z0c_1)) _
                                                                      - t2 / 2 * (t2 * (b2 - z0c_2)) - tw * (h - t2 - t1 - bc - bt) * (t2 + bt + (h - t2 - t1 - bc - bt) / 2))
        Class4Properties.zgg_eff = zgg_eff

        Return A - Aeff1r - Aeff2r - Aeffwr ' área efetiva

    End Function

    ''' <summary>
    ''' Effective area of a rectangular hollow section in uniform compression. The two flanges and
    ''' two webs are each internal plates with kSigma 4, and the returned area subtracts both pairs'
    ''' losses.
    ''' </summary>
    Private Function Class4_Aeff_RHS() As Double

        Dim b_aux1 As Double, slend As Double, ro As Double, phi As Double
        Dim kSig As Double, epsilon As Double
        Dim Aeffr As Double, Aeffwr As Double, zrs As Double

        ' The flat width depends on the steel. Carbon deducts three thicknesses, or two for a
        ' user-defined section with zero corner radius. Other steels always deduct two.
        If ActualTipoAco = enumTiposAco.Carbono Then
            If r = 0 And UserDefined Then
                b_aux1 = b - 2 * tw
            Else : b_aux1 = b - 3 * tw
            End If
        Else
            b_aux1 = b - 2 * tw
        End If

        kSig = 4
        phi = 1

        epsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        slend = b_aux1 / tf / (28.4 * epsilon * Math.Sqrt(kSig))


        ' **************************************************************************************************************
        ' *** Calcula zrs ***********************************************************************************************
        ' **************************************************************************************************************
        zrs = h - tf / 2
        ' **************************************************************************************************************
        If ActualTipoAco = enumTiposAco.Carbono Then
            If My.Settings.HowToCalculateCS = 0 Then
                ' Internal plate with phi = 1, so the stepped formula's limit is 0.673.
                If slend <= 0.673 Then
                    ro = 1
                Else
                    ro = Math.Min((slend - 0.055 * (3 + phi)) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 0.9 - (0.26 / epsilon)) ^ 1.5 - 0.055 * (3 + phi)) / ((slend + 0.9 - 0.26 / epsilon) ^ 3), 1)
            End If
        Else : ro = Math.Min((0.772 / slend) - (0.125 / slend ^ 2), 1)
        End If

        ' Loss for one flange. It is doubled in the return value to cover both flanges of the box.
        Aeffr = (1 - ro) * b_aux1 * tf

        Class4Properties.N_Flange.Type = PlateType.Internal
        Class4Properties.N_Flange.Aeff = b_aux1 * tf - Aeffr
        Class4Properties.N_Flange.b = b_aux1
        Class4Properties.N_Flange.t = tf
        Class4Properties.N_Flange.epsilon = epsilon
        Class4Properties.N_Flange.kSigma = kSig
        Class4Properties.N_Flange.lambdap = slend
        Class4Properties.N_Flange.ro = ro
        Class4Properties.N_Flange.phi = phi

        If ActualTipoAco = enumTiposAco.Carbono Then
            If r = 0 And UserDefined Then
                b_aux1 = h - 2 * tf
            Else : b_aux1 = h - 3 * tf
            End If
        Else
            b_aux1 = h - 2 * tf
        End If


        ' The web repeats the flange steps with its own flat height and thickness. phi still holds
        ' 1 from the flange step.
        kSig = 4
        slend = b_aux1 / tw / (28.4 * epsilon * Math.Sqrt(kSig))
        ' Like the flange, the web reduction branches on the steel type.
        If ActualTipoAco = enumTiposAco.Carbono Then
            If My.Settings.HowToCalculateCS = 0 Then
                If slend <= 0.5 + Math.Sqrt(0.085 - 0.055 * phi) Then
                    ro = 1
                Else : ro = Math.Min((slend - 0.055 * (3 + phi)) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 0.9 - (0.26 / epsilon)) ^ 1.5 - 0.055 * (3 + phi)) / ((slend + 0.9 - 0.26 / epsilon) ^ 3), 1)
            End If
        Else : ro = Math.Min((0.772 / slend) - (0.125 / slend ^ 2), 1)
        End If
        Aeffwr = (1 - ro) * b_aux1 * tw

        Class4Properties.N_Web.Type = PlateType.Internal
        Class4Properties.N_Web.Aeff = b_aux1 * tw - Aeffwr
        Class4Properties.N_Web.b = b_aux1
        Class4Properties.N_Web.t = tw
        Class4Properties.N_Web.epsilon = epsilon
        Class4Properties.N_Web.kSigma = kSig
        Class4Properties.N_Web.lambdap = slend
        Class4Properties.N_Web.ro = ro
        Class4Properties.N_Web.phi = phi
        Class4Properties.N_Web.be1 = 0.5 * ro * b_aux1
        Class4Properties.N_Web.be2 = Class4Properties.N_Web.be1

        ' Gross area minus the losses of both flanges and both webs.
        Return A - (2 * Aeffr) - (2 * Aeffwr) ' área efetiva
    End Function

    Private Function Class4_Wyeff_I() As Double
        'Cycle calculates the effective area and the position of the effective
        'section centre of gravity until the change of that position between
        'iterations is equal or less than the numerical admissible error,
        'or until the given number of iterations is reached

        Dim r_aux As Double = r

        Dim b_aux1 As Double, slend As Double, ro As Double, phi As Double
        Dim bc As Double, bt As Double, be1 As Double, be2 As Double, beff As Double, bineff As Double
        Dim kSig As Double, epsilon As Double
        Dim Aeffr As Double, Aeffwr As Double, zIneff As Double, ise As Integer, zG As Double
        Dim zG1 As Double, zG2 As Double, zrs As Double, ytot As Double, Iytot As Double
        Dim Iyw As Double, Iyf As Double, Iyeffnum As Double
        Dim temp_zG As Double, temp_Aeff As Double

        ' Scaled from the saved copy, so a repeated call never compounds the √2 factor. The field
        ' is restored before returning.
        If Fabrication = ProfileFabrication.Welded Then r = r_aux * Math.Sqrt(2) ' raio de concordância em secções soldadas

        b_aux1 = (b - 2 * r - tw) / 2
        kSig = 0.43
        phi = 1

        epsilon = Math.Sqrt(235 * MPa_units / fy20) * Math.Sqrt(E / (210 * GPa_units))
        slend = b_aux1 / tf / (28.4 * epsilon * Math.Sqrt(kSig))

        ' Calcula zrs *************************************************************************************************
        zrs = h - tf / 2
        ' *************************************************************************************************************

        ' **************************************************************************************************************
        ' *** Dupla simetria. Calcula apenas uma aba e depois faz-se o dobro (simétrica)*****************************
        ' **************************************************************************************************************
        If ActualTipoAco = enumTiposAco.Carbono Then
            If My.Settings.HowToCalculateCS = 0 Then
                If slend <= 0.748 Then
                    ro = 1
                Else
                    ro = Math.Min((slend - 0.188) / (slend ^ 2), 1)
                End If
            ElseIf My.Settings.HowToCalculateCS = 1 Then
                ro = Math.Min(((slend + 1.1 - (0.52 / epsilon)) ^ 1.2 - 0.188) / ((slend + 1.1 - 0.52 / epsilon) ^ 2.4), 1)
            End If
        Else : ro = Math.Min((1 / slend) - (0.242 / (slend ^ 2)), 1)
        End If

        ' **********************************************************************************************************
        Aeffr = 2 * (1 - ro) * b_aux1 * tf

        Class4Properties.My_Flange.Type = PlateType.External
        Class4Properties.My_Flange.Aeff = (2 * b_aux1 * tf) - Aeffr
        Class4Properties.My_Flange.b = b_aux1
        Class4Properties.My_Flange.t = tf
        Class4Properties.My_Flange.epsilon = epsilon
        Class4Properties.My_Flange.kSigma = kSig
        Class4Properties.My_Flange.lambdap = slend
        Class4Properties.My_Flange.ro = ro
        Class4Properties.My_Flange.phi = phi
        Class4Properties.My_Flange.b1total = 2 * (ro * b_aux1) + tw + 2 * r

        '**************************************************************************
        ' Calcula alma
        ' **************************************************************************
        b_aux1 = h - 2 * r - 2 * tf
        ' All positions in the loop are measured from the base of the section.
        temp_Aeff = 0.0
        ise = 0
        ' The first pass runs with Aeffwr and zIneff at 0, so only the flange loss shifts the
        ' axis. The loop repeats while a numerical tolerance is set and the axis shift zG is at or
        ' above it. Otherwise it runs until ise reaches IterationsNumber, and it always runs at
        ' least once.
        Do
            ise += 1
            temp_Aeff = A - Aeffr - Aeffwr
            ' Centroid of the effective section: the gross first moment about the base (A at h/2)
            ' minus the moments of the lost flange and web parts.
            temp_zG = ((h / 2 * A) - (zrs * Aeffr) - (zIneff * Aeffwr)) / temp_Aeff   ' position of the neutral axis
            zG1 = temp_zG - tf - r ' distance from the neutral axis to the lower end of the web
            zG2 = h - temp_zG - tf - r ' distance from the neutral axis to the upper end of the web
            ' Stress ratio across the web, tension end over compression end. An axis at mid-web
            ' gives zG1 = zG2 and phi = −1.
            phi = (-zG1) / zG2    ' stress diagram

            ' Buckling factor for a stress gradient. With phi = −1 it is 7.81 + 6.29 + 9.78 =
            ' 23.88.
            kSig = 7.81 - 6.29 * phi + 9.78 * phi ^ 2
            slend = b_aux1 / tw / (28.4 * epsilon * Math.Sqrt(kSig))

            If ActualTipoAco = enumTiposAco.Carbono Then
                If My.Settings.HowToCalculateCS = 0 Then
                    ' The limit depends on phi. With phi = −1 it is 0.5 + √0.14 ≈ 0.874, higher
                    ' than 0.673 under uniform compression.
                    If slend <= 0.5 + Math.Sqrt(0.085 - 0.055 * phi) Then
                        ro = 1
                    Else : ro = Math.Min((slend - 0.055 * (3 + phi)) / (slend ^ 2), 1)
                    End If
                ElseIf My.Settings.HowToCalculateCS = 1 Then
                    ro = Math.Min(((slend + 0.9 - (0.26 / epsilon)) ^ 1.5 - 0.055 * (3 + phi)) / ((slend + 0.9 - 0.26 / epsilon) ^ 3), 1)
                End If
            Else : ro = Math.Min((0.772 / slend) - (0.125 / slend ^ 2), 1)
            End If

            ' Compressed length from the linear stress profile. With phi = −1, bc = b_aux1/2.
            bc = b_aux1 / (1 - phi)       ' comprimento da parte comprimida da alma
            bt = b_aux1 - bc    ' comprimento da parte tracionada da alma
            beff = ro * bc       ' comprimento efetivo da alma
            ' Effective compressed web is split 40% next to the compressed flange and 60% next to
            ' the neutral axis. The gap between them is the ineffective length.
            be1 = 0.4 * beff     ' parte da alma efetiva em compressão, adjacente à mesa comprimida
            be2 = 0.6 * beff     ' parte da alma efetiva em compressão, adjacente à zona tracionada
            bineff = b_aux1 - beff - bt ' comprimento da parte não efetiva da alma

            ' The top of the web sits at tf + r + b_aux1 from the base. Stepping down be1 and half
            ' the ineffective length gives that length's centroid.
            zIneff = tf + r + b_aux1 - be1 - bineff / 2 ' dist. do cg da parte não efetiva da alma à base do perfil


            Aeffwr = bineff * tw
            ' Shift of the centroid compared with the value used at the start of this pass. It
            ' feeds the tolerance check of the loop.
            zG = Math.Abs(((h / 2 * A) - (zrs * Aeffr) - (zIneff * Aeffwr)) / temp_Aeff - temp_zG)

        Loop While (ConvergenceCriteria.Numeric And zG >= ConvergenceCriteria.NumericalValue) Or (Not ConvergenceCriteria.Numeric And ise < ConvergenceCriteria.IterationsNumber)
        ' *************************************************************************************************************************************************


        temp_Aeff = A - Aeffr - Aeffwr
        ' Recomputed with the final Aeffwr and zIneff, so the stored axis matches the areas
        ' actually removed.
        temp_zG = (h / 2 * A - zrs * Aeffr - zIneff * Aeffwr) / temp_Aeff

        ' Gross second moment moved to the base by the parallel-axis term.
        ytot = Iny + (A * (h / 2) ^ 2)
        ' The lost flange and web parts are subtracted with their own inertia plus their transfer
        ' terms about the base.
        Iyf = Aeffr * tf ^ 2 / 12 + Aeffr * zrs ^ 2
        Iyw = tw * (bineff) ^ 3 / 12 + Aeffwr * zIneff ^ 2
        Iytot = ytot - Iyf - Iyw
        ' Moves the reduced inertia back to the effective centroid: Iytot − Aeff·zG².
        Iyeffnum = Iytot - temp_Aeff * temp_zG ^ 2

        Class4Properties.My_Web.Type = PlateType.Internal
        Class4Properties.My_Web.Aeff = b_aux1 * tw - Aeffwr
        Class4Properties.My_Web.b = b_aux1
        Class4Properties.My_Web.t = tw
        Class4Properties.My_Web.epsilon = epsilon
        Class4Properties.My_Web.kSigma = kSig
        Class4Properties.My_Web.lambdap = slend
        Class4Properties.My_Web.ro = ro
        Class4Properties.My_Web.phi = phi
        ' Stored as the distance from the top of the section rather than from the base.
        Class4Properties.My_Web.zG = h - temp_zG
        Class4Properties.My_Web.bc = bc
        Class4Properties.My_Web.bt = bt
        Class4Properties.My_Web.be1 = be1
        Class4Properties.My_Web.be2 = be2
        Class4Properties.My_Web.iter = ise
        Class4Properties.My_Web.be1total = Class4Properties.My_Web.be1 + r
        ' The lower effective part also takes in the whole tension zone bt, since tension parts
        ' are not reduced.
        Class4Properties.My_Web.be2total = Class4Properties.My_Web.be2 + r + Class4Properties.My_Web.bt

        r = r_aux

        Class4Properties.IyEff = Iyeffnum

        ' With no reduction in either plate the gross Wy is returned unchanged, avoiding a
        ' recomputed value that differs only by rounding.
        If Class4Properties.My_Flange.ro = Class4Properties.My_Web.ro And Class4Properties.My_Web.ro = 1 Then
            Return Wy
        Else
            ' The smaller of the moduli to the bottom fibre (distance temp_zG) and to the top
            ' fibre (h − temp_zG) governs.
            Return System.Math.Min(Iyeffnum / temp_zG, Iyeffnum / (h - temp_zG))
        End If

    End Function

#End Region

End Class
