''' <summary>
''' Finds, for one span of a continuous steel beam, either the temperature at which its plastic
''' collapse load first falls below a given load (CriticalTemperature) or the collapse load at a
''' given temperature (Load_CB). Both entry points first set isClass4, calling
''' Profile.Class4_Properties for class-4 sections, and then use the Shear flag to pick a plain
''' helper or a shear-aware helper. The helpers read section values from Profile (Wply, Av, h, tf,
''' tw, fy20) and the shared gamaM0, gamaMfi and kfy. They report failure by setting message and
''' calling Err.Raise with codes 1034 to 1037, so callers must trap those errors. As a side effect
''' they also write a status text to Results.hahaha.Text. The constructor calls Profile.Calculate
''' once, so that call has run before any helper reads the profile.
''' </summary>
Public Class clsContinousBeams
    Inherits clsGeneric

    Sub New(ByVal TheProfile As clsSection)
        Profile = TheProfile
        Call Profile.Calculate()
        ' When kfy_calc is 0 the critical temperature is evaluated by Interpolation; any other
        ' value selects Expression.
        If kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Expression
        End If
    End Sub
    ''' <summary>
    ''' Passes Span, L, k1, k2, load and eta_shear unchanged to CT_CB or CT_CB_Shear and returns
    ''' that temperature. Either helper may raise instead of returning.
    ''' </summary>
    Function CriticalTemperature(ByVal Shear As Boolean, ByVal Span As SpanEnum, ByVal L As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal load As Double, ByVal eta_shear As Double) As Double
        Dim CT As Double = 0.0#

        ' The class-4 step runs before the dispatch so whatever Class4_Properties sets on Profile
        ' is in place when the helper reads it. Resetting isClass4 to False for other classes
        ' keeps a value from an earlier call from carrying over.
        If Profile.classeMy = 4 Then
            isClass4 = True
            Call Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        If Shear = False Then
            CT = CT_CB(Span, L, k1, k2, load, eta_shear)
        Else
            CT = CT_CB_Shear(Span, L, k1, k2, load, eta_shear)
        End If
        CT = CT
        Return CT

    End Function
    ''' <summary>
    ''' Scans the temperature upward from 20 in steps of 0.05 and returns the first temperature at
    ''' which the span can no longer carry load, with no reduction of moments for shear. End spans
    ''' use a collapse load built from a support moment and a span moment. Interior spans compare
    ''' MRd_a_t0 + MRd_a_T with the free-span moment load·L²/8.
    ''' </summary>
    Function CT_CB(ByVal Span As SpanEnum, ByVal L As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal load As Double, ByVal eta_shear As Double) As Double

        Dim maxload As Boolean = True
        Dim Temperature As Double = 20.0#
        Dim kydoT, My2, VbRd2, Mply_eta_a_T, Mply_eta_a_t0, MRd_a_t0, MRd_a_T, Ldel, qd As Double

        Do
            kydoT = kfy(Temperature, False)
            If Span = SpanEnum.EndSpan Then
                VbRd2 = Profile.Av(maxload, eta_shear) * kydoT * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
                ' kydoT scales fy20 at the current temperature. This moment divides by both k1 and
                ' k2, while the MRd_a_t0 one divides by k1 only. Each is capped by Math.Min at the
                ' cold plastic moment Wply·fy20/gamaM0.
                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
                MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
                MRd_a_t0 = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                ' My2 holds a shear force here, not a moment: the end-support reaction load·L/2
                ' plus MRd_a_T/L from the support moment. For load 10, L 8 and MRd_a_T 40 it is 40
                ' + 5 = 45, and that value is compared with VbRd2.
                My2 = load * L / 2 + MRd_a_T / L

                ' Temperature equals 20.0# only on the first pass, because later values are 20
                ' plus positive steps. So errors 1034 and 1036 can only stop the scan at its
                ' start.
                If Temperature = 20.0# And My2 > VbRd2 Then
                    message = T.T("The design shear is higher than the design shear resistance for time t=0 (=") & FormatarNum(VbRd2 * 10 ^ (-3), 3) & T.T(" kN) according to EN1993-1-2!")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1034, , message)
                End If

                My2 = 0

                ' The variables are reused from here on: Ldel is the moment ratio, Mply_eta_a_T
                ' becomes the position xcr and Mply_eta_a_t0 becomes the collapse load. For a
                ' ratio of 1, xcr = 0.414·L and the load is MRd_a_T/(0.0858·L²), about
                ' 11.66·MRd_a_T/L².
                Ldel = MRd_a_t0 / MRd_a_T

                Mply_eta_a_T = (-Ldel + Math.Sqrt(Ldel ^ 2 + Ldel)) * L
                Mply_eta_a_t0 = 1 / ((L / 2 - Mply_eta_a_T) * L) * MRd_a_T
                My2 = Mply_eta_a_t0 * L / 2 + MRd_a_T / L

                ' The shear from the collapse load is checked against VbRd2 at every temperature,
                ' so error 1035 can end the scan at any step, not only at 20.
                If My2 > VbRd2 Then
                    message = T.T("The collapse is due to the shear force. It is not possible to do plastic design.")
                    Err.Raise(1035, , message)
                End If
                My2 = 0


                Results.hahaha.Text = ""

                If Temperature = 20.0# And load > Mply_eta_a_t0 Then
                    message = T.T("The design load is higher than the design load resistance for time t=0 (=") & FormatarNum(Mply_eta_a_t0, 3) & " kN/m)!"
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1036, , message)
                End If

                ' Returns at the first temperature where the load exceeds the collapse load. The
                ' 0.05 step limits how far the result can lie past the exact crossing.
                If load > Mply_eta_a_t0 Then
                    CT_CB = Temperature
                    Exit Function
                End If

            Else

                VbRd2 = Profile.Av(maxload, eta_shear) * kydoT * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0

                MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0

                MRd_a_t0 = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                ' For an interior span the support shear is load·L/2; for example, load 25 and L 8
                ' give 100.
                My2 = load * L / 2

                If Temperature = 20.0# And My2 > VbRd2 Then
                    message = T.T("The design shear is higher than the design shear resistance for time t=0 (=") & FormatarNum(VbRd2 * 10 ^ (-3), 3) & T.T(" kN) according to EN1993-1-2!")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1034, , message)
                End If

                If My2 > VbRd2 Then
                    message = T.T("The collapse is due to the shear force. It is not possible to do plastic design.")
                    Err.Raise(1035, , message)
                End If
                My2 = 0


                Results.hahaha.Text = ""

                ' qd is the cold collapse load reported in the 1036 message. For example, MRd_a_t0
                ' = MRd_a_T = 100 with L = 8 gives 8·200/64 = 25.
                qd = 8 * (MRd_a_t0 + MRd_a_T) / L ^ 2

                If Temperature = 20.0# And load > qd Then
                    message = T.T("The design load is higher than the design load resistance for time t=0 (=") & FormatarNum(qd, 3) & " kN/m)!"
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1036, , message)
                End If

                ' This is the same test as load > qd, written in terms of moments.
                If MRd_a_t0 + MRd_a_T < load * L ^ 2 / 8 Then
                    CT_CB = Temperature
                    Exit Function
                End If
            End If
            Temperature = Temperature + 0.05
        Loop While (Temperature <= 1195.0#)

        ' The scan covers 20 to 1195 in 23,500 steps. If no crossing is found, the result is
        ' reported as 1200.
        If Temperature > 1195.0# Then
            Temperature = 1200.0#
        End If
        CT_CB = Temperature

    End Function
    ''' <summary>
    ''' Runs the same temperature scan as CT_CB. When the support shear exceeds half of Vply_a_T,
    ''' the bending resistance at temperature is reduced for shear. End spans then solve the
    ''' collapse load and its shear together by iteration, while interior spans apply one reduction
    ''' per step.
    ''' </summary>
    Function CT_CB_Shear(ByVal Span As SpanEnum, ByVal L As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal load As Double, ByVal eta_shear As Double) As Double

        Dim maxload As Boolean = True
        Dim Temperature As Double = 20.0#
        Dim kydoT, My2, Mply_eta_a_T, Mply_eta_a_t0, MRd_a_t0, MRd_a_T, qd, xcr, beta, nnd, nn2, ee, eeee, Vply_a_t0, Vply_a_T, Aw2 As Double
        Dim eee As Integer

        Do
            kydoT = kfy(Temperature, False)
            If Span = SpanEnum.EndSpan Then
                Vply_a_T = Profile.Av(maxload, eta_shear) * kydoT * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
                ' Vply_a_t0 is the cold shear resistance, with kydoT = 1 and gamaM0 instead of
                ' gamaMfi. It decides whether the cold moment is also reduced.
                Vply_a_t0 = Profile.Av(maxload, eta_shear) * 1.0# * Profile.fy20 / (Math.Sqrt(3) * gamaM0)
                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
                MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
                MRd_a_t0 = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                My2 = load * L / 2 + MRd_a_T / L

                If Temperature = 20.0# And My2 > Vply_a_T Then
                    message = T.T("The design shear is higher than the design shear resistance for time t=0 (=") & FormatarNum(Vply_a_T * 10 ^ (-3), 3) & T.T(" kN) according to EN1993-1-2!")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1034, , message)
                End If

                beta = MRd_a_t0 / MRd_a_T

                xcr = (-beta + Math.Sqrt(beta ^ 2 + beta)) * L
                ' This is the unreduced end-span collapse load, used as it stands when the shear
                ' stays at or below half of Vply_a_T.
                qd = 1 / ((L / 2 - xcr) * L) * MRd_a_T

                My2 = qd * L / 2 + MRd_a_T / L
                ' This default text is replaced below only when the shear reduction is applied.
                Results.hahaha.Text = T.T("It was not necessary to take into account the effect of shear.")

                If My2 > 0.5 * Vply_a_T Then 'CHECK IF SHEAR IS HIGHER THAN 50% OF THE PLASTIC SHEAR RESISTANCE
                    Results.hahaha.Text = T.T("This value is due to the bending moment taking into account the effect of shear.")

                    ' Capping the shear at Vply_a_T keeps the factor (2·V/Vpl − 1)² at or below 1.
                    If My2 > Vply_a_T Then
                        My2 = Vply_a_T
                    End If

                    ' Fixed-point iteration: each pass reduces MRd_a_T for the current shear,
                    ' recomputes qd and its shear, then back-computes a load eeee from the capped
                    ' shear. The loop stops once qd and eeee agree within 0.001. eeee starts at 0,
                    ' so the loop runs unless qd is already within 0.001 of zero, and eee counts
                    ' the passes.
                    eeee = 0.0#
                    eee = 0
                    Do While Math.Abs(qd - eeee) > 0.001
                        Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                        ' ee is web depth² · tw / 4, with web depth h − 2·tf. For a 400 web and tw
                        ' 10, Aw2 = 4000 and ee = 400000.
                        ee = Aw2 ^ 2.0# / (4 * Profile.tw)

                        ' nnd is the shear reduction factor. At a shear of 0.75·Vply_a_T it is
                        ' 0.25, so a quarter of ee is taken off Wply.
                        nnd = ((2 * My2 / Vply_a_T - 1) ^ 2)
                        'taking into account that a is 0.8tw or smaller
                        Mply_eta_a_T = (Profile.Wply - nnd * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                        ' The cold moment is reduced only when the shear exceeds half of the cold
                        ' resistance; otherwise its factor is 0.
                        If My2 > 0.5 * Vply_a_t0 Then
                            nn2 = (2 * My2 / Vply_a_t0 - 1) ^ 2
                        Else
                            nn2 = 0.0
                        End If
                        Mply_eta_a_t0 = (Profile.Wply - nn2 * ee) * 1.0# * Profile.fy20 / (gamaM0)
                        MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                        ' MRd_a_t0 stays unreduced, so only MRd_a_T changes between passes, and
                        ' beta, xcr and qd move with it.
                        beta = MRd_a_t0 / MRd_a_T
                        xcr = (-beta + Math.Sqrt(beta ^ 2 + beta)) * L
                        qd = 1 / ((L / 2 - xcr) * L) * MRd_a_T

                        My2 = qd * L / 2 + MRd_a_T / L

                        If My2 > Vply_a_T Then
                            My2 = Vply_a_T
                        End If

                        'ONE MORE TIME
                        Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                        ee = Aw2 ^ 2.0# / (4 * Profile.tw)

                        nnd = ((2 * My2 / Vply_a_T - 1) ^ 2)

                        Mply_eta_a_T = (Profile.Wply - nnd * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                        If My2 > 0.5 * Vply_a_t0 Then
                            nn2 = (2 * My2 / Vply_a_t0 - 1) ^ 2
                        Else
                            nn2 = 0.0
                        End If
                        Mply_eta_a_t0 = (Profile.Wply - nn2 * ee) * 1.0# * Profile.fy20 / (gamaM0)
                        MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                        'OTHER FORMULA
                        eeee = 2.0# * My2 / L - 2.0# * MRd_a_T / L ^ 2.0#

                        My2 = eeee * L / 2 + MRd_a_T / L

                        eee = eee + 1

                        ' After more than 20 passes without convergence, the collapse is treated
                        ' as shear-governed and error 1035 is raised.
                        If eee > 20 Then
                            My2 = Vply_a_T
                            Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                            ee = Aw2 ^ 2.0# / (4 * Profile.tw)

                            nnd = ((2 * My2 / Vply_a_T - 1) ^ 2)
                            'taking into account that a is 0.8tw or smaller
                            Mply_eta_a_T = (Profile.Wply - nnd * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                            If My2 > 0.5 * Vply_a_t0 Then
                                nn2 = (2 * My2 / Vply_a_t0 - 1) ^ 2
                            Else
                                nn2 = 0.0
                            End If
                            Mply_eta_a_t0 = (Profile.Wply - nn2 * ee) * 1.0# * Profile.fy20 / (gamaM0)
                            MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                            qd = 2.0# * My2 / L - 2.0# * MRd_a_T / L ^ 2.0#

                            message = T.T("The collapse is due to the shear force. It is not possible to do plastic design.")
                            Err.Raise(1035, , message)
                        End If

                    Loop

                End If

                ' At this point qd is either the unreduced mechanism load or the converged value
                ' from the iteration.
                If Temperature = 20.0# And load > qd Then
                    message = T.T("The design load is higher than the design load resistance for time t=0 (=") & FormatarNum(qd, 3) & " kN/m)!"
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1036, , message)
                End If

                If load > qd Then
                    CT_CB_Shear = Temperature
                    Exit Function

                End If


            Else
                Vply_a_T = Profile.Av(maxload, eta_shear) * kydoT * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
                Vply_a_t0 = Profile.Av(maxload, eta_shear) * 1.0# * Profile.fy20 / (Math.Sqrt(3) * gamaM0)

                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
                MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * gamaMfi)
                Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
                MRd_a_t0 = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                My2 = load * L / 2

                If Temperature = 20.0# And My2 > Vply_a_T Then
                    message = T.T("The design shear is higher than the design shear resistance for time t=0 (=") & FormatarNum(Vply_a_T * 10 ^ (-3), 3) & T.T(" kN) according to EN1993-1-2!")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1034, , message)
                End If

                ' This check runs at every temperature, so a support shear above Vply_a_T ends the
                ' scan with 1035.
                If My2 > Vply_a_T Then
                    message = T.T("The collapse is due to the shear force. It is not possible to do plastic design.")
                    Err.Raise(1035, , message)
                End If

                Results.hahaha.Text = T.T("It was not necessary to take into account the effect of shear.")

                ' The interior branch does not iterate: it reduces MRd_a_T once, using the shear
                ' load·L/2 from the applied load rather than from the collapse load.
                If My2 > 0.5 * Vply_a_T Then
                    Results.hahaha.Text = T.T("This value takes into account the effect of shear.")

                    If My2 > Vply_a_T Then
                        CT_CB_Shear = Temperature
                        Exit Function
                    End If

                    Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                    ee = Aw2 ^ 2.0# / (4 * Profile.tw)

                    nnd = ((2 * My2 / Vply_a_T - 1) ^ 2)
                    'taking into account that a is 0.8tw or smaller
                    Mply_eta_a_T = (Profile.Wply - nnd * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                    If My2 > 0.5 * Vply_a_t0 Then
                        nn2 = (2 * My2 / Vply_a_t0 - 1) ^ 2
                    Else
                        nn2 = 0.0
                    End If
                    Mply_eta_a_t0 = (Profile.Wply - nn2 * ee) * 1.0# * Profile.fy20 / (gamaM0)
                    MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                    ' MRd_a_t0 is recomputed without reduction, so only MRd_a_T carries the shear
                    ' effect into qd.
                    Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * gamaMfi)
                    Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
                    MRd_a_t0 = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                End If

                qd = 8 * (MRd_a_t0 + MRd_a_T) / L ^ 2

                If Temperature = 20.0# And load > qd Then
                    message = T.T("The design load is higher than the design load resistance for time t=0 (=") & FormatarNum(qd, 3) & " kN/m)!"
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1036, , message)
                End If

                If MRd_a_t0 + MRd_a_T < load * L ^ 2 / 8 Then
                    CT_CB_Shear = Temperature
                    Exit Function
                End If

            End If
            Temperature = Temperature + 0.05
        Loop While (Temperature <= 1195.0#)

        ' As in CT_CB, a scan that ends without a crossing is reported as 1200.
        If Temperature > 1195.0# Then
            Temperature = 1200.0#
        End If
        CT_CB_Shear = Temperature

    End Function
    ''' <summary>
    ''' Mirrors CriticalTemperature but holds the temperature fixed, and returns a load from L_CB or
    ''' L_CB_Shear.
    ''' </summary>
    Function Load_CB(ByVal Shear As Boolean, ByVal Span As SpanEnum, ByVal L As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal temperature As Double, ByVal eta_shear As Double) As Double
        Dim Load As Double = 0.0#

        If Profile.classeMy = 4 Then
            isClass4 = True
            Call Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        If Shear = False Then
            Load = L_CB(Span, L, k1, k2, temperature, eta_shear)
        Else
            Load = L_CB_Shear(Span, L, k1, k2, temperature, eta_shear)
        End If
        Load = Load
        Return Load

    End Function
    ''' <summary>
    ''' Computes the shear and moment resistances at the given temperature the same way CT_CB does,
    ''' with kydoT taken from kfy once.
    ''' </summary>
    Function L_CB(ByVal Span As SpanEnum, ByVal L As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal temperature As Double, ByVal eta_shear As Double) As Double

        Dim maxload As Boolean = True

        Dim kydoT As Double
        kydoT = kfy(temperature, False)

        Dim VbRd2 As Double = Profile.Av(maxload, eta_shear) * kydoT * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        Dim Mply_eta_a_T, MRd_a_T, Mply_eta_a_t0, MRd_a_t0, My2 As Double
        Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
        Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
        MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
        Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * gamaMfi)
        Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
        MRd_a_t0 = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

        If My2 > VbRd2 Then
            message = T.T("The collapse is due to the shear force. It is not possible to do plastic design.")
            Err.Raise(1037, , message)
        End If

        Results.hahaha.Text = ""
        L_CB = L_CB
    End Function
    ''' <summary>
    ''' Returns the collapse load at a fixed temperature. Vplyd and Vplyt play the roles that
    ''' Vply_a_T and Vply_a_t0 play in CT_CB_Shear, and MRd_a_T is reduced for shear only when the
    ''' support shear from the unreduced load exceeds half of Vplyd.
    ''' </summary>
    Function L_CB_Shear(ByVal Span As SpanEnum, ByVal L As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal temperature As Double, ByVal eta_shear As Double) As Double

        Dim maxload As Boolean = True
        Dim kydoT As Double
        kydoT = kfy(temperature, False)
        Dim Mply_eta_a_T, MRd_a_T, Mply_eta_a_t0, MRd_a_t0, beta, xcr, My2, qd, Aw2 As Double
        Dim nbdoAt, nba, ee, eeee, Vplyd, Vplyt, hw As Double
        Dim eee As Integer
        Vplyd = Profile.Av(maxload, eta_shear) * kydoT * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        Vplyt = Profile.Av(maxload, eta_shear) * 1.0# * Profile.fy20 / (Math.Sqrt(3) * gamaM0)
        Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
        Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
        MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
        Mply_eta_a_T = Profile.Wply * kydoT * Profile.fy20 / (k1 * gamaMfi)
        Mply_eta_a_t0 = Profile.Wply * 1.0# * Profile.fy20 / gamaM0
        MRd_a_t0 = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
        If Span = SpanEnum.EndSpan Then
            ' For beta = 1 and L = 10: xcr = 4.142, qd = MRd_a_T/8.58, and My2 = qd·5 +
            ' MRd_a_T/10. With MRd_a_T = 100 this gives about 11.66 and 68.3.
            beta = MRd_a_t0 / MRd_a_T
            xcr = (-beta + Math.Sqrt(beta ^ 2 + beta)) * L
            qd = 1 / ((L / 2 - xcr) * L) * MRd_a_T
            My2 = qd * L / 2 + MRd_a_T / L
        Else
            ' Interior spans use the free-moment balance; My2 = qd·L/2 is the support shear of
            ' that load.
            qd = 8 * (MRd_a_t0 + MRd_a_T) / L ^ 2
            My2 = qd * L / 2
        End If



        Results.hahaha.Text = T.T("It was not necessary to take into account the effect of shear.")

        ' Without the reduction, qd from the mechanism is returned directly at the end of the
        ' function.
        If My2 > 0.5 * Vplyd Then 'CHECK IF SHEAR IS HIGHER THAN 50% OF THE PLASTIC SHEAR RESISTANCE
            Results.hahaha.Text = T.T("This value is due to the bending moment taking into account the effect of shear.")

            If Span = SpanEnum.EndSpan Then

                If My2 > Vplyd Then
                    My2 = Vplyd
                End If

                eeee = 0.0#
                eee = 0
                ' This is the same iteration as in CT_CB_Shear. It returns the final qd, and after
                ' more than 20 passes it raises 1037 instead.
                Do While Math.Abs(qd - eeee) > 0.001
                    Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                    ee = Aw2 ^ 2.0# / (4 * Profile.tw)
                    nba = ((2 * My2 / Vplyd - 1) ^ 2)
                    'taking into account that a is 0.8tw or smaller
                    Mply_eta_a_T = (Profile.Wply - nba * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                    If My2 > 0.5 * Vplyt Then
                        nbdoAt = (2 * My2 / Vplyt - 1) ^ 2
                    Else
                        nbdoAt = 0.0
                    End If
                    Mply_eta_a_t0 = (Profile.Wply - nbdoAt * ee) * 1.0# * Profile.fy20 / (gamaM0)
                    MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                    beta = MRd_a_t0 / MRd_a_T
                    xcr = (-beta + Math.Sqrt(beta ^ 2 + beta)) * L
                    qd = 1 / ((L / 2 - xcr) * L) * MRd_a_T

                    My2 = qd * L / 2 + MRd_a_T / L

                    If My2 > Vplyd Then
                        My2 = Vplyd
                    End If

                    'ONE MORE TIME
                    Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                    ee = Aw2 ^ 2.0# / (4 * Profile.tw)

                    nba = ((2 * My2 / Vplyd - 1) ^ 2)

                    'taking into account that a is 0.8tw or smaller
                    Mply_eta_a_T = (Profile.Wply - nba * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                    If My2 > 0.5 * Vplyt Then
                        nbdoAt = (2 * My2 / Vplyt - 1) ^ 2
                    Else
                        nbdoAt = 0.0
                    End If
                    Mply_eta_a_t0 = (Profile.Wply - nbdoAt * ee) * 1.0# * Profile.fy20 / (gamaM0)
                    MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                    'OTHER FORMULA
                    eeee = (2.0# * My2 / L) - (2.0# * MRd_a_T / L ^ 2.0#)

                    My2 = eeee * L / 2 + MRd_a_T / L

                    eee = eee + 1

                    If eee > 20 Then
                        My2 = Vplyd
                        Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                        ee = Aw2 ^ 2.0# / (4 * Profile.tw)

                        nba = ((2 * My2 / Vplyd - 1) ^ 2)
                        'taking into account that a is 0.8tw or smaller
                        Mply_eta_a_T = (Profile.Wply - nba * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                        If My2 > 0.5 * Vplyt Then
                            nbdoAt = (2 * My2 / Vplyt - 1) ^ 2
                        Else
                            nbdoAt = 0.0
                        End If
                        Mply_eta_a_t0 = (Profile.Wply - nbdoAt * ee) * 1.0# * Profile.fy20 / (gamaM0)
                        MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                        qd = (2.0# * My2 / L) - (2.0# * MRd_a_T / L ^ 2.0#)

                        message = T.T("The collapse is due to the shear force. It is not possible to do plastic design.")
                        Err.Raise(1037, , message)
                    End If

                Loop
                L_CB_Shear = qd
            Else
                If My2 > Vplyd Then
                    My2 = Vplyd
                End If

                Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                ee = Aw2 ^ 2.0# / (4 * Profile.tw)
                nba = ((2 * My2 / Vplyd - 1) ^ 2)
                'taking into account that a is 0.8tw or smaller
                Mply_eta_a_T = (Profile.Wply - nba * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                If My2 > 0.5 * Vplyt Then
                    nbdoAt = (2 * My2 / Vplyt - 1) ^ 2
                Else
                    nbdoAt = 0.0
                End If
                Mply_eta_a_t0 = (Profile.Wply - nbdoAt * ee) * 1.0# * Profile.fy20 / (gamaM0)
                MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)

                ' Interior iteration: eeee starts from MRd_a_T reduced for the shear of the
                ' unreduced qd. Each pass takes the shear eeee·L/2, capped at Vplyd, reduces
                ' MRd_a_T again and keeps the previous load in qd. The loop stops when successive
                ' loads differ by at most 0.001.
                eeee = 8 * (MRd_a_t0 + MRd_a_T) / L ^ 2
                Do While Math.Abs(qd - eeee) > 0.001
                    My2 = eeee * L / 2
                    If My2 > Vplyd Then
                        My2 = Vplyd
                    End If
                    Aw2 = (Profile.h - 2 * Profile.tf) * Profile.tw
                    ee = Aw2 ^ 2.0# / (4 * Profile.tw)
                    nba = ((2 * My2 / Vplyd - 1) ^ 2)
                    'taking into account that a is 0.8tw or smaller
                    Mply_eta_a_T = (Profile.Wply - nba * ee) * kydoT * Profile.fy20 / (k1 * k2 * gamaMfi)
                    If My2 > 0.5 * Vplyt Then
                        nbdoAt = (2 * My2 / Vplyt - 1) ^ 2
                    Else
                        nbdoAt = 0.0
                    End If
                    Mply_eta_a_t0 = (Profile.Wply - nbdoAt * ee) * 1.0# * Profile.fy20 / (gamaM0)
                    MRd_a_T = Math.Min(Mply_eta_a_T, Mply_eta_a_t0)
                    qd = eeee
                    eeee = 8 * (MRd_a_t0 + MRd_a_T) / L ^ 2
                Loop

                ' Equality holds only when the cap set My2 to Vplyd, meaning the last shear
                ' reached the full resistance, so error 1037 is raised.
                If My2 = Vplyd Then
                    message = T.T("The collapse is due to the shear force. It is not possible to do plastic design.")
                    Err.Raise(1037, , message)
                End If
                ' hw is the load whose support shear load·L/2 equals Vplyd; for example, Vplyd 100
                ' and L 8 give 25. The result is the smaller of this and the iterated load.
                hw = 2.0# * Vplyd / L

                L_CB_Shear = Math.Min(hw, eeee)

            End If

        Else

            ' No shear reduction was needed, so the unreduced mechanism load is returned.
            L_CB_Shear = qd

        End If

    End Function

End Class
