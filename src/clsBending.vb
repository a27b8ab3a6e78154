' Finds the critical temperature at which a steel section can no longer resist a given design
' bending moment, optionally with lateral-torsional buckling (LTB), and works out the matching
' bending resistances. CriticalTemperature sets the global class-4 flag, then hands off to
' Mclasse12 (class 1 or 2, plastic moduli Wply/Wplz) or Mclasse3 (class 3 or 4, elastic moduli
' Wy/Wz). Each of these first checks the room-temperature utilisation, then gets a first
' temperature from tempcrit. For major-axis LTB it then iterates, because the buckling factor
' itself depends on temperature. The MrdClasse12, MrdClasse3 and Mrd overloads supply the
' resistances. They write shared members such as u0, lambda_lt, lambda_ltt, fi_lt, chi_lt, factorF
' and LTB_Curve, which callers can read after a call.
Imports System.Math

''' <summary>
''' Instances hold one profile and keep intermediate results in members that this code writes but
''' does not declare. The values a caller reads afterwards are therefore those of the most recent
''' calculation.
''' </summary>
Public Class clsBending
    Inherits clsGeneric

#Region "Constructors"
    ''' <summary>
    ''' Profile.Calculate runs before any section class or modulus is read, so the classeMy/classeMz
    ''' checks in later methods see computed properties.
    ''' </summary>
    Public Sub New(ByVal TheProfile As clsSection)
        Me.Profile = TheProfile
        Me.Profile.Calculate()
        ' A global kfy_calc of 0 selects interpolation for critical temperatures; any other value
        ' selects the expression form.
        If mdlGlobal.kfy_calc = 0 Then
            Me.HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            Me.HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.Expression
        End If
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Forwards with Mcr = 0 and LTB = False, so the LTB argument passed here does not reach the
    ''' calculation and the in-plane resistance path is taken.
    ''' </summary>
    Public Function CriticalTemperature(ByVal MajorAxis As Boolean, ByRef Med As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean) As Double
        Return Me.CriticalTemperature(MajorAxis, Med, 0, k1, k2, False)
    End Function


    ''' <summary>
    ''' Returns a critical temperature; Med is passed by reference down to the class-specific
    ''' routines but is only read there.
    ''' </summary>
    Public Function CriticalTemperature(ByVal MajorAxis As Boolean, ByRef Med As Double, ByVal Mcr As Double, _
ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean) As Double
        Dim AmbientTemperature As Double = 0


        ' The class is checked on the axis being bent. A class-4 result sets the global flag that
        ' kfy and the LTB curve choice read further down, and updates the profile through
        ' Class4_Properties first.
        If (MajorAxis And Profile.classeMy() = 4) Or (Not MajorAxis And Profile.classeMz() = 4) Then
            mdlGlobal.isClass4 = True
            Me.Profile.Class4_Properties(Profile.SectionClass)
        Else
            mdlGlobal.isClass4 = False
        End If

        ' Classes 3 and 4 both go to the elastic-modulus routine; classes 1 and 2 go to the
        ' plastic one.
        If (MajorAxis And Me.Profile.classeMy() >= 3) Or (Not MajorAxis And Me.Profile.classeMz() >= 3) Then
            AmbientTemperature = Mclasse3(MajorAxis, Med, Mcr, k1, k2, LTB)
        Else
            AmbientTemperature = Mclasse12(MajorAxis, Med, Mcr, k1, k2, LTB)
        End If
        CriticalTemperature = AmbientTemperature

    End Function

    ''' <summary>
    ''' Calculates the limit critical temperature according to the bending resistance.
    ''' </summary>
    ''' <param name="MajorAxis"></param>
    ''' <param name="Med"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Mclasse12(ByVal MajorAxis As Boolean, ByRef Med As Double, ByVal Mcr As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean) As Double

        ' Mclasse12 works in three stages. It checks utilisation at room temperature and raises
        ' error 1009 if it exceeds 1. It recomputes utilisation against the fire resistance from
        ' MrdClasse12 and converts it to a temperature with tempcrit. For major-axis LTB it
        ' refines that temperature until it stops changing.
        Dim Mb_rd_20 As Double
        Dim M_rd_normal, coordY As Double
        Dim coordY0 As Double = 0

        ' Imperfection factor scaled by the yield strength; when fy20 equals 235 * MPa_units the
        ' root is 1 and alphaLT is 0.65.
        Dim alphaLT As Double = 0.65 * Sqrt(235 * MPa_units / Profile.fy20)
        Dim temp_crit As Double

        Dim ExcepcionMessageText As String
        Dim ExcepcionMessageTextB As String
        Dim StrPar() As String

        ' factorF divides chi_lt below; without LTB, or when considerFactorF is off, it is reset
        ' to 1 so that it has no effect.
        If LTB And considerFactorF Then CalcFactorF() Else factorF = 1

        If LTB Then
            ' Room-temperature LTB slenderness using the plastic modulus, scaled by the square
            ' root of kfy/kE at 20 degrees.
            lambda_lt = Sqrt(Profile.fy20 * Profile.Wply / Mcr) * Sqrt(kfy(20, False) / kE(20))

            fi_lt = 0.5 * (1.0# + alphaLT * lambda_lt + lambda_lt ^ 2)
            ' Worked example: with alphaLT = 0.65, lambda = 1 and factorF = 1, fi_lt =
            ' 0.5*(1+0.65+1) = 1.325, the root is sqrt(1.7556-1) = 0.869, and chi_lt = 1/2.194 =
            ' 0.456; the Min caps chi_lt at 1 for stocky members.
            chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_lt ^ 2)))

            Mb_rd_20 = chi_lt * Profile.Wply * Profile.fy20 * kfy(20, False) / gamaMfi
            coordY = (Med / Mb_rd_20)
        Else
            'class 1 or 2
            Dim MrdNcurr As Double
            ' Without LTB the check is plain plastic resistance with gamaM0, on Wply for the major
            ' axis and Wplz for the minor.
            If MajorAxis Then MrdNcurr = Profile.Wply * Profile.fy20 / gamaM0 Else MrdNcurr = Profile.Wplz * Profile.fy20 / gamaM0
            coordY = (Med / MrdNcurr)
        End If ' Else == not LTB

        ' u0 keeps this room-temperature ratio so that the error branch can recover the resistance
        ' as Med / u0.
        u0 = coordY

        ' A ratio above 1 means the section fails before heating, so no temperature is computed
        ' and error 1009 is raised instead.
        If coordY <= 1 Then

            'calculate M_rd for normal temperature        
            M_rd_normal = MrdClasse12(MajorAxis, Mcr, k1, k2, LTB)

            'design moment at room temperature
            coordY = Med / M_rd_normal 'normal design moment
            ' This ratio uses MrdClasse12 with InitialTime, i.e. gamaMfi and no kfy reduction;
            ' tempcrit turns it into the first temperature estimate.
            u0 = coordY

            'calculate coefficient corresponding to the 1rst iteration, temp_crit_inicial
            temp_crit = tempcrit(u0, False)
            ' For the minor axis, or when there is no LTB, this first estimate is the final result
            ' returned at the end.
            coordY0 = temp_crit

            Dim Temp_crit_tmin1, temp_crit_tmin2 As Double
            ' Only major-axis LTB is iterated, because chi_lt depends on kfy/kE at the temperature
            ' being sought.
            If MajorAxis And LTB Then
                ' Seeding the two previous estimates 1 degree apart guarantees that the loop
                ' condition holds on the first pass.
                Temp_crit_tmin1 = 20
                temp_crit_tmin2 = 21

                Dim MDcount As Integer
                Do While Abs(temp_crit_tmin2 - Temp_crit_tmin1) > 0.001 'iterates while TempCrit(t) <> Tempcrit(t-1) 
                    lambda_ltt = Sqrt(Profile.fy20 * Profile.Wply / Mcr) * Sqrt(kfy(Temp_crit_tmin1, False) / kE(Temp_crit_tmin1))
                    fi_lt = 0.5 * (1 + alphaLT * lambda_ltt + lambda_ltt ^ 2)
                    chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

                    ' The fire resistance here omits kfy, so coordY is a ratio that tempcrit can
                    ' map to a temperature.
                    M_rd_normal = chi_lt * Profile.Wply * Profile.fy20 / gamaMfi
                    coordY = Med / M_rd_normal

                    ' A ratio above kfy(20) cannot be mapped by tempcrit, so the code switches to
                    ' a scan over whole degrees.
                    If coordY > kfy(20, False) Then

                        ' The scan steps 1 degree at a time from 20 to 1200 and stops at the first
                        ' temperature where Med exceeds the buckling resistance.
                        For MDcount = 20 To 1200
                            lambda_ltt = Sqrt(Profile.fy20 * Profile.Wply / Mcr) * Sqrt(kfy(MDcount, False) / kE(MDcount))
                            fi_lt = 0.5 * (1 + alphaLT * lambda_ltt + lambda_ltt ^ 2)
                            chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

                            M_rd_normal = chi_lt * Profile.Wply * Profile.fy20 / gamaMfi
                            coordY = Med / M_rd_normal

                            If coordY > 1 Then
                                ' The result is one degree below the first failing step; for
                                ' example, a first failure at 537 returns 536.
                                MDcount -= 1
                                ' u0 is set from the 20-degree fire resistance (the 5-argument
                                ' overload), not from the resistance at the scanned temperature.
                                coordY = Med / MrdClasse12(MajorAxis, Mcr, LTB, False, False)
                                coordY0 = MDcount
                                u0 = coordY
                                Return coordY0
                            End If
                        Next

                        ExcepcionMessageText = mdlGlobal.T.T("The design moment is higher than the design resistance moment during the iteration process!")
                        ExcepcionMessageText = ExcepcionMessageText & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
                        ' Err.Raise throws, so reaching 1200 without a failing step ends the
                        ' calculation with error 1008.
                        Err.Raise(1008, , ExcepcionMessageText)
                        Return coordY0
                    Else
                        ' The new estimate shifts into tmin1 and the old one into tmin2; the loop
                        ' stops once two successive estimates differ by at most 0.001.
                        temp_crit = tempcrit(coordY, False)
                        temp_crit_tmin2 = Temp_crit_tmin1
                        Temp_crit_tmin1 = temp_crit
                    End If
                Loop

                ' The converged temperature becomes the result, and u0 takes the utilisation from
                ' the last pass.
                coordY0 = temp_crit
                u0 = coordY

                If temp_crit < coordY0 Then
                    coordY0 = temp_crit
                    u0 = coordY
                End If

            End If
        Else
            'bending moment greater than bending resistance moment

            ExcepcionMessageTextB = mdlGlobal.T.T("The design moment is higher than the design")
            ' The message wording depends on LTB, and each piece is passed through the translator
            ' T.T.
            If LTB Then ExcepcionMessageTextB = ExcepcionMessageTextB & mdlGlobal.T.T(" lateral torsional buckling")
            ' Med / u0 gives back the room-temperature resistance; the 1e-6 factor matches the kNm
            ' label, e.g. Med = 150e6 with u0 = 0.75 shows 200 kNm.
            StrPar = {ExcepcionMessageTextB, vbCr, mdlGlobal.T.T("resistance moment at room temperature (="), FormatarNum(Med / u0 * 0.000001, 3), mdlGlobal.T.T(" kNm) according to EN 1993-1-")}
            ExcepcionMessageTextB = String.Concat(StrPar)
            ' The code part cited in the message is EN 1993-1-2 for LTB and EN 1993-1-1 otherwise.
            If LTB Then ExcepcionMessageTextB = ExcepcionMessageTextB & "2!" Else ExcepcionMessageTextB = ExcepcionMessageTextB & "1!"

            ExcepcionMessageTextB = ExcepcionMessageTextB & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
            ' Error 1009 means the moment exceeds resistance before heating; 1008 means it does so
            ' during the iteration.
            Err.Raise(1009, , ExcepcionMessageTextB)

        End If
        ' The value is a temperature: a tempcrit result, a converged iterate, or 0 if no branch
        ' set it.
        Mclasse12 = coordY0

    End Function

    ''' <summary>
    ''' Calculates the limit critical temperature according to the bending resistance.
    ''' </summary>
    ''' <param name="MajorAxis"></param>
    ''' <param name="Med"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Mclasse3(ByVal MajorAxis As Boolean, ByRef Med As Double, ByVal Mcr As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean) As Double

        ' Mclasse3 follows the same stages as Mclasse12 with elastic moduli Wy/Wz. It passes the
        ' class-4 flag to kfy and tempcrit, and can pick an LTB curve from the effective-to-gross
        ' modulus ratio.
        Dim Mb_rd_20 As Double
        Dim M_rd_normal, coordY As Double
        Dim coordY0 As Double

        Dim temp_crit As Double

        Dim ExcepcionMessageText As String
        Dim ExcepcionMessageTextB As String
        Dim StrPar() As String

        ' s is the ratio Wy / Wyorig, taken before this method's own class-4 check. It therefore
        ' reflects the Wy left by earlier calls such as the one in CriticalTemperature.
        s = Profile.Wy / Profile.Wyorig

        Dim alphaLT As Double
        If ((My.Settings.HowToCalculateLTB = 1) And isClass4 And LTB) Then
            Dim Curve As Boolean = True
            ' Select Case True runs the first Case whose condition is true; for example, s = 0.85
            ' fails s > 0.9, passes s > 0.8, and picks L2 with a factor of 1.0.
            Select Case Curve
                Case s > 0.9 : alphaLT = 1.25 * Sqrt(235 * MPa_units / Profile.fy20) : LTB_Curve = "L1"
                Case s > 0.8 : alphaLT = 1.0 * Sqrt(235 * MPa_units / Profile.fy20) : LTB_Curve = "L2"
                Case Else : alphaLT = 0.75 * Sqrt(235 * MPa_units / Profile.fy20) : LTB_Curve = "L3"
            End Select

        Else
            ' Without the curve option the imperfection factor matches the one used for classes 1
            ' and 2.
            alphaLT = 0.65 * Sqrt(235 * MPa_units / Profile.fy20)
        End If

        If LTB And considerFactorF Then CalcFactorF() Else factorF = 1

        coordY0 = 0

        ' The class-4 flag and profile properties are refreshed here, after alphaLT and s were
        ' already fixed above.
        If (MajorAxis And Profile.classeMy() = 4) Or (Not MajorAxis And Profile.classeMz() = 4) Then
            mdlGlobal.isClass4 = True
            Me.Profile.Class4_Properties(Profile.SectionClass)
        Else
            mdlGlobal.isClass4 = False
        End If

        If LTB Then
            ' The slenderness uses the elastic modulus Wy and the class-4 form of kfy when the
            ' flag is set.
            lambda_lt = Sqrt(Profile.fy20 * Profile.Wy / Mcr) * Sqrt(kfy(20, isClass4) / kE(20))

            ' With the curve option the alphaLT term starts at slenderness 0.2; for example,
            ' alphaLT = 0.75 and lambda = 1 give fi_lt = 1.3 and chi_lt about 0.469.
            If ((My.Settings.HowToCalculateLTB = 1) And isClass4) Then
                'EN 1993-1-1: NOTE 2 Beta=0,75 if Rolled and >> EC3-1-1 corrigendum
                fi_lt = 0.5 * (1 + alphaLT * (lambda_lt - 0.2) + lambda_lt ^ 2)
            Else
                fi_lt = 0.5 * (1 + alphaLT * lambda_lt + lambda_lt ^ 2)
            End If

            chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_lt ^ 2)))

            ' The 20-degree reduction here uses the non-class-4 kfy, while the slenderness above
            ' used the class-4 form.
            Mb_rd_20 = chi_lt * Profile.Wy * Profile.fy20 * kfy(20, False) / gamaMfi
            coordY = (Med / Mb_rd_20)
        Else
            Dim MrdNcurr As Double
            If MajorAxis Then MrdNcurr = Profile.Wy * Profile.fy20 / gamaM0 Else MrdNcurr = Profile.Wz * Profile.fy20 / gamaM0
            coordY = (Med / MrdNcurr)
        End If

        u0 = coordY

        ' As in Mclasse12, a room-temperature ratio above 1 skips straight to error 1009.
        If coordY <= 1 Then

            'calculate M_rd for normal temperature        
            M_rd_normal = MrdClasse3(MajorAxis, Mcr, k1, k2, LTB)

            'design moment at room temperature
            coordY = Med / M_rd_normal
            u0 = coordY
            'calculate coefficient corresponding to the 1rst iteration, temp_crit_inicial
            temp_crit = tempcrit(coordY, mdlGlobal.isClass4)
            ' For the minor axis, or when there is no LTB, this single tempcrit result is the
            ' answer.
            coordY0 = temp_crit

            Dim Temp_crit_tmin1, temp_crit_tmin2 As Double
            If MajorAxis And LTB Then
                Temp_crit_tmin1 = 20
                temp_crit_tmin2 = 21

                Dim MDcount As Integer
                ' Each pass recomputes slenderness, fi_lt and chi_lt at the latest estimate, using
                ' the same curve rule as the room-temperature check.
                Do While Abs(temp_crit_tmin2 - Temp_crit_tmin1) > 0.001 'iterates while TempCrit(t) <> Tempcrit(t-1) 
                    lambda_ltt = Sqrt(Profile.fy20 * Profile.Wy / Mcr) * Sqrt(kfy(Temp_crit_tmin1, mdlGlobal.isClass4) / kE(Temp_crit_tmin1))

                    If ((My.Settings.HowToCalculateLTB = 1) And mdlGlobal.isClass4) Then
                        'EN 1993-1-1: NOTE 2 Beta=0,75 if Rolled and >> EC3-1-1 corrigendum
                        fi_lt = 0.5 * (1 + alphaLT * (lambda_ltt - 0.2) + lambda_ltt ^ 2)
                    Else
                        fi_lt = 0.5 * (1 + alphaLT * lambda_ltt + lambda_ltt ^ 2)
                    End If

                    chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

                    M_rd_normal = chi_lt * Profile.Wy * Profile.fy20 / gamaMfi
                    coordY = Med / M_rd_normal

                    ' The mapping limit uses the class-4 form of kfy(20) when the section is class
                    ' 4.
                    If coordY > kfy(20, mdlGlobal.isClass4) Then

                        For MDcount = 20 To 1200
                            lambda_ltt = Sqrt(Profile.fy20 * Profile.Wy / Mcr) * Sqrt(kfy(MDcount, mdlGlobal.isClass4) / kE(MDcount))

                            If ((My.Settings.HowToCalculateLTB = 1) And mdlGlobal.isClass4) Then
                                'EN 1993-1-1: NOTE 2 Beta=0,75 if Rolled and >> EC3-1-1 corrigendum
                                fi_lt = 0.5 * (1 + alphaLT * (lambda_ltt - 0.2) + lambda_ltt ^ 2)
                            Else
                                fi_lt = 0.5 * (1 + alphaLT * lambda_ltt + lambda_ltt ^ 2)
                            End If

                            chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

                            M_rd_normal = chi_lt * Profile.Wy * Profile.fy20 / gamaMfi
                            coordY = Med / M_rd_normal
                            If coordY > 1 Then
                                MDcount -= 1
                                ' u0 comes from the 20-degree elastic fire resistance, using the
                                ' 5-argument overload.
                                coordY = Med / MrdClasse3(MajorAxis, Mcr, LTB, False, False)
                                coordY0 = MDcount
                                u0 = coordY
                                Return coordY0
                            End If
                        Next

                        ExcepcionMessageText = mdlGlobal.T.T("The design moment is higher than the design resistance moment during the iteration process!")
                        ExcepcionMessageText = ExcepcionMessageText & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
                        ' Error 1008 is raised when no whole degree up to 1200 fails the check.
                        Err.Raise(1008, , ExcepcionMessageText)
                        Return coordY0
                    Else
                        temp_crit = tempcrit(coordY, mdlGlobal.isClass4)
                        temp_crit_tmin2 = Temp_crit_tmin1
                        Temp_crit_tmin1 = temp_crit
                    End If
                Loop

                coordY0 = temp_crit
                u0 = coordY

                If temp_crit < coordY0 Then
                    coordY0 = temp_crit
                    u0 = coordY
                End If
            End If
        Else
            'bending moment greater than bending resistance moment

            ExcepcionMessageTextB = mdlGlobal.T.T("The design moment is higher than the design")
            If LTB Then ExcepcionMessageTextB = ExcepcionMessageTextB & mdlGlobal.T.T(" lateral torsional buckling")
            ' As in Mclasse12, the resistance in the message is recovered as Med / u0.
            StrPar = {ExcepcionMessageTextB, vbCr, mdlGlobal.T.T("resistance moment at room temperature (="), FormatarNum(Med / u0 * 0.000001, 3), mdlGlobal.T.T(" kNm) according to EN 1993-1-")}
            ExcepcionMessageTextB = String.Concat(StrPar)
            If LTB Then ExcepcionMessageTextB = ExcepcionMessageTextB & "2!" Else ExcepcionMessageTextB = ExcepcionMessageTextB & "1!"

            ExcepcionMessageTextB = ExcepcionMessageTextB & vbCr & vbCr & mdlGlobal.T.T("Select another profile or take another yield strength.")
            Err.Raise(1009, , ExcepcionMessageTextB)

        End If 'bending moment high
        ' Returns the critical temperature chosen above.
        Mclasse3 = coordY0
    End Function

    ''' <summary>
    ''' Computes at 20 degrees with InitialTime set, so kfy is replaced by 1 while k1, k2 and
    ''' gamaMfi still apply.
    ''' </summary>
    Public Function MrdClasse12(ByVal MajorAxis As Boolean, ByVal Mcr As Double, _
    ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean, Optional ByVal AmbientTemperature As Boolean = False) As Double
        Return MrdClasse12(MajorAxis, Mcr, k1, k2, LTB, 20, False, True)
    End Function

    ''' <summary>
    ''' Computes at 20 degrees with k1 = k2 = 1 and the kfy(20) reduction kept, unless
    ''' AmbientTemperature asks for the gamaM0 value.
    ''' </summary>
    Public Function MrdClasse12(ByVal MajorAxis As Boolean, ByVal Mcr As Double, ByVal LTB As Boolean, Optional ByVal AmbientTemperature As Boolean = False, Optional ByVal InitialTime As Boolean = False) As Double
        Return MrdClasse12(MajorAxis, Mcr, 1, 1, LTB, 20, AmbientTemperature, False)
    End Function

    ''' <summary>
    ''' The LTB branch returns chi_lt * Wply * kfy * fy20 / gamaMfi, with kfy replaced by 1 under
    ''' InitialTime. Without LTB, the moment resistance is divided by k1 * k2 * gamaMfi, or uses
    ''' gamaM0 at ambient temperature.
    ''' </summary>
    Public Function MrdClasse12(ByVal MajorAxis As Boolean, ByVal Mcr As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean, ByVal temperature As Double, Optional ByVal AmbientTemperature As Boolean = False, Optional ByVal InitialTime As Boolean = False) As Double

        Dim WpCurr As Double
        If LTB Then
            Dim alphaLT As Double = 0.65 * Sqrt(235 * MPa_units / Profile.fy20)

            ' The LTB test inside this condition is always true here, so only considerFactorF
            ' decides whether CalcFactorF runs.
            If LTB And considerFactorF Then CalcFactorF() Else factorF = 1

            lambda_lt = Sqrt(Profile.fy20 * Profile.Wply / Mcr)
            ' lambda_lt stays at room temperature while lambda_ltt carries the square root of
            ' kfy/kE at the requested temperature into fi_lt and chi_lt.
            lambda_ltt = lambda_lt * Sqrt(kfy(temperature, False) / kE(temperature))

            fi_lt = 0.5 * (1 + alphaLT * lambda_ltt + lambda_ltt ^ 2)
            chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

            ' InitialTime drops the kfy factor but keeps chi_lt evaluated at the given
            ' temperature.
            If Not InitialTime Then
                Return (chi_lt * Profile.Wply * kfy(temperature, False) * Profile.fy20 / gamaMfi)
            Else
                Return (chi_lt * Profile.Wply * 1 * Profile.fy20 / gamaMfi)
            End If
        Else
            If Not MajorAxis Then WpCurr = Profile.Wplz Else WpCurr = Profile.Wply

            ' Ambient mode ignores temperature, k1 and k2 and returns the plain plastic resistance
            ' with gamaM0.
            If Not AmbientTemperature Then
                If Not InitialTime Then Return (WpCurr * kfy(temperature, False) * Profile.fy20 / (k1 * k2 * gamaMfi))
                Return (WpCurr * 1 * Profile.fy20 / (k1 * k2 * gamaMfi))
            Else
                Return WpCurr * Profile.fy20 / gamaM0
            End If
        End If
    End Function

    ''' <summary>
    ''' Computes at 20 degrees with InitialTime set, as in the matching MrdClasse12 overload, but on
    ''' elastic moduli.
    ''' </summary>
    Public Function MrdClasse3(ByVal MajorAxis As Boolean, ByVal Mcr As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean, Optional ByVal AmbientTemperature As Boolean = False) As Double
        Return MrdClasse3(MajorAxis, Mcr, k1, k2, LTB, 20, False, True)
    End Function
    ''' <summary>
    ''' Computes at 20 degrees with k1 = k2 = 1, keeping kfy(20) unless AmbientTemperature is set.
    ''' </summary>
    Public Function MrdClasse3(ByVal MajorAxis As Boolean, ByVal Mcr As Double, ByVal LTB As Boolean, Optional ByVal AmbientTemperature As Boolean = False, Optional ByVal InitialTime As Boolean = False) As Double
        Return MrdClasse3(MajorAxis, Mcr, 1, 1, LTB, 20, AmbientTemperature, False)
    End Function
    ''' <summary>
    ''' Same structure as the full MrdClasse12, with Wy/Wz and the class-4 form of kfy. It also
    ''' picks the LTB curve and records LTB_Curve when the setting and class-4 flag allow.
    ''' </summary>
    Public Function MrdClasse3(ByVal MajorAxis As Boolean, ByVal Mcr As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean, ByVal temperature As Double, Optional ByVal AmbientTemperature As Boolean = False, Optional ByVal InitialTime As Boolean = False) As Double
        Dim WpCurr, alphaLT As Double
        If (MajorAxis And Profile.classeMy() = 4) Or (Not MajorAxis And Profile.classeMz() = 4) Then
            mdlGlobal.isClass4 = True
            Me.Profile.Class4_Properties(Profile.SectionClass)
        Else
            mdlGlobal.isClass4 = False
        End If

        If LTB Then
            ' Unlike in Mclasse3, s is taken after Class4_Properties has run in this call.
            s = Profile.Wy / Profile.Wyorig
            If ((My.Settings.HowToCalculateLTB = 1) And isClass4) Then
                'EN 1993-1-1: NOTE 2 Beta=0,75 if Rolled and >> EC3-1-1 corrigendum
                Dim Curve As Boolean = True
                Select Case Curve
                    Case s > 0.9 : alphaLT = 1.25 * Sqrt(235 * MPa_units / Profile.fy20) : LTB_Curve = "L1"
                    Case s > 0.8 : alphaLT = 1.0 * Sqrt(235 * MPa_units / Profile.fy20) : LTB_Curve = "L2"
                    Case Else : alphaLT = 0.75 * Sqrt(235 * MPa_units / Profile.fy20) : LTB_Curve = "L3"
                End Select
            Else
                alphaLT = 0.65 * Sqrt(235 * MPa_units / Profile.fy20)
            End If

            ' factorF is recomputed on every LTB call, so its value depends on considerFactorF at
            ' that moment.
            If LTB And considerFactorF Then CalcFactorF() Else factorF = 1

            lambda_lt = Sqrt(Profile.fy20 * Profile.Wy / Mcr)
            lambda_ltt = lambda_lt * Sqrt(kfy(temperature, isClass4) / kE(temperature))

            If ((My.Settings.HowToCalculateLTB = 1) And isClass4) Then
                'EN 1993-1-1: NOTE 2 Beta=0,75 if Rolled and >> EC3-1-1 corrigendum
                fi_lt = 0.5 * (1 + alphaLT * (lambda_ltt - 0.2) + lambda_ltt ^ 2)
            Else
                fi_lt = 0.5 * (1 + alphaLT * lambda_ltt + lambda_ltt ^ 2)
            End If

            chi_lt = Min(1, 1 / factorF / (fi_lt + Sqrt(fi_lt ^ 2 - lambda_ltt ^ 2)))

            ' InitialTime drops kfy; the ambient case returns a fixed gamaM0 value.
            If Not AmbientTemperature Then
                If Not InitialTime Then
                    Return (chi_lt * Profile.Wy * kfy(temperature, isClass4) * Profile.fy20 / gamaMfi)
                Else
                    Return (chi_lt * Profile.Wy * 1 * Profile.fy20 / gamaMfi)
                End If
            Else
                ' The ambient LTB result is Wy * fy20 / gamaM0 and does not include chi_lt.
                Return Profile.Wy * Profile.fy20 / gamaM0
            End If
        Else

            If Not MajorAxis Then WpCurr = Profile.Wz Else WpCurr = Profile.Wy

            If Not AmbientTemperature Then
                If Not InitialTime Then
                    Return WpCurr * kfy(temperature, isClass4) * Profile.fy20 / (k1 * k2 * gamaMfi)
                Else
                    Return WpCurr * Profile.fy20 / (k1 * k2 * gamaMfi)
                End If
            Else
                Return WpCurr * Profile.fy20 / gamaM0
            End If
        End If
    End Function

    ''' <summary>
    ''' Passes Mcr = 0, which the LTB slenderness formulas divide by.
    ''' </summary>
    Public Function Mrd(ByVal MajorAxis As Boolean, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean, ByVal temperature As Double, Optional ByVal AmbientTemperature As Boolean = False) As Double
        Return Mrd(MajorAxis, 0, k1, k2, LTB, temperature, AmbientTemperature)
    End Function
    ''' <summary>
    ''' Chooses the resistance routine by the class on the bent axis. Classes 3 and 4 go to
    ''' MrdClasse3, classes 1 and 2 to MrdClasse12.
    ''' </summary>
    Public Function Mrd(ByVal MajorAxis As Boolean, ByVal Mcr As Double, ByVal k1 As Double, ByVal k2 As Double, ByVal LTB As Boolean, ByVal temperature As Double, Optional ByVal AmbientTemperature As Boolean = False) As Double
        Dim returnvalue As Double = 0

        If (MajorAxis And Profile.classeMy() = 4) Or (Not MajorAxis And Profile.classeMz() = 4) Then
            mdlGlobal.isClass4 = True
            Me.Profile.Class4_Properties(Profile.SectionClass)
        Else
            mdlGlobal.isClass4 = False
        End If

        ' Ambient mode uses the 5-argument overloads with AmbientTemperature set, giving gamaM0
        ' resistances without LTB reduction outside the LTB branch.
        If AmbientTemperature Then
            If (MajorAxis And Me.Profile.classeMy() >= 3) Or (Not MajorAxis And Me.Profile.classeMz() >= 3) Then
                returnvalue = MrdClasse3(MajorAxis, Mcr, LTB, True, False)
            Else
                returnvalue = MrdClasse12(MajorAxis, Mcr, LTB, True, False)
            End If

        Else
            If (MajorAxis And Me.Profile.classeMy() >= 3) Or (Not MajorAxis And Me.Profile.classeMz() >= 3) Then
                ' At exactly 20 degrees, the 5-argument overload runs with k1 = k2 = 1, so the
                ' supplied k1 and k2 are dropped; any other temperature passes them through.
                If temperature = 20 Then
                    returnvalue = MrdClasse3(MajorAxis, Mcr, LTB, False, False)
                Else
                    returnvalue = MrdClasse3(MajorAxis, Mcr, k1, k2, LTB, temperature, False, False)
                End If
            Else
                If temperature = 20 Then
                    returnvalue = MrdClasse12(MajorAxis, Mcr, LTB, False, False)
                Else
                    returnvalue = MrdClasse12(MajorAxis, Mcr, k1, k2, LTB, temperature, False, False)
                End If
            End If
        End If

        Mrd = returnvalue
    End Function

#End Region
End Class
