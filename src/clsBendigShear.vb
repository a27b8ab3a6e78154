' Finds the critical temperature of a steel cross-section under combined bending moment and shear,
' and supplies the shear-reduced bending resistances it relies on. CriticalTemperature first
' checks the section at time zero and raises a numbered error if moment or shear already exceeds
' resistance. It then either steps the temperature upward in 0.1 steps and reports the last
' passing value, or takes the temperature from a closed-form utilization via tempcrit or from
' clsBending. Mrd_V and Mrd_V_3 give reduced moments at a chosen temperature, built on MplRd,
' MfRd, Wpl4 and Mrd_Iass. Most of these methods set the non-local isClass4 flag and call
' Profile.Class4_Properties before kfy reads that flag, so the order of calls affects the strength
' factor used.
Imports System.Math

''' <summary>
''' Reads non-local settings such as Profile, gamaM0, gamaM1, gamaMfi, eta_shear, ShearEC3_1_5 and
''' isClass4, and overwrites several non-local results (hw, chi_w, VbwRd, VbwfiRd, temp2). A value
''' left by one call can therefore be seen by the next.
''' </summary>
Public Class clsBendigShear
    Inherits clsGeneric

    ''' <summary>
    ''' Built on the same Profile in the constructor. It supplies the pure bending resistances
    ''' (MrdClasse3, MrdClasse12) that cap every shear-reduced moment, and the bending-only critical
    ''' temperature used when shear is small.
    ''' </summary>
    Private Bending As clsBending
    'flags
    Private ShearAffect As Boolean
    ''' <summary>
    ''' Together with temp_VFails, set only just before raising error 1011 or 1012. Both are cleared
    ''' at the start of CriticalTemperature, so a failure from a previous call does not carry over.
    ''' </summary>
    Private temp_MomFails As Boolean
    Private temp_VFails As Boolean

    ''' <summary>
    ''' Profile.Calculate runs before clsBending is built so the helper sees computed section
    ''' properties. A kfy_calc of zero selects interpolation for the critical temperature; any other
    ''' value selects the expression form.
    ''' </summary>
    Public Sub New(ByVal TheProfile As clsSection)
        Profile = TheProfile
        Profile.Calculate()

        Bending = New clsBending(Profile)

        If kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Expression
        End If
    End Sub

    ''' <summary>
    ''' Returns the critical temperature in tc and, in TextRes, the effect that governs it (shear,
    ''' bending, or bending reduced by shear). There are three paths: major axis with EN 1993-1-5
    ''' web buckling, major axis with plastic shear resistance, and minor axis. Each path raises a
    ''' numbered error if the section fails at time zero, so callers must trap errors. Moments
    ''' appear to be in N·mm and forces in N, since messages scale them by 1e-6 for kNm and 0.001
    ''' for kN.
    ''' </summary>
    Public Function CriticalTemperature(ByVal MajorAxis As Boolean, ByVal k1 As Double, ByVal k2 As Double, ByVal Ved As Double, ByVal Med As Double) As DevolverResultadosBS
        'initializations
        Dim LimitCritTemp As Double
        ' tc and u0 start at zero. u0 is set only on the closed-form minor-axis class 1/2 path,
        ' and message only on the minor-axis path.
        Dim temp_Ares As DevolverResultadosBS
        temp_Ares.tc = 0
        temp_Ares.u0 = 0
        temp_Ares.message = ""
        temp_Ares.TextRes = ""
        Dim MedRclass123 As Double
        Dim message As String = ""
        ' Reset on every call; a raise leaves a flag set until the next call clears it.
        temp_MomFails = False
        temp_VFails = False

        'variables for the calculus of utilization factor
        Dim W As Double
        Dim Wpl As Double

        Dim ro As Double 'utilization factor

        Dim MplRdV_20 As Double
        Dim MfRdV_20 As Double
        Dim MrdV As Double

        Dim VplfiRd As Double
        Dim MplRdV As Double
        Dim MrdclasseV As Double
        Dim MrdclasseVm As Double
        Dim MplRd_4 As Double
        Dim MfRd_4 As Double
        Dim MplRd_fi As Double
        Dim MfRd_fi As Double

        Dim message1 As String
        Dim message2 As String
        Dim message3 As String
        Dim message4 As String
        Dim message5 As String
        Dim message6 As String

        Dim lambda As Double
        Dim ro_limit As Double
        Dim EdRd As Double
        Dim Med11 As Double
        Dim VEdRdMfir As Double
        Dim ResultsV As DevolverResultadosBS
        Dim Sigma2_Ved_20 As Double
        Dim Sigma1_Ved_fi As Double
        Dim MrdInitial As Double

        Dim VbwRd_ As Double
        Dim W_limit As Double
        Dim VbwfiRd_ As Double
        Dim W_limit_K2 As Double

        'for applying EC3-1-2 
        If (MajorAxis And Profile.classeVMy = 4) Or (Not MajorAxis And Profile.classeVMz = 4) Then
            isClass4 = True
            ' Recomputes the effective class 4 properties and sets the non-local isClass4, which
            ' later kfy calls read. Only the class of the axis being checked is tested here.
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        'elastic modulus of the cross-section, selected to be used in bending verification
        If Profile.classeVMy >= 3 Or Profile.classeVMz >= 3 Then 'sigma=M/Wel<=fy
            'elastic
            If MajorAxis Then
                ' Wpl is the elastic modulus whenever classeVMy or classeVMz is 3 or more,
                ' whatever the axis, and the plastic modulus otherwise. It feeds the time-zero
                ' check Wpl·fy20/gamaM0 and the minor-axis interaction terms.
                Wpl = Profile.Wy
            Else
                Wpl = Profile.Wz
            End If

        Else
            'plastic 
            If MajorAxis Then
                Wpl = Profile.Wply
            Else
                Wpl = Profile.Wplz
            End If

        End If

        ' W is the modulus taken off when shear lowers the strength. For the major axis it equals
        ' hw²·tw/4 with hw = h − 2tf; for example, h = 300, tf = 10 and tw = 7 give (280·7)²/28 =
        ' 137,200. For the minor axis it is Av²/(8·tf).
        If MajorAxis Then
            W = ((Profile.h - 2 * Profile.tf) * Profile.tw) ^ 2 / (4 * Profile.tw)
        Else
            W = Profile.Av(MajorAxis, eta_shear) ^ 2 / (8 * Profile.tf)
        End If

        ' Major axis uses EN 1993-1-5 web buckling when ShearEC3_1_5 is set, otherwise plastic
        ' shear resistance through Av. The minor axis goes to the final Else.
        If MajorAxis Then
            'clause 5.1 of EC-1-5 
            If ShearEC3_1_5 Then

                ' Clear web depth: Iass subtracts its two flange thicknesses t1 and t2, other
                ' types subtract 2·tf. The result goes into the non-local hw, which the
                ' temperature loop below reuses.
                If Profile.Type = clsSection.ProfileType.I Then
                    hw = Profile.h - 2 * Profile.tf
                ElseIf Profile.Type = clsSection.ProfileType.Iass Then
                    hw = Profile.h - Profile.t1 - Profile.t2
                Else
                    hw = Profile.h - 2 * Profile.tf
                End If
                ' Ambient epsilon_w is the square root of 235 MPa over fy20, scaled by E/210 GPa.
                ' A higher fy20 gives a smaller epsilon_w and so a more slender web.
                epsilon_w = Sqrt(235 * MPa_units / Profile.fy20 * ((Profile.E / (210 * GPa_units))))

                ' Example: hw = 280, tw = 7 and epsilon_w = 1 give lambda_w = 280/604.8 ≈ 0.46.
                lambda_w = hw / (86.4 * Profile.tw * epsilon_w)

                ' chi_w follows three slenderness bands. Below 0.83/eta_shear it equals eta_shear:
                ' with eta_shear = 1.2 the limit is about 0.69, so 0.46 gives 1.2. From that limit
                ' up to 1.08 it is 0.83/lambda_w. Both stiffener options give the same value in
                ' these two bands.
                If lambda_w < 0.83 / eta_shear Then
                    If ShearEC3_1_5_Stiffeners = mdlGlobal.StiffenersShearEnum.RigidEndPost Then
                        chi_w = eta_shear
                    Else
                        chi_w = eta_shear
                    End If
                ElseIf lambda_w >= 0.83 / eta_shear And lambda_w < 1.08 Then
                    If ShearEC3_1_5_Stiffeners = mdlGlobal.StiffenersShearEnum.RigidEndPost Then
                        chi_w = 0.83 / lambda_w
                    Else
                        chi_w = 0.83 / lambda_w
                    End If
                ElseIf lambda_w >= 1.08 Then
                    ' At 1.08 and above, RigidEndPost gives 1.37/(0.7 + lambda_w) and other
                    ' stiffeners 0.83/lambda_w. At lambda_w = 1.5 that is 1.37/2.2 ≈ 0.623 against
                    ' 0.83/1.5 ≈ 0.553.
                    If ShearEC3_1_5_Stiffeners = mdlGlobal.StiffenersShearEnum.RigidEndPost Then
                        chi_w = 1.37 / (0.7 + lambda_w)
                    Else
                        chi_w = 0.83 / lambda_w
                    End If
                End If

                ' Time-zero web buckling resistance, written to the non-local VbwRd and divided by
                ' gamaMfi. VbwRd_ is the same expression with eta_shear in place of chi_w.
                VbwRd = chi_w * Profile.fy20 * hw * Profile.tw / (Sqrt(3) * gamaMfi)
                VbwRd_ = eta_shear * Profile.fy20 * hw * Profile.tw / (Sqrt(3) * gamaMfi)

                ' W_limit takes the smaller of the two, so the shear limit never exceeds the
                ' eta_shear form.
                If VbwRd <= VbwRd_ Then
                    W_limit = VbwRd
                Else
                    W_limit = VbwRd_
                End If

                ShearAffect = False
                'verification of shear
                If Ved > 0.5 * W_limit Then
                    ' Above half the limit, the time-zero moment resistance is reduced for shear
                    ' before it is compared with Med.
                    ShearAffect = True

                    'web sensitive to shear
                    ro = Ved / VbwRd

                    ' Reduced moment Mpl − (Mpl − Mf)(2ro − 1)², with the plain ratio ro =
                    ' Ved/VbwRd. At ro = 0.75 the factor is 0.5² = 0.25, so a quarter of the gap
                    ' between Mpl and the flange-only Mf is removed. At ro = 0.5 nothing is
                    ' removed.
                    MplRdV_20 = MplRd(1, 1, 20) - MplRd(1, 1, 20) * ((1 - MfRd(1, 1, 20) / MplRd(1, 1, 20)) * (2 * ro - 1) ^ 2)
                    MfRdV_20 = MfRd(1, 1, 20)

                    ' The reduced value is never taken below the flange-only moment. MplRdV_20ºC
                    ' and MfRdV_20ºC keep the unreduced values in non-local fields.
                    temp2 = Max(MplRdV_20, MfRdV_20)
                    MplRdV_20ºC = MplRd(1, 1, 20)
                    MfRdV_20ºC = MfRd(1, 1, 20)

                    ' Pure time-zero bending resistance: elastic (MrdClasse3) for a major-axis
                    ' class of 3 or more, plastic otherwise. temp2 is capped at it so the
                    ' shear-reduced value cannot exceed pure bending.
                    If MajorAxis And Profile.classeVMy >= 3 Then
                        'ELASTICO
                        MrdV = Bending.MrdClasse3(MajorAxis, 0, False, True, False)
                    Else
                        'PLASTICO
                        MrdV = Bending.MrdClasse12(MajorAxis, 0, False, True, False)
                    End If

                    If temp2 > MrdV Then
                        temp2 = MrdV
                    End If

                    ' Raises 1090 with the capped resistance shown in kNm; the temperature search
                    ' is not reached.
                    If Med > temp2 Then

                        message = T.T("The design moment is higher than the design resistance moment at normal temperature") & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(temp2 * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-5!")
                        message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                        Err.Raise(number:=1090, Description:=message)
                    End If

                End If

                'verification of bending
                'clause 6.2.5(2) of EC3-1-1 (without taking into account the effect of shear, but reduction of steel yield strength)
                MedRclass123 = Wpl * Profile.fy20 / gamaM0

                ' Moment check without shear. temp_MomFails is set before 1011 is raised.
                If Med > MedRclass123 Then
                    message1 = T.T("The design moment is higher than the design resistance moment") & vbCr & T.T("at normal temperature (=") & FormatarNum(MedRclass123 * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-1!")
                    message1 = message1 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    temp_MomFails = True

                    Err.Raise(1011, Description:=message1)
                End If

                ' Shear above the EN 1993-1-5 limit at time zero raises 1012, shown in kN.
                If Ved > W_limit Then
                    'resistance of the web according to clause 5 of EC3-1-5
                    message2 = T.T("The design shear is higher than the design resistance shear for time t=0 (=") & FormatarNum(W_limit * 0.001, 1) & " kN)"
                    message2 = message2 & vbCr & T.T("from clause 5 of EN 1993-1-5!")
                    message2 = message2 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    temp_VFails = True
                    Err.Raise(1012, Description:=message2)
                End If

                If temp_MomFails And temp_VFails Then
                    message3 = T.T("The design shear is higher than the design resistance shear for time t=0 (=") & FormatarNum(W_limit * 0.001, 1) & T.T(" kN) according to EN1993-1-5 ")
                    message3 = message3 & vbCr & T.T("and the design moment is higher than the design resistance moment a at normal temperature(=") & FormatarNum(MedRclass123 * 0.000001, 1) & T.T(" KN.m) according to EN 1993-1-1!")
                    message3 = message3 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                    Err.Raise(1013, Description:=message3)

                End If

                ' Steps from 20 upward in 0.1 increments. At the first failing temperature the
                ' loop exits with tc one step lower, which is the last passing temperature. If
                ' nothing fails, the loop ends with tc at the last value tried and TextRes still
                ' empty.
                For LimitCritTemp = 20 To 1199 Step 0.1
                    temp_Ares.tc = LimitCritTemp
                    ' The fire slenderness multiplies fy20 by kfy and E by kE at the current
                    ' temperature. lambda_wfi therefore changes while heating, and chi_wfi can
                    ' move to another band during the search.
                    epsilon_wfi = Sqrt(235 * MPa_units / (Profile.fy20 * kfy(temp_Ares.tc, False)) * ((Profile.E * kE(temp_Ares.tc) / (210 * GPa_units))))

                    'compare it with the slenderness for given in clause 5.1(2).
                    lambda_wfi = hw / (86.4 * Profile.tw * epsilon_wfi)

                    ' Same three chi bands as at time zero, applied to lambda_wfi.
                    If lambda_wfi < 0.83 / eta_shear Then
                        If ShearEC3_1_5_Stiffeners = mdlGlobal.StiffenersShearEnum.RigidEndPost Then
                            chi_wfi = eta_shear
                        Else
                            chi_wfi = eta_shear
                        End If
                    ElseIf lambda_wfi >= 0.83 / eta_shear And lambda_wfi < 1.08 Then
                        If ShearEC3_1_5_Stiffeners = mdlGlobal.StiffenersShearEnum.RigidEndPost Then
                            chi_wfi = 0.83 / lambda_wfi
                        Else
                            chi_wfi = 0.83 / lambda_wfi
                        End If
                    ElseIf lambda_wfi >= 1.08 Then
                        If ShearEC3_1_5_Stiffeners = mdlGlobal.StiffenersShearEnum.RigidEndPost Then
                            chi_wfi = 1.37 / (0.7 + lambda_wfi)
                        Else
                            chi_wfi = 0.83 / lambda_wfi
                        End If
                    End If
                    ' The fire web resistance scales fy20 by kfy. W_limit_K2 is the smaller of the
                    ' chi_wfi and eta_shear forms.
                    VbwfiRd = chi_wfi * Profile.fy20 * kfy(temp_Ares.tc, False) * hw * Profile.tw / (Sqrt(3) * gamaMfi)
                    VbwfiRd_ = eta_shear * Profile.fy20 * kfy(temp_Ares.tc, False) * hw * Profile.tw / (Sqrt(3) * gamaMfi)

                    If VbwfiRd <= VbwfiRd_ Then
                        W_limit_K2 = VbwfiRd
                    Else
                        W_limit_K2 = VbwfiRd_
                    End If

                    ' Each temperature falls into one of three cases. Ved at or above the limit
                    ' fails in shear. Ved at most half the limit gets a pure bending check. In
                    ' between, the bending check includes shear, and ShearAffect records which
                    ' case the last temperature used.
                    ShearAffect = False
                    'verification of normal stress and shear stress
                    If Ved >= W_limit_K2 Then
                        temp_Ares.TextRes = T.T("shear force.")
                        ' Subtracting 0.1 reports the previous, passing temperature rather than
                        ' the failing one.
                        temp_Ares.tc = temp_Ares.tc - 0.1
                        Exit For
                    ElseIf Ved <= 0.5 * W_limit_K2 Then
                        'verification of bending moment
                        If MajorAxis And Profile.classeVMy >= 3 Then
                            'elastic
                            MrdclasseVm = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                        Else
                            'plastic
                            MrdclasseVm = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                        End If
                        ' Pure bending fails once the fire resistance drops to Med or below.
                        If MrdclasseVm <= Med Then
                            temp_Ares.TextRes = T.T("bending moment. It was not necessary to take into account the effect of shear.")
                            temp_Ares.tc = temp_Ares.tc - 0.1
                            Exit For
                        End If
                    Else
                        'bending moment must be reduced (due to the effect of shear)
                        ShearAffect = True
                        ' ro here is the plain ratio Ved/VbwfiRd, not the squared form used on the
                        ' plastic paths.
                        ro = Ved / VbwfiRd
                        ' lambda is Med over the fire plastic moment. When it reaches Mf/Mpl or
                        ' more, the utilization adds the shear term.
                        lambda = Med / MplRd(k1, k2, temp_Ares.tc)

                        ' Example: with Mf/Mpl = 0.8, lambda = 0.85 and ro = 0.8, the utilization
                        ' is 0.85 + 0.2·0.36 = 0.922, which passes. Only a value above 1 fails.
                        If lambda >= MfRd(k1, k2, temp_Ares.tc) / MplRd(k1, k2, temp_Ares.tc) Then
                            ro_limit = lambda + (1 - MfRd(k1, k2, temp_Ares.tc) / MplRd(k1, k2, temp_Ares.tc)) * (2 * ro - 1) ^ 2
                        Else
                            If MajorAxis And Profile.classeVMy >= 3 Then
                                'elastic
                                MrdclasseVm = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                            Else
                                'plastic
                                MrdclasseVm = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                            End If
                            ' Below the flange ratio, the utilization is Med over the pure fire
                            ' bending resistance.
                            ro_limit = Med / MrdclasseVm
                        End If

                        If ro_limit > 1 Then
                            temp_Ares.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            temp_Ares.tc = temp_Ares.tc - 0.1
                            Exit For
                        End If
                    End If


                Next
            Else
                'verification of cross-section resistance considering the effect of the shear according to clause 4.2.3
                'shear resistance
                VplfiRd = Profile.Av(MajorAxis, eta_shear) * kfy(20, False) * Profile.fy20 / (Sqrt(3) * gamaMfi)

                'verification of bending for a reduced design strength
                ShearAffect = False
                ' VplfiRd here is Av·fy20·kfy(20)/(√3·gamaMfi). Shear above half of it reduces the
                ' moment at time zero.
                If Ved > 0.5 * VplfiRd Then
                    'bending moment must be reduced (due to the effect of shear)
                    ShearAffect = True
                    ' ro = (2Ved/VplfiRd − 1)². Ved at half the resistance gives 0, at three
                    ' quarters 0.25, and at full resistance 1.
                    ro = (2 * Ved / VplfiRd - 1) ^ 2

                    ' Iass sections take the reduced moment from Mrd_Iass, which thins the web by
                    ' (1 − ro). Other types subtract ro·W·fy20 from the plastic moment. Both
                    ' results are capped at pure bending.
                    If Profile.Type = clsSection.ProfileType.Iass Then
                        MplRdV = Mrd_Iass(ro, 1, 1, 20)

                        If MajorAxis And Profile.classeVMy >= 3 Then
                            MrdclasseV = Bending.MrdClasse3(MajorAxis, 0, False, False, False)

                        Else
                            MrdclasseV = Bending.MrdClasse12(MajorAxis, 0, False, False, False)
                        End If

                        If MplRdV > MrdclasseV Then
                            MplRdV = MrdclasseV
                        End If

                    Else
                        'bending resistance of the cross-section reduced due to the shear 
                        'value lower than the value obtained in referred clause 6.2.8 but in the safe side
                        MplRd_4 = (MplRd(1, 1, 20) - ro * W * Profile.fy20) / gamaM0
                        MfRd_4 = MfRd(1, 1, 20)
                        ' MplRdV is not taken below the flange-only moment MfRd.
                        MplRdV = Max(MplRd_4, MfRd_4)

                        If MajorAxis And Profile.classeVMy >= 3 Then
                            MrdclasseV = Bending.MrdClasse3(MajorAxis, 0, False, False, False)

                        Else
                            MrdclasseV = Bending.MrdClasse12(MajorAxis, 0, False, False, False)
                        End If

                        If MplRdV > MrdclasseV Then
                            MplRdV = MrdclasseV
                        End If
                    End If

                    ' A moment above the reduced resistance raises 1010, with the resistance in
                    ' kNm.
                    If Med > MplRdV Then

                        message4 = T.T("The design moment is higher than the design resistance moment at normal temperature")
                        message4 = message4 & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MplRdV * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-1!")
                        message4 = message4 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                        Err.Raise(number:=1010, Description:=message4)
                    End If
                End If


                'verification of bending
                'clause 6.2.5(2) of EC3-1-1(without taking into account the effect of shear, but reduction of steel yield strength)
                EdRd = Wpl * Profile.fy20 / gamaM0

                ' Same unreduced moment check as the EN 1993-1-5 path, raising 1011.
                If Med > EdRd Then
                    message5 = T.T("The design moment is higher than the design resistance moment") & vbCr & T.T("at normal temperature (=") & FormatarNum(EdRd * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-1!")
                    message5 = message5 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    temp_MomFails = True
                    Err.Raise(1011, Description:=message5)
                End If

                ' Raises 1012 when Ved exceeds the time-zero plastic shear resistance.
                If Ved > VplfiRd Then

                    'resistance of the web according to clause 4.2.3 of EC3-1-2
                    message6 = T.T("The design shear is higher than the design resistance shear for time t=0 (=") & FormatarNum(VplfiRd * 0.001, 1) & " kN)"
                    message6 = message6 & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
                    message6 = message6 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    temp_VFails = True
                    Err.Raise(1012, Description:=message6)

                End If

                If temp_MomFails And temp_VFails Then

                    message6 = T.T("The design shear is higher than the design resistance shear for time t=0 (=") & FormatarNum(VplfiRd * 0.001, 1) & T.T(" kN) according to EN1993-1-2 ")
                    message6 = message6 & vbCr & T.T("and the design moment is higher than the design resistance moment a at normal temperature(=") & FormatarNum(EdRd * 0.000001, 1) & T.T(" KN.m) according to EN 1993-1-1!")
                    message6 = message6 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                    Err.Raise(1013, Description:=message6)

                End If

                ShearAffect = True
                ' Same stepping and reporting as the search above, but with the plastic shear
                ' resistance recomputed at each temperature instead of web buckling.
                For LimitCritTemp = 20 To 1199 Step 0.1
                    temp_Ares.tc = LimitCritTemp
                    VplfiRd = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 * kfy(temp_Ares.tc, False) / (Sqrt(3) * gamaMfi)

                    'from clause 4.2.3 of EN 1993-1-2
                    ShearAffect = False

                    ' Shear alone fails as soon as kfy has brought VplfiRd down to Ved.
                    If Ved >= VplfiRd Then
                        temp_Ares.TextRes = T.T("shear force.")
                        temp_Ares.tc = temp_Ares.tc - 0.1
                        Exit For
                    ElseIf Ved <= 0.5 * VplfiRd Then
                        'verification of bending moment
                        If MajorAxis And Profile.classeVMy >= 3 Then
                            'ELASTICO
                            MrdclasseV = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                        Else
                            'PLASTICO
                            MrdclasseV = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                        End If

                        ' Below half the shear resistance, only the pure fire bending resistance
                        ' is compared with Med.
                        If MrdclasseV <= Med Then
                            temp_Ares.TextRes = T.T("bending moment. It was not necessary to take into account the effect of shear.")
                            temp_Ares.tc = temp_Ares.tc - 0.1
                            Exit For
                        End If

                    Else
                        'verification of cross-section resistance considering the effect of the shear according to clause 4.2.3
                        ShearAffect = True
                        ' ro grows as VplfiRd falls with temperature, so the moment reduction
                        ' deepens while heating.
                        ro = (2 * Ved / VplfiRd - 1) ^ 2

                        If Profile.Type = clsSection.ProfileType.Iass Then
                            ' Mrd_Iass does not set isClass4 itself; its kfy reads the value left
                            ' by the latest method that did.
                            MplRdV = Mrd_Iass(ro, k1, k2, temp_Ares.tc)

                            If MajorAxis And Profile.classeVMy >= 3 Then
                                MrdclasseVm = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                            Else
                                MrdclasseVm = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                            End If

                            If MplRdV > MrdclasseVm Then
                                MplRdV = MrdclasseVm
                            End If

                        Else
                            'bending resistance of the cross-section reduced due to the shear 
                            'value lower than the value obtained in referred clause 6.2.8 but in the safe side
                            MplRd_fi = MplRd(k1, k2, temp_Ares.tc) - ro * W * Profile.fy20 * kfy(temp_Ares.tc, isClass4) / (k1 * k2 * gamaMfi)
                            ' MplRd_fi subtracts ro·W·fy20·kfy/(k1·k2·gamaMfi) from the fire
                            ' plastic moment. MplRdV is then floored at MfRd and capped at pure
                            ' fire bending.
                            MfRd_fi = MfRd(k1, k2, temp_Ares.tc)

                            MplRdV = Max(MplRd_fi, MfRd_fi)

                            If MajorAxis And Profile.classeVMy >= 3 Then
                                MrdclasseVm = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                            Else
                                MrdclasseVm = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temp_Ares.tc, False, False)
                            End If

                            If MplRdV > MrdclasseVm Then
                                MplRdV = MrdclasseVm
                            End If
                        End If

                        ' Failure is a reduced resistance at or below Med.
                        If MplRdV <= Med Then
                            temp_Ares.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            temp_Ares.tc = temp_Ares.tc - 0.1
                            Exit For
                        End If
                    End If

                Next
            End If
        Else
            'calculus of the shear resistance at ambient temperature
            VplfiRd = Profile.Av(MajorAxis, eta_shear) * kfy(20, False) * Profile.fy20 / (Sqrt(3) * gamaMfi)

            ' Minor axis: MajorAxis is False here, so each combined axis test below depends only
            ' on its classeVMz part.
            ShearAffect = False

            If Ved > 0.5 * VplfiRd Then
                ShearAffect = True
                ro = (2 * Ved / VplfiRd - 1) ^ 2

                ' Class 3 uses the ambient elastic reduction of Mrd_V_3. Class 1 or 2 uses (Wpl −
                ' ro·W)·fy20/gamaM0. Class 4 raises 1022.
                If (MajorAxis And Profile.classeVMy = 3) Or (Not MajorAxis And Profile.classeVMz = 3) Then
                    'ELASTICO
                    MplRdV = Mrd_V_3(MajorAxis, Ved, VplfiRd, True, False)
                Else
                    'PLASTICO

                    If (MajorAxis And Profile.classeVMy < 3) Or (Not MajorAxis And Profile.classeVMz < 3) Then
                        'formulation for plastic class when the profile is in ambient temperature
                        MplRdV = (Wpl - ro * W) * Profile.fy20 / gamaM0
                    Else
                        message1 = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                        Err.Raise(1022, , message1)
                    End If

                End If

                ' A moment above the shear-reduced resistance raises 1010.
                If Med > MplRdV Then
                    message2 = T.T("The design moment is higher than the design resistance moment at normal temperature")
                    message2 = message2 & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MplRdV * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-1!")
                    message2 = message2 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                    Err.Raise(number:=1010, Description:=message2)
                End If

            End If

            ' Unreduced time-zero moment check, raising 1011 on failure.
            EdRd = Wpl * Profile.fy20 / gamaM0

            If Med > EdRd Then
                message3 = T.T("The design moment is higher than the design resistance moment") & vbCr & T.T("at normal temperature (=") & FormatarNum(EdRd * 0.000001, 1) & T.T(" kNm) according to EN 1993-1-1!")
                message3 = message3 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                temp_MomFails = True
                Err.Raise(1011, Description:=message3)
            End If

            If Ved > VplfiRd Then
                'resistance of the web according to clause 4.2.3 of EC3-1-2
                message4 = T.T("The design shear is higher than the design resistance shear for time t=0 (=") & FormatarNum(VplfiRd * 0.001, 1) & " kN)"
                message4 = message4 & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
                message4 = message4 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                temp_VFails = True
                Err.Raise(1012, Description:=message4)
            End If

            If temp_MomFails And temp_VFails Then
                message5 = T.T("The design shear is higher than the design resistance shear for time t=0 (=") & FormatarNum(VplfiRd * 0.001, 1) & T.T(" kN) according to EN1993-1-2 ")
                message5 = message5 & vbCr & T.T("and the design moment is higher than the design resistance moment a at normal temperature(=") & FormatarNum(EdRd * 0.000001, 1) & T.T(" KN.m) according to EN 1993-1-1!")
                message5 = message5 & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1013, Description:=message5)
            End If

            'verification of cross-section resistance interactions of the bending moment and shear force according to clause 6.2.5 of EN 1993-1-1
            Med11 = Med * k1 * k2 / (Wpl * (Profile.fy20 / gamaMfi))
            ' Med11 is the moment utilization Med·k1·k2/(Wpl·fy20/gamaMfi), and VEdRdMfir scales
            ' the plastic shear resistance by it. Example: Med11 = 0.6 gives 60% of
            ' Av·fy20/(√3·gamaMfi), so shear is ignored only while Ved stays at or below 30% of
            ' that resistance.
            VEdRdMfir = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 * Med11 / (Sqrt(3) * gamaMfi)

            ShearAffect = False
            'verification of the ratio of the depth-thickness web (verification for web without stiffeners)
            'strength the web according to clause 5.1(2) of EN 1993-1-5
            If (Profile.h - 2 * Profile.tf) / Profile.tw > 72 / eta_shear * Profile.epsilon Then
                message = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
                temp_Ares.message = message
            Else
                temp_Ares.message = ""
            End If

            ' Low shear: the critical temperature comes from the bending-only calculation of
            ' clsBending.
            If Ved <= 0.5 * VEdRdMfir Then
                temp_Ares.tc = Bending.CriticalTemperature(MajorAxis, Med, k1, k2, False)
                temp_Ares.TextRes = T.T("bending moment. It was not necessary to take into account the effect of shear.")
            Else
                ShearAffect = True

                ' Class 3 searches in 0.1 steps, checking plastic shear first and then the
                ' shear-reduced moment from Mrd_V.
                If (MajorAxis And Profile.classeVMy = 3) Or (Not MajorAxis And Profile.classeVMz = 3) Then
                    ' Class 3 , not applied to Class 4
                    For LimitCritTemp = 20 To 1199 Step 0.1
                        temp_Ares.tc = LimitCritTemp
                        VplfiRd = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 * kfy(temp_Ares.tc, False) / (Sqrt(3) * gamaMfi)

                        'from clause 4.2.3 of EN 1993-1-2
                        If Ved >= VplfiRd Then
                            temp_Ares.TextRes = T.T("shear force.")
                            temp_Ares.tc = temp_Ares.tc - 0.1
                            Exit For
                        End If

                        ' Mrd_V raises 1070 when Ved exceeds its own VplfiRd. The same bound exits
                        ' the loop just above, so that raise is not reached here.
                        ResultsV = Mrd_V(MajorAxis, Ved, k1, k2, temp_Ares.tc, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        Dim MrdLocal As Double = ResultsV.Mrd

                        ' ResultsV.Mrd is the smaller of the fire and ambient reduced moments, so
                        ' the ambient value can govern at low temperatures.
                        If MrdLocal <= Med Then
                            temp_Ares.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            temp_Ares.tc = temp_Ares.tc - 0.1
                            Exit For
                        End If
                    Next
                Else
                    'Class 1 or 2 
                    If (MajorAxis And Profile.classeVMy < 3) Or (Not MajorAxis And Profile.classeVMz < 3) Then
                        ' Closed-form moment utilization with shear, built from Av, W, Wpl,
                        ' Med·k1·k2 and Ved. Sigma1_Ved_fi is Ved over the full plastic shear
                        ' resistance. These two ratios replace the temperature search.
                        Sigma2_Ved_20 = (Profile.Av(MajorAxis, eta_shear) * k1 * k2 * Med * gamaMfi - 4 * Sqrt(3) * W * Ved * gamaMfi + Sqrt(Profile.Av(MajorAxis, eta_shear) ^ 2 * k1 ^ 2 * k2 ^ 2 * Med ^ 2 - 8 * Sqrt(3) * W * Profile.Av(MajorAxis, eta_shear) * k1 * k2 * Med * Ved + 48 * W * Ved ^ 2 * Wpl) * gamaMfi) / (-2 * W * Profile.Av(MajorAxis, eta_shear) * Profile.fy20 + 2 * Profile.Av(MajorAxis, eta_shear) * Profile.fy20 * Wpl)
                        'web verification to yield strength vEd to vpl (relation 6.17 of EN1993-1-1)
                        Sigma1_Ved_fi = Ved / (Profile.Av(MajorAxis, eta_shear) * Profile.fy20 / (Sqrt(3) * gamaMfi))

                        ' If both ratios are at most 1, the larger becomes u0 and tempcrit maps it
                        ' to tc. The text names bending when Sigma2 is the larger or tied, and
                        ' shear otherwise.
                        If Sigma1_Ved_fi <= 1 And Sigma2_Ved_20 <= 1 Then
                            'maximum local ratio
                            temp_Ares.u0 = Max(Sigma2_Ved_20, Sigma1_Ved_fi)
                            temp_Ares.tc = tempcrit(temp_Ares.u0, isClass4)
                            If temp_Ares.u0 = Sigma2_Ved_20 Then
                                temp_Ares.TextRes = T.T("bending moment, taking into account the effect of shear.")
                            Else
                                temp_Ares.TextRes = T.T("shear force.")
                            End If
                        Else
                            ' If either ratio exceeds 1, the larger selects the error: 1014 for
                            ' shear, 1015 for moment (ties go to moment).
                            If Sigma1_Ved_fi > Sigma2_Ved_20 Then
                                VEdRdMfir = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 / (Sqrt(3) * gamaMfi)
                                message = T.T("The design shear is higher than the design resistance shear for time t=0 (=") & FormatarNum(VEdRdMfir * 0.001, 1) & " kN)"
                                message = message & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
                                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                                Err.Raise(1014, , message)
                            Else
                                If (MajorAxis And Profile.classeVMy >= 3) Or (Not MajorAxis And Profile.classeVMz >= 3) Then
                                    ' The resistance shown in the 1015 message is evaluated at 20
                                    ' in its initial-time form.
                                    MrdInitial = Mrd_V_3(MajorAxis, k1, k2, 20, Ved, VEdRdMfir, False, True)
                                Else
                                    MrdInitial = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, 20, False, True)
                                End If
                                message = T.T("The design moment is higher than the design resistance moment") & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(MrdInitial * 0.000001, 1) & " kNm)"
                                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                                Err.Raise(1015, , message)
                            End If
                        End If

                    Else
                        message = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                        Err.Raise(1022, , message)
                    End If
                End If
            End If
        End If

        ' On every path that finishes without a raise, tc holds the last value set above.
        Return temp_Ares

    End Function

    ''' <summary>
    ''' Short form: it calls the full Mrd_V_3 with k1 = k2 = 1, temperature 20 and the
    ''' ambient-temperature branch, so the result uses gamaM0 and no kfy.
    ''' </summary>
    Public Function Mrd_V_3(ByVal MajorAxis As Boolean,
                            ByVal Ved As Double,
                            ByVal Vrd As Double,
                            Optional ByVal AmbientTemperature As Boolean = False,
                            Optional ByVal InitialTime As Boolean = False) As Double

        Return Mrd_V_3(MajorAxis, 1, 1, 20, Ved, Vrd, True, False)

    End Function

    'verify the bending moment in interaction with the shear force (Only for class 3)
    Public Function Mrd_V_3(ByVal MajorAxis As Boolean,
                            ByVal k1 As Double,
                            ByVal k2 As Double,
                            ByVal temperature As Double,
                            ByVal Ved As Double,
                            ByVal Vrd As Double,
                            Optional ByVal AmbientTemperature As Boolean = False,
                            Optional ByVal InitialTime As Boolean = False) As Double

        'local variables 
        Dim rro, hw, hwv, NwSigma, distancev, Wplrwbars As Double
        Dim E1, E2 As Double

        ' Sets the non-local isClass4 for the checked axis; the kfy calls below read it.
        If (MajorAxis And Profile.classeVMy = 4) Or (Not MajorAxis And Profile.classeVMz = 4) Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' Major axis: the web is taken at the reduced strength (1 − rro)·fy20, with rro =
        ' (2Ved/Vrd − 1)². Ved = 0.75·Vrd gives rro = 0.25.
        If MajorAxis Then
            rro = ((2 * Ved / Vrd) - 1) ^ 2
            ' This hw is local and does not touch the non-local one. It is the depth from
            ' mid-height, capped at the web half-depth h/2 − tf. With rro = 0.25, h = 300 and tf =
            ' 10 it is min(112.5, 140) = 112.5.
            hw = Min(((1 - rro) * Profile.h) / 2, Profile.h / 2 - Profile.tf)
            ' Stress gap between the web edge and the reduced strength. In the example:
            ' 140·2fy/300 − 0.75fy ≈ 0.183fy.
            NwSigma = ((Profile.h / 2 - Profile.tf) * 2 * Profile.fy20 / Profile.h) - (1 - rro) * Profile.fy20
            ' distancev = 150 − 10 − 112.5 = 27.5 in the example; it is zero once hw reaches its
            ' cap.
            distancev = Profile.h / 2 - Profile.tf - hw
            'resultant of the web for bending
            Wplrwbars = NwSigma * distancev / 2 * Profile.tw
            ' E2 is the web depth less two thirds of distancev, 280 − 18.3 ≈ 261.7 in the example.
            ' Wplrwbars·E2 is the moment taken off Wy·fy20.
            E1 = Profile.h - 2 * Profile.tf
            E2 = E1 - 2 * distancev / 3
            If Not AmbientTemperature Then
                If Not InitialTime Then
                    ' Fire form: both terms are scaled by kfy and divided by gamaMfi, then the
                    ' result is divided by k1·k2.
                    Return ((Profile.Wy * kfy(temperature, isClass4) * Profile.fy20 / gamaMfi) - (Wplrwbars * E2 * kfy(temperature, isClass4) / gamaMfi)) / (k1 * k2)
                Else
                    ' InitialTime drops kfy but keeps gamaMfi and k1·k2.
                    Return ((Profile.Wy * Profile.fy20 / gamaMfi) - (Wplrwbars * E2 / gamaMfi)) / (k1 * k2)
                End If
            Else
                ' Ambient form: gamaM0 with no kfy, k1 or k2; InitialTime has no effect in this
                ' branch.
                Mrd_V_3 = ((Profile.Wy * Profile.fy20 / gamaM0) - (Wplrwbars * E2 / gamaM0)) / (1)
            End If
        Else
            rro = ((2 * Ved / Vrd) - 1) ^ 2
            ' Minor axis: lever hwv = b(1 − rro/3) and force NwSigma = (b/2)·rro²·tf·fy20. With
            ' rro = 0.25 these give 0.917b and 0.03125·b·tf·fy20.
            hwv = Profile.b * (1 - (rro / 3))
            NwSigma = (Profile.b / 2 * rro ^ 2 * Profile.tf * Profile.fy20)
            If Not AmbientTemperature Then
                ' InitialTime has no effect on the minor axis.
                Return ((Profile.Wz * kfy(temperature, isClass4) * Profile.fy20 / gamaMfi) - (NwSigma * hwv * kfy(temperature, isClass4) / gamaMfi)) / (k1 * k2)
            Else
                Mrd_V_3 = ((Profile.Wz * Profile.fy20 / gamaM0) - (NwSigma * hwv / gamaM0)) / (1)
            End If
        End If
    End Function

    'verifies interaction MV
    Public Function Mrd_V(ByVal MajorAxis As Boolean,
                          ByVal Ved As Double,
                          ByVal k1 As Double,
                          ByVal k2 As Double,
                          ByVal temperature As Double,
                          ByVal eta_shear As Double,
                          ByVal ShearEC3_1_5 As Boolean,
                          ByVal ShearEC3_1_5_Stiffeners As clsBendigShear.StiffenersShearEnum
                          ) As DevolverResultadosBS
        ' Mrd_V returns in Mrd the smaller of the shear-reduced moment at the given temperature
        ' (Mrd1h) and at ambient (Mrd0). It also sets tc to that temperature, u0 to kfy there, and
        ' TextRes to say whether shear mattered. It raises 1070 when Ved exceeds the fire shear
        ' resistance. The EN 1993-1-5 path applies only to the major axis.
        Dim W As Double
        Dim message As String
        Dim temp_Ares As DevolverResultadosBS

        'local variables
        Dim ro, WplTheta, VdoVed, VdDvEd As Double
        Dim MplRdV_fi, MfRdV_fi, MplRdV_amb, MfRdV_amb As Double

        Dim Mrd1h As Double
        Dim Mrd0 As Double
        Dim Mrd2m As Double

        Dim VplRd As Double
        Dim VplfiRd As Double

        Dim VbwRd_ As Double
        Dim VbwfiRd_ As Double
        Dim W_fiRd As Double
        Dim VbwttRd As Double

        ' tests to verify if it´s class 4
        If (MajorAxis And Profile.classeVMy = 4) Or (Not MajorAxis And Profile.classeVMz = 4) Then
            ' isClass4 must be set before kfy is read for u0 and for the reductions.
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        temp_Ares.tc = temperature
        temp_Ares.u0 = kfy(temperature, isClass4)
        temp_Ares.message = ""
        temp_Ares.TextRes = ""
        temp_Ares.Mrd = 0
        message = ""
        If MajorAxis Then
            ' W matches CriticalTemperature, but WplTheta is the plastic modulus of the chosen
            ' axis whatever its class.
            W = ((Profile.h - 2 * Profile.tf) * Profile.tw) ^ 2 / (4 * Profile.tw)
            WplTheta = Profile.Wply
        Else
            W = (Profile.Av(MajorAxis, eta_shear) ^ 2) / (8 * Profile.tf)
            'plastic
            WplTheta = Profile.Wplz

        End If

        ' VplRd is the ambient shear resistance with gamaM0, used for Mrd0. VplfiRd uses kfy and
        ' gamaMfi and drives Mrd1h.
        VplRd = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 / (Sqrt(3) * gamaM0)

        VplfiRd = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 * kfy(temperature, False) / (Sqrt(3) * gamaMfi)

        'resistance of the web according to clause 4.2.3 of EC3-1-2
        ShearAffect = False
        ' This check runs before the axis split, so the later 1070 checks on the plastic paths
        ' repeat it.
        If Ved > VplfiRd Then

            message = T.T("The design shear is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VplfiRd * 0.001, 1) & " kN)"
            message = message & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
            message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")

            Err.Raise(number:=1070, Description:=message)

        End If

        If MajorAxis Then
            If ShearEC3_1_5 Then
                If Profile.Type = clsSection.ProfileType.I Then
                    hw = Profile.h - 2 * Profile.tf
                ElseIf Profile.Type = clsSection.ProfileType.Iass Then
                    hw = Profile.h - Profile.t1 - Profile.t2
                Else
                    hw = Profile.h - 2 * Profile.tf
                End If

                epsilon_w = Sqrt(235 * MPa_units / Profile.fy20 * ((Profile.E / (210 * GPa_units))))
                ' Both ambient and fire slenderness are needed because Mrd0 and Mrd1h each use
                ' their own buckling resistance.
                epsilon_wfi = Sqrt(235 * MPa_units / (Profile.fy20 * kfy(temperature, False)) * ((Profile.E * kE(temperature) / (210 * GPa_units))))

                lambda_w = hw / (86.4 * Profile.tw * epsilon_w)
                lambda_wfi = hw / (86.4 * Profile.tw * epsilon_wfi)

                If lambda_w < 0.83 / eta_shear Then
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        chi_w = eta_shear
                    Else
                        chi_w = eta_shear
                    End If
                ElseIf lambda_w >= 0.83 / eta_shear And lambda_w < 1.08 Then
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        chi_w = 0.83 / lambda_w
                    Else
                        chi_w = 0.83 / lambda_w
                    End If
                ElseIf lambda_w >= 1.08 Then
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        chi_w = 1.37 / (0.7 + lambda_w)
                    Else
                        chi_w = 0.83 / lambda_w
                    End If
                End If

                ' chi_wfi follows the same three bands as chi_w.
                If lambda_wfi < 0.83 / eta_shear Then
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        chi_wfi = eta_shear
                    Else
                        chi_wfi = eta_shear
                    End If
                ElseIf lambda_wfi >= 0.83 / eta_shear And lambda_wfi < 1.08 Then
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        chi_wfi = 0.83 / lambda_wfi
                    Else
                        chi_wfi = 0.83 / lambda_wfi
                    End If
                ElseIf lambda_wfi >= 1.08 Then
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        chi_wfi = 1.37 / (0.7 + lambda_wfi)
                    Else
                        chi_wfi = 0.83 / lambda_wfi
                    End If
                End If

                ' The ambient web resistances use gamaM1, and the fire ones use kfy and gamaMfi.
                ' W_fiRd caps the ambient one and VbwttRd the fire one at their eta_shear forms.
                VbwRd = chi_w * Profile.fy20 * hw * Profile.tw / (Sqrt(3) * gamaM1)
                VbwfiRd = chi_wfi * Profile.fy20 * kfy(temperature, False) * hw * Profile.tw / (Sqrt(3) * gamaMfi)

                VbwRd_ = eta_shear * Profile.fy20 * hw * Profile.tw / (Sqrt(3) * gamaM1)
                VbwfiRd_ = eta_shear * Profile.fy20 * kfy(temperature, False) * hw * Profile.tw / (Sqrt(3) * gamaMfi)

                If VbwRd <= VbwRd_ Then
                    W_fiRd = VbwRd
                Else
                    W_fiRd = VbwRd_
                End If

                If VbwfiRd <= VbwfiRd_ Then
                    VbwttRd = VbwfiRd
                Else
                    VbwttRd = VbwfiRd_
                End If

                ShearAffect = False
                ' Only the fire resistance VbwttRd is checked against Ved here.
                If Ved > VbwttRd Then

                    message = T.T("The design shear is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbwttRd * 0.001, 1) & " kN)"
                    message = message & vbCr & T.T("from clause 5 of EN 1993-1-5!")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(number:=1070, Description:=message)

                End If

                ' Low shear: both Mrd1h and Mrd0 are the unreduced bending resistances.
                If Ved <= 0.5 * VbwttRd Then
                    If MajorAxis And Profile.classeVMy >= 3 Then
                        Mrd1h = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        Mrd0 = Bending.MrdClasse3(MajorAxis, 0, False, False, False)
                    Else
                        Mrd1h = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        Mrd0 = Bending.MrdClasse12(MajorAxis, 0, False, False, False)
                    End If

                    temp_Ares.TextRes = T.T(". It was not necessary to take into account the effect of shear")
                Else
                    ShearAffect = True

                    ' The fire reduction uses the ratio Ved/VbwfiRd. The result is floored at MfRd
                    ' and capped at pure fire bending Mrd2m; MplRdV and MfRdV keep the unreduced
                    ' values in non-local fields.
                    VdoVed = Ved / VbwfiRd
                    MplRdV_fi = MplRd(k1, k2, temperature) - MplRd(k1, k2, temperature) * ((1 - (MfRd(k1, k2, temperature) / MplRd(k1, k2, temperature))) * (2 * VdoVed - 1) ^ 2)
                    MfRdV_fi = MfRd(k1, k2, temperature)
                    Mrd1h = Max(MplRdV_fi, MfRdV_fi)

                    MplRdV = MplRd(k1, k2, temperature)
                    MfRdV = MfRd(k1, k2, temperature)

                    If MajorAxis And Profile.classeVMy >= 3 Then
                        Mrd2m = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temperature, False, False)
                    Else
                        Mrd2m = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temperature, False, False)
                    End If

                    If Mrd1h > Mrd2m Then
                        Mrd1h = Mrd2m
                    End If

                    ' The ambient counterpart uses Ved/VbwRd and is capped at the ambient bending
                    ' resistance.
                    VdDvEd = Ved / VbwRd
                    MplRdV_amb = MplRd(1, 1, 20) - MplRd(1, 1, 20) * ((1 - (MfRd(1, 1, 20) / MplRd(1, 1, 20))) * (2 * VdDvEd - 1) ^ 2)
                    MfRdV_amb = MfRd(1, 1, 20)
                    Mrd0 = Max(MplRdV_amb, MfRdV_amb)

                    MplRdV_20ºC = MplRd(1, 1, 20)
                    MfRdV_20ºC = MfRd(1, 1, 20)

                    If MajorAxis And Profile.classeVMy >= 3 Then
                        Mrd2m = Bending.MrdClasse3(MajorAxis, 0, False, True, False)
                    Else
                        Mrd2m = Bending.MrdClasse12(MajorAxis, 0, False, True, False)
                    End If

                    If Mrd0 > Mrd2m Then
                        Mrd0 = Mrd2m
                    End If

                    temp_Ares.TextRes = T.T("It was necessary to take into account the effect of shear.")

                End If
            Else
                ' The plastic major-axis path repeats the fire shear check from the start.
                VplfiRd = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 * kfy(temperature, False) / (Sqrt(3) * gamaMfi)
                ShearAffect = False
                If Ved > VplfiRd Then
                    message = T.T("The design shear is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VplfiRd * 0.001, 1) & " kN)"
                    message = message & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(number:=1070, Description:=message)
                End If

                If Ved <= 0.5 * VplfiRd Then
                    ' This test has no parentheses, but And binds tighter than Or in Visual Basic.
                    ' It reads as (MajorAxis And classeVMy ≥ 3) Or (Not MajorAxis And classeVMz ≥
                    ' 3).
                    If MajorAxis And Profile.classeVMy >= 3 Or Not MajorAxis And Profile.classeVMz >= 3 Then
                        Mrd1h = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        Mrd0 = Bending.MrdClasse3(MajorAxis, 0, False, False, False)
                    Else
                        Mrd1h = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        Mrd0 = Bending.MrdClasse12(MajorAxis, 0, False, False, False)
                    End If

                    temp_Ares.TextRes = T.T(". It was not necessary to take into account the effect of shear")
                Else
                    'As for 0.5 Vpl, the plastic modulus of the cross-section should be calculated using a reduced design strength of (1 – ρ)fy
                    ShearAffect = True
                    temp_Ares.TextRes = T.T("It was necessary to take into account the effect of shear.")
                    ' Iass: the fire value comes from Mrd_Iass with ro from VplfiRd, and the
                    ' ambient value from Mrd_Iass at 20 with ro from VplRd. Each is capped at its
                    ' pure bending resistance.
                    If Profile.Type = clsSection.ProfileType.Iass Then
                        ro = (2 * Ved / VplfiRd - 1) ^ 2
                        Mrd1h = Mrd_Iass(ro, k1, k2, temperature)
                        If MajorAxis And Profile.classeVMy >= 3 Then
                            'elastic
                            Mrd2m = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        Else
                            'plastic
                            Mrd2m = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        End If
                        If Mrd1h > Mrd2m Then
                            Mrd1h = Mrd2m
                        End If

                        ' ro is recomputed from VplRd, which uses gamaM0 and no kfy, so it differs
                        ' from the fire ro above.
                        ro = (2 * Ved / VplRd - 1) ^ 2
                        Mrd0 = Mrd_Iass(ro, 1, 1, 20)
                        If MajorAxis And Profile.classeVMy >= 3 Then
                            'elastic
                            Mrd2m = Bending.MrdClasse3(MajorAxis, 0, False, False, False)
                        Else
                            'plastic
                            Mrd2m = Bending.MrdClasse12(MajorAxis, 0, False, False, False)
                        End If
                        If Mrd0 > Mrd2m Then
                            Mrd0 = Mrd2m
                        End If
                    Else
                        'plastic beam verification
                        ro = (2 * Ved / VplfiRd - 1) ^ 2
                        ' The reduced moment subtracts ro*W*fy*kfy/(k1*k2*gamaMfi) from MplRd,
                        ' which is already divided by k1*k2*gamaMfi.
                        MplRdV_fi = MplRd(k1, k2, temperature) - ro * W * Profile.fy20 * kfy(temperature, isClass4) / (k1 * k2 * gamaMfi)
                        ' Floored at MfRd, then capped at pure fire bending.
                        MfRdV_fi = MfRd(k1, k2, temperature)
                        Mrd1h = Max(MplRdV_fi, MfRdV_fi)
                        If MajorAxis And Profile.classeVMy >= 3 Then
                            'elastic
                            Mrd2m = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        Else
                            'plastic
                            Mrd2m = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temperature, False, False)
                        End If

                        If Mrd1h > Mrd2m Then
                            Mrd1h = Mrd2m
                        End If

                        'at ambient temperature
                        ro = (2 * Ved / VplRd - 1) ^ 2
                        'value lower than the value obtained in referred clause 6.2.8 but in safe side
                        'resistance bending moment of the cross-section reduced due to the shear
                        MplRdV_amb = (MplRd(1, 1, 20) - ro * W * Profile.fy20) / gamaM0
                        ' The ambient reduced plastic moment is floored at MfRd(1,1,20) and capped
                        ' at ambient pure bending.
                        MfRdV_amb = MfRd(1, 1, 20)
                        Mrd0 = Max(MplRdV_amb, MfRdV_amb)
                        If MajorAxis And Profile.classeVMy >= 3 Then
                            'elastic
                            Mrd2m = Bending.MrdClasse3(MajorAxis, 0, False, False, False)
                        Else
                            'plastic
                            Mrd2m = Bending.MrdClasse12(MajorAxis, 0, False, False, False)
                        End If
                        If Mrd0 > Mrd2m Then
                            Mrd0 = Mrd2m
                        End If
                    End If
                End If
            End If
            'get M after taking into consideration the effect of the shear
            temp_Ares.Mrd = Min(Mrd1h, Mrd0)

            ' When the ambient value governs (including a tie), TextRes is prefixed with the EN
            ' 1993-1-1 note. Every '. ' in the earlier text is removed, so a leading '. ' drops
            ' out.
            If temp_Ares.Mrd = Mrd0 Then
                temp_Ares.TextRes = T.T(" according to EN 1993-1-1.") & vbNewLine & Replace(temp_Ares.TextRes, ". ", "")
            End If

        Else
            ' Minor axis: plastic shear only, with no EN 1993-1-5 option.
            VplfiRd = Profile.Av(MajorAxis, eta_shear) * Profile.fy20 * kfy(temperature, False) / (Sqrt(3) * gamaMfi)
            ShearAffect = False
            If Ved > VplfiRd Then
                message = T.T("The design shear is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VplfiRd * 0.001, 1) & " kN)"
                message = message & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(number:=1070, Description:=message)
            End If
            If Ved <= 0.5 * VplfiRd Then
                If MajorAxis And Profile.classeVMy >= 3 Or Not MajorAxis And Profile.classeVMz >= 3 Then
                    Mrd1h = Bending.MrdClasse3(MajorAxis, 0, k1, k2, False, temperature, False, False)
                    Mrd0 = Bending.MrdClasse3(MajorAxis, 0, False, False, False)
                Else
                    Mrd1h = Bending.MrdClasse12(MajorAxis, 0, k1, k2, False, temperature, False, False)
                    Mrd0 = Bending.MrdClasse12(MajorAxis, 0, False, False, False)
                End If
                temp_Ares.TextRes = T.T(". It was not necessary to take into account the effect of shear")
            Else
                ' Class 3 uses Mrd_V_3 for both values. The 5-argument ambient call reaches the
                ' short overload, which evaluates with k1 = k2 = 1 at 20.
                If MajorAxis And Profile.classeVMy = 3 Or Not MajorAxis And Profile.classeVMz = 3 Then
                    Mrd1h = Mrd_V_3(MajorAxis, k1, k2, temperature, Ved, VplfiRd, False, False)
                    'at ambient temperature
                    Mrd0 = Mrd_V_3(MajorAxis, Ved, VplRd, True, False)
                Else
                    If MajorAxis And Profile.classeVMy < 3 Or Not MajorAxis And Profile.classeVMz < 3 Then
                        ' Class 1 or 2 uses (WplTheta − ro·W)·fy20, with ro taken from each shear
                        ' resistance; the fire value also gets kfy and k1·k2·gamaMfi. Example:
                        ' WplTheta = 800,000, W = 137,200 and ro = 0.25 give 765,700 before fy20
                        ' and the factors.
                        ro = (2 * Ved / VplRd - 1) ^ 2
                        Mrd0 = (WplTheta - ro * W) * Profile.fy20 / gamaM0
                        ro = (2 * Ved / VplfiRd - 1) ^ 2
                        Mrd1h = (WplTheta - ro * W) * Profile.fy20 * kfy(temperature, isClass4) / (k1 * k2 * gamaMfi)
                    Else
                        ' Class 4 is rejected with 1022.
                        message = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                        Err.Raise(1022, , message)
                    End If
                End If
                ShearAffect = True
                temp_Ares.TextRes = T.T(". It was necessary to take into account the effect of shear")
            End If
            ' As on the major axis, the smaller of the fire and ambient reduced moments is
            ' returned.
            temp_Ares.Mrd = Min(Mrd1h, Mrd0)

            If temp_Ares.Mrd = Mrd0 Then
                temp_Ares.TextRes = T.T(" according to EN 1993-1-1.") & vbNewLine & Replace(temp_Ares.TextRes, ". ", "")
            End If
        End If

        Return temp_Ares

    End Function

    ''' <summary>
    ''' Fire plastic moment Wpl·fy20·kfy/(k1·k2·gamaMfi). It uses Wply, or the class 4 modulus from
    ''' Wpl4, whatever axis the caller checks, because the class test reads mdlGlobal.MajorAxis and
    ''' classeVMy rather than a parameter. k1 = k2 = 1 at 20 gives the time-zero value.
    ''' </summary>
    Public Function MplRd(ByVal k1 As Double, ByVal k2 As Double, ByVal temperature As Double) As Double
        'Local variables
        MplRd = 0

        Dim b1, b2, t1, t2, ar, h, tw As Double

        ' Sets isClass4 from the global axis flag; the kfy below reads it.
        If mdlGlobal.MajorAxis And Profile.classeVMy = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If
        If Profile.classeVMy < 4 Then
            MplRd = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / (k1 * k2 * gamaMfi)
        Else
            'It´s necessary to calculate W4pl when class 4

            If Profile.Type = clsSection.ProfileType.I Then
                h = Profile.h
                b1 = Profile.b - 2 * Profile.Class4Properties.My_Flange.b * (1 - Profile.Class4Properties.My_Flange.ro)
                b2 = Profile.b
                tw = Profile.tw
                t1 = Profile.tf
                t2 = Profile.tf
                ar = Profile.r

            ElseIf Profile.Type = clsSection.ProfileType.Iass Then

                h = Profile.h
                ' Iass reduces b1 the same way and keeps b2 at full width.
                b1 = Profile.b1 - 2 * Profile.Class4Properties.My_Flange.b * (1 - Profile.Class4Properties.My_Flange.ro)
                b2 = Profile.b2
                tw = Profile.tw
                t1 = Profile.t1
                t2 = Profile.t2
                ar = Profile.r
            End If
            ' Wpl4 gives the plastic modulus of that reduced section.
            MplRd = Wpl4(h, b1, b2, tw, t1, t2, ar) * Profile.fy20 * kfy(temperature, isClass4) / (k1 * k2 * gamaMfi)

        End If

    End Function

    Public Function Wpl4(ByVal h_4 As Double, ByVal b1_4 As Double, ByVal b2_4 As Double, ByVal tw_4 As Double, ByVal t1_4 As Double, ByVal t2_4 As Double, ByVal ar_4 As Double) As Double
        'Class 4
        'determinação do módulo de flexão plástica

        Dim A_4, zCram, zCalm, hs_acima_zcy, hi, ho As Double
        Dim Cram, Calm As Double 'parcelas da area do raio de concordância

        Wpl4 = 0

        ' Fillet areas count only for rolled profiles; otherwise Cram and Calm stay zero and the
        ' fillet terms vanish.
        If Profile.Fabrication = clsSection.ProfileFabrication.Rolled Then
            Cram = ar_4
            Calm = ar_4
        Else
            Cram = 0
            Calm = 0
        End If

        ' Total area: both flanges, the web between them and the two fillet terms.
        A_4 = b1_4 * t1_4 + b2_4 * t2_4 + (h_4 - t1_4 - t2_4) * tw_4 + 0.8584073464102069 * Cram ^ 2 / 2 + 0.8584073464102069 * Calm ^ 2 / 2
        'centroid of the root radius areas
        zCram = Cram * 0.22336793894575213
        zCalm = Calm * 0.22336793894575213

        ' The equal-area axis lies in flange 1 if that flange holds at least half the area, in
        ' flange 2 likewise, and otherwise in the web.
        If b1_4 * t1_4 >= A_4 / 2 Then
            ' Axis depth measured from the outer face of flange 1.
            hs_acima_zcy = A_4 / (2 * b1_4)
            Wpl4 = b1_4 * hs_acima_zcy ^ 2 / 2 + b1_4 * (t1_4 - hs_acima_zcy) ^ 2 / 2 + b2_4 * t2_4 * (h_4 - t2_4 / 2 - hs_acima_zcy) + tw_4 * (h_4 - t1_4 - t2_4) * ((h_4 - t1_4 - t2_4) / 2 + t1_4 - hs_acima_zcy) + 2 * (0.8584073464102069 * Calm ^ 2 / 4) * (h_4 - t2_4 - zCalm - hs_acima_zcy) + 2 * (0.8584073464102069 * Cram ^ 2 / 4) * (t1_4 + zCram - hs_acima_zcy)
        ElseIf b2_4 * t2_4 >= A_4 / 2 Then
            ' Axis depth measured from the outer face of flange 2.
            hi = A_4 / (2 * b2_4)
            Wpl4 = b2_4 * hi ^ 2 / 2 + b2_4 * (t2_4 - hi) ^ 2 / 2 + b1_4 * t1_4 * (h_4 - t1_4 / 2 - hi) + tw_4 * (h_4 - t1_4 - t2_4) * ((h_4 - t1_4 - t2_4) / 2 + t2_4 - hi) + 2 * (0.8584073464102069 * Cram ^ 2 / 4) * (h_4 - t1_4 - zCram - hi) + 2 * (0.8584073464102069 * Calm ^ 2 / 4) * (t2_4 + zCalm - hi)
        Else
            ' Web case: ho is measured from the outer face of flange 2. Example: welded, b1 = b2 =
            ' 200, t1 = t2 = 10, h = 300, tw = 7 give A = 5,960 and ho = (2,980 − 2,000)/7 + 10 =
            ' 150, which is mid-height.
            ho = ((A_4 - 2 * (0.8584073464102069 * Cram ^ 2 / 4) - 2 * (0.8584073464102069 * Calm ^ 2 / 4)) / 2 - b2_4 * t2_4) / tw_4 + t2_4
            ' For that example: 2·(7·140²/2) + 2·(2,000·145) = 137,200 + 580,000 = 717,200.
            Wpl4 = tw_4 * (ho - t2_4) ^ 2 / 2 + tw_4 * (h_4 - t1_4 - ho) ^ 2 / 2 + b1_4 * t1_4 * (h_4 - t1_4 / 2 - ho) + b2_4 * t2_4 * (ho - t2_4 / 2) + 2 * (0.8584073464102069 * Cram ^ 2 / 4) * (h_4 - t1_4 - zCram - ho) + 2 * (0.8584073464102069 * Calm ^ 2 / 4) * (ho - t2_4 - zCalm)
        End If

    End Function

    Public Function MfRd(ByVal k1 As Double, ByVal k2 As Double, ByVal temperature As Double) As Double
        Dim Ac2, Ac1, zc As Double
        'Local variables for different properties
        Dim Ac_2, b_4_, A_2_4, b_2_4 As Double

        MfRd = 0

        If mdlGlobal.MajorAxis And Profile.classeVMy = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        If Profile.classeVMy < 4 Then
            If Profile.Type = clsSection.ProfileType.I Then
                Ac2 = Profile.b * Profile.tf
                Ac1 = Ac2
                zc = Profile.h - Profile.tf
            ElseIf Profile.Type = clsSection.ProfileType.Iass Then
                Ac2 = Profile.b1 * Profile.t1
                Ac1 = Profile.b2 * Profile.t2
                ' zc is the distance between the mid-thicknesses of the two flanges.
                zc = Profile.h - Profile.t1 / 2 - Profile.t2 / 2
            End If

            MfRd = Min(Ac2, Ac1) * (Profile.fy20 * kfy(temperature, isClass4) * zc / (k1 * k2 * gamaMfi))
        Else
            If Profile.Type = clsSection.ProfileType.I Then
                ' Class 4: the compressed flange (flange 1 for Iass) is reduced by 2·b·(1 − ro),
                ' the other keeps its full area, and Min picks the smaller.
                Ac_2 = Profile.Class4Properties.My_Flange.b * (1 - Profile.Class4Properties.My_Flange.ro)
                b_4_ = Profile.b - 2 * Ac_2
                Ac2 = b_4_ * Profile.tf
                Ac1 = Profile.b * Profile.tf
                zc = Profile.h - Profile.tf

            ElseIf Profile.Type = clsSection.ProfileType.Iass Then
                A_2_4 = Profile.Class4Properties.My_Flange.b * (1 - Profile.Class4Properties.My_Flange.ro)
                b_2_4 = Profile.b1 - 2 * A_2_4
                Ac2 = b_2_4 * Profile.t1
                Ac1 = Profile.b2 * Profile.t2
                zc = Profile.h - Profile.t1 / 2 - Profile.t2 / 2

            End If

            MfRd = Min(Ac2, Ac1) * (Profile.fy20 * kfy(temperature, isClass4) * zc / (k1 * k2 * gamaMfi))
        End If

    End Function

    ''' <summary>
    ''' Moment resistance of an Iass section whose web is thinned to (1 − ro)·tw for shear. It
    ''' builds the gross area, centroid, second moment and elastic modulus, a plastic modulus by
    ''' Wpl4's three cases, and effective class 4 properties with flange 1 reduced. Fillet terms use
    ''' r1 and r2 regardless of fabrication.
    ''' </summary>
    Public Function Mrd_Iass(ByVal ro As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal temperature As Double) As Double
        'welded asymmetric section
        'determination of plastic modulus
        Dim A_4, h_4, zr1, zr2, phi, pc1, pc2, patm, WplRd_4, MfRd4 As Double
        Dim b1_4eff, b_red, h_4eff, A_4eff, zr1_4, zr2_4, phi_4, pc1_4, pc2_4, patm_4, WplRd As Double
        Dim hs_acima_zcy, hi, ho, MplRd4 As Double

        ' Example: ro = 0.25 and tw = 8 give a web thickness of 6.
        Dim phimim_Iass As Double = (1 - ro) * Profile.tw

        h_4 = Profile.h - Profile.t1 - Profile.t2 - Profile.r1 - Profile.r2

        ' Area uses the thinned web plus fillets from r1 and r2.
        A_4 = Profile.b1 * Profile.t1 + Profile.b2 * Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) * phimim_Iass + 0.8584073464102069 * Profile.r1 ^ 2 / 2 + 0.8584073464102069 * Profile.r2 ^ 2 / 2

        zr1 = Profile.r1 * 0.22336793894575213
        zr2 = Profile.r2 * 0.22336793894575213

        'distance from the centroid of the section
        phi = 1 / A_4 * (Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2) + Profile.b2 * Profile.t2 * (Profile.t2 / 2) + (Profile.h - Profile.t1 - Profile.t2) * phimim_Iass * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2) + 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) * (Profile.h - Profile.t1 - zr1) + 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4) * (Profile.t2 + zr2))

        'moment of inertia
        pc1 = Profile.r1 ^ 4 * 0.0075451156415966
        pc2 = Profile.r2 ^ 4 * 0.0075451156415966
        ' patm is the second moment about the centroid phi, measured from the outer face of flange
        ' 2. It adds each part's own-axis term and its area times squared offset.
        patm = 1 / 12 * (Profile.b1 * Profile.t1 ^ 3 + Profile.b2 * Profile.t2 ^ 3 + phimim_Iass * (Profile.h - Profile.t1 - Profile.t2) ^ 3) + 2 * pc1 + 2 * pc2 + Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2 - phi) ^ 2 + Profile.b2 * Profile.t2 * (Profile.t2 / 2 - phi) ^ 2 + (Profile.h - Profile.t1 - Profile.t2) * phimim_Iass * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2 - phi) ^ 2 + 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) * (Profile.h - Profile.t1 - zr1 - phi) ^ 2 + 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4) * (Profile.t2 + zr2 - phi) ^ 2

        'elastic modulus
        WplRd_4 = Min(patm / (Profile.h - phi), patm / phi)

        ' MfRd4 holds the plastic modulus, found by Wpl4's cases on the thinned web. WplRd_4 above
        ' is the smaller elastic modulus, I/(h − phi) or I/phi.
        If Profile.b1 * Profile.t1 >= A_4 / 2 Then
            hs_acima_zcy = A_4 / (2 * Profile.b1)
            MfRd4 = Profile.b1 * hs_acima_zcy ^ 2 / 2 + Profile.b1 * (Profile.t1 - hs_acima_zcy) ^ 2 / 2 + Profile.b2 * Profile.t2 * (Profile.h - Profile.t2 / 2 - hs_acima_zcy) + phimim_Iass * (Profile.h - Profile.t1 - Profile.t2) * ((Profile.h - Profile.t1 - Profile.t2) / 2 + Profile.t1 - hs_acima_zcy) + 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4) * (Profile.h - Profile.t2 - zr2 - hs_acima_zcy) + 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) * (Profile.t1 + zr1 - hs_acima_zcy)
        ElseIf Profile.b2 * Profile.t2 >= A_4 / 2 Then
            hi = A_4 / (2 * Profile.b2)
            MfRd4 = Profile.b2 * hi ^ 2 / 2 + Profile.b2 * (Profile.t2 - hi) ^ 2 / 2 + Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2 - hi) + phimim_Iass * (Profile.h - Profile.t1 - Profile.t2) * ((Profile.h - Profile.t1 - Profile.t2) / 2 + Profile.t2 - hi) + 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) * (Profile.h - Profile.t1 - zr1 - hi) + 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4) * (Profile.t2 + zr2 - hi)
        Else
            ho = ((A_4 - 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) - 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4)) / 2 - Profile.b2 * Profile.t2) / phimim_Iass + Profile.t2
            MfRd4 = phimim_Iass * (ho - Profile.t2) ^ 2 / 2 + phimim_Iass * (Profile.h - Profile.t1 - ho) ^ 2 / 2 + Profile.b1 * Profile.t1 * (Profile.h - Profile.t1 / 2 - ho) + Profile.b2 * Profile.t2 * (ho - Profile.t2 / 2) + 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) * (Profile.h - Profile.t1 - zr1 - ho) + 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4) * (ho - Profile.t2 - zr2)
        End If

        'class 4: effective width of the compressed flange
        b_red = Profile.Class4Properties.My_Flange.b * (1 - Profile.Class4Properties.My_Flange.ro)
        ' Effective section: flange 1 width reduced by 2·b·(1 − ro) from My_Flange, then centroid,
        ' second moment and modulus are recomputed.
        b1_4eff = Profile.b1 - 2 * b_red
        h_4eff = Profile.h - Profile.t1 - Profile.t2 - Profile.r1 - Profile.r2
        A_4eff = b1_4eff * Profile.t1 + Profile.b2 * Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) * phimim_Iass + 0.8584073464102069 * Profile.r1 ^ 2 / 2 + 0.8584073464102069 * Profile.r2 ^ 2 / 2
        zr1_4 = Profile.r1 * 0.22336793894575213
        zr2_4 = Profile.r2 * 0.22336793894575213
        phi_4 = 1 / A_4eff * (b1_4eff * Profile.t1 * (Profile.h - Profile.t1 / 2) + Profile.b2 * Profile.t2 * (Profile.t2 / 2) + (Profile.h - Profile.t1 - Profile.t2) * phimim_Iass * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2) + 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) * (Profile.h - Profile.t1 - zr1_4) + 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4) * (Profile.t2 + zr2_4))
        pc1_4 = Profile.r1 ^ 4 * 0.0075451156415966
        pc2_4 = Profile.r2 ^ 4 * 0.0075451156415966
        patm_4 = 1 / 12 * (b1_4eff * Profile.t1 ^ 3 + Profile.b2 * Profile.t2 ^ 3 + phimim_Iass * (Profile.h - Profile.t1 - Profile.t2) ^ 3) + 2 * pc1_4 + 2 * pc2_4 + b1_4eff * Profile.t1 * (Profile.h - Profile.t1 / 2 - phi_4) ^ 2 + Profile.b2 * Profile.t2 * (Profile.t2 / 2 - phi_4) ^ 2 + (Profile.h - Profile.t1 - Profile.t2) * phimim_Iass * (Profile.t2 + (Profile.h - Profile.t1 - Profile.t2) / 2 - phi_4) ^ 2 + 2 * (0.8584073464102069 * Profile.r1 ^ 2 / 4) * (Profile.h - Profile.t1 - zr1_4 - phi_4) ^ 2 + 2 * (0.8584073464102069 * Profile.r2 ^ 2 / 4) * (Profile.t2 + zr2_4 - phi_4) ^ 2
        ' WplRd is the smaller effective elastic modulus.
        WplRd = Min(patm_4 / (Profile.h - phi_4), patm_4 / phi_4)

        ' Major-axis class below 3 uses the plastic modulus and class 3 the gross elastic one.
        ' Everything else, including any case with mdlGlobal.MajorAxis False, uses the effective
        ' elastic modulus; each is scaled by fy20·kfy/(k1·k2·gamaMfi).
        If mdlGlobal.MajorAxis And Profile.classeVMy < 3 Then
            MplRd4 = MfRd4 * Profile.fy20 * kfy(temperature, isClass4) / (k1 * k2 * gamaMfi)
        ElseIf mdlGlobal.MajorAxis And Profile.classeVMy = 3 Then
            MplRd4 = WplRd_4 * Profile.fy20 * kfy(temperature, isClass4) / (k1 * k2 * gamaMfi)
        Else
            MplRd4 = WplRd * Profile.fy20 * kfy(temperature, isClass4) / (k1 * k2 * gamaMfi)
        End If

        Return MplRd4

    End Function

    ''' <summary>
    ''' Selects the chi_w and chi_wfi expression for web slenderness of 1.08 and above: RigidEndPost
    ''' gives 1.37/(0.7 + lambda), NonRigidEndPost 0.83/lambda. Below 1.08 both give the same
    ''' factor.
    ''' </summary>
    Public Enum StiffenersShearEnum As Integer
        RigidEndPost = 0
        NonRigidEndPost = 1
    End Enum
End Class
