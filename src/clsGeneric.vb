Imports System.Math
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Fidesc4.clsSection


Public Class clsGeneric

    ''' <summary>
    ''' A Private Const is fixed at compile time, and only code inside clsGeneric can read it.
    ''' </summary>
    Private Const UserLanguagePreference As String = "en"

    ''' <summary>
    ''' Every factor function here reads this object. ActualTipoAco and selected_steel decide which
    ''' table is used, so set them before calling kfy, kE, tempcrit or the inverse functions.
    ''' Assigning a new object changes every later result.
    ''' </summary>
    Public Profile As New clsSection()
    ''' <summary>
    ''' Ratios to MPa: 1 GPa is 1000 MPa, so 210 × GPa_units gives 210000 MPa.
    ''' </summary>
    Public GPa_units As Integer = 1000
    ''' <summary>
    ''' MPa_units is 1, so a value already in MPa is unchanged when multiplied by it: 235 ×
    ''' MPa_units is 235 MPa. Both ratios are writable Integer fields, not constants. Assigning
    ''' either one changes the factor for every multiplication that reads it afterwards.
    ''' </summary>
    Public MPa_units As Integer = 1

    ''' <summary>
    ''' Identifies how to Evaluate the Critical Temperature of a Profile. Implemented Interpolation and Expressions used for instance,
    ''' in Hot Class3 Profiles with Pl 10.2/3.2
    ''' </summary>
    ''' <remarks></remarks>
    Enum HowToEvaluateCriticalTemperatureEnum
        ''' <summary>
        ''' Interpolation has the value 0 and Expression the value 1. tempcrit and kfy test only for
        ''' Interpolation. Any other value, including an integer outside the enum cast into the
        ''' property, therefore takes the closed-form branch in both.
        ''' </summary>
        Interpolation
        ''' <summary>
        ''' The square brackets make Expression an escaped identifier. Other code still refers to it
        ''' as HowToEvaluateCriticalTemperatureEnum.Expression.
        ''' </summary>
        [Expression]
    End Enum

    ''' <summary>
    ''' UpperFlange is 0, ShearCentre 1 and LowerFlange 2. DevolverValoresMcr keeps a value of this
    ''' type in position_zg.
    ''' </summary>
    Enum PointOfLoadEnum
        UpperFlange
        ShearCentre
        LowerFlange
    End Enum

    ''' <summary>
    ''' EndSpan is 0 and IntermediateSpan is 1, so a field of this type that is never assigned reads
    ''' as EndSpan.
    ''' </summary>
    Enum SpanEnum
        EndSpan
        IntermediateSpan
    End Enum

    ''' <summary>
    ''' Identifies how to Evaluate the Critical Temperature of a Profile. Implemented Interpolation and Expressions used for instance,
    ''' in Hot Class3 Profiles with Pl 10.2/3.2
    ''' </summary>
    ''' <remarks></remarks>
    Property HowToEvaluateCriticalTemperature As HowToEvaluateCriticalTemperatureEnum

    ''' <summary>
    ''' Identifies Shear Lag Parameter
    ''' </summary>
    ''' <remarks></remarks>
    Property u0 As Double

    ''' <summary>
    ''' Identifies the temperature at which the yielding stress in a cross-section
    ''' </summary>
    ''' <remarks></remarks>
    Public tNM, tNM_LTB As Double

    ''' <summary>
    ''' Critical temperature in °C for a given kyth, meant as the inverse of kfy under the same
    ''' inputs. The result depends on Profile.ActualTipoAco, Profile.selected_steel, isClass4,
    ''' My.Settings.HowToCalculateCS, the French annex flag and HowToEvaluateCriticalTemperature.
    ''' All of these must be as they will be when kfy is called.
    ''' </summary>
    Function tempcrit(ByVal kyth As Double, Optional ByVal isClass4 As Boolean = False) As Double

        ' Stainless steel is handled first, and each listed case returns. A grade string or steel
        ' type not listed here leaves this block without returning. It is then evaluated with the
        ' carbon-steel tables further down, so the order of the two blocks matters.
        If Profile.ActualTipoAco <> enumTiposAco.Carbono Then
            ' Class 4 stainless uses one table per grade whatever the fabrication type. It does
            ' not consult My.Settings.HowToCalculateCS, unlike the carbon class 4 branch below.
            If isClass4 Then
                ' selected_steel is compared with the whole Case label strings, so it must carry
                ' the same wording, including the "Grade " prefix. A string that matches none of
                ' them leaves this Select without a Return, and execution continues after the
                ' stainless block.
                Select Case Profile.selected_steel
                    Case "Grade 1.4301"
                        Select Case kyth
                            ' In each grade table here, kyth above 1 gives 20 °C (200 °C for grade
                            ' 1.4003). kyth of 0 or less gives 1200 °C. Rows interpolate linearly
                            ' across 100 °C, except the first, which spans 80 °C. Breakpoints must
                            ' stay in descending order, since Select Case stops at the first
                            ' match.
                            Case Is > 1 : Return 20.0#
                            ' Example: kyth = 0.91 lies between 1 and 0.82. It gives 20 + 80 ×
                            ' (0.91 - 1)/(0.82 - 1) = 20 + 80 × 0.5 = 60 °C. kfy for this grade at
                            ' 60 °C gives 1 - 0.18 × 40/80 = 0.91, so the pair round-trips.
                            Case Is > 0.82 : Return 20 + 80 * (kyth - 1.0) / (0.82 - 1.0)
                            Case Is > 0.68 : Return 100 + 100 * (kyth - 0.82) / (0.68 - 0.82)
                            Case Is > 0.64 : Return 200 + 100 * (kyth - 0.68) / (0.64 - 0.68)
                            ' Example: kyth = 0.62 gives 300 + 100 × (0.62 - 0.64)/(0.6 - 0.64) =
                            ' 350 °C. The class 4 table in kfy gives 0.64 - 0.04 × 0.5 = 0.62 at
                            ' 350 °C.
                            Case Is > 0.6 : Return 300 + 100 * (kyth - 0.64) / (0.6 - 0.64)
                            Case Is > 0.54 : Return 400 + 100 * (kyth - 0.6) / (0.54 - 0.6)
                            Case Is > 0.49 : Return 500 + 100 * (kyth - 0.54) / (0.49 - 0.54)
                            Case Is > 0.4 : Return 600 + 100 * (kyth - 0.49) / (0.4 - 0.49)
                            Case Is > 0.27 : Return 700 + 100 * (kyth - 0.4) / (0.27 - 0.4)
                            Case Is > 0.14 : Return 800 + 100 * (kyth - 0.27) / (0.14 - 0.27)
                            Case Is > 0.06 : Return 900 + 100 * (kyth - 0.14) / (0.06 - 0.14)
                            Case Is > 0.03 : Return 1000 + 100 * (kyth - 0.06) / (0.03 - 0.06)
                            ' kyth exactly 0.03 is not above 0.03, so it lands here with a zero
                            ' offset and gives 1100 °C. That is the value the row above reaches at
                            ' its lower end. kyth = 0.015 gives 1100 + 100 × 0.5 = 1150 °C.
                            Case Is > 0 : Return 1100 + 100 * (kyth - 0.03) / (0 - 0.03)
                            ' Case Else also catches a negative kyth and NaN, because NaN fails
                            ' every Is > test. All of these give 1200 °C, never a value outside
                            ' the table.
                            Case Else : Return 1200.0#
                        End Select

                    Case "Grade 1.4401/1.4404"
                        Select Case kyth
                            Case Is > 1 : Return 20.0#
                            ' Example: kyth = 0.94 gives 20 + 80 × (-0.06)/(-0.12) = 60 °C. This
                            ' matches kfy's class 4 value for this grade, 1 - 0.12 × 40/80 = 0.94.
                            Case Is > 0.88 : Return 20 + 80 * (kyth - 1.0) / (0.88 - 1.0)
                            Case Is > 0.76 : Return 100 + 100 * (kyth - 0.88) / (0.76 - 0.88)
                            Case Is > 0.71 : Return 200 + 100 * (kyth - 0.76) / (0.71 - 0.76)
                            Case Is > 0.66 : Return 300 + 100 * (kyth - 0.71) / (0.66 - 0.71)
                            Case Is > 0.63 : Return 400 + 100 * (kyth - 0.66) / (0.63 - 0.66)
                            Case Is > 0.61 : Return 500 + 100 * (kyth - 0.63) / (0.61 - 0.63)
                            Case Is > 0.51 : Return 600 + 100 * (kyth - 0.61) / (0.51 - 0.61)
                            Case Is > 0.4 : Return 700 + 100 * (kyth - 0.51) / (0.4 - 0.51)
                            Case Is > 0.19 : Return 800 + 100 * (kyth - 0.4) / (0.19 - 0.4)
                            Case Is > 0.1 : Return 900 + 100 * (kyth - 0.19) / (0.1 - 0.19)
                            Case Is > 0.05 : Return 1000 + 100 * (kyth - 0.1) / (0.05 - 0.1)
                            Case Is > 0 : Return 1100 + 100 * (kyth - 0.05) / (0 - 0.05)
                            Case Else : Return 1200.0#
                        End Select

                    Case "Grade 1.4571"
                        Select Case kyth
                            Case Is > 1 : Return 20.0#
                            Case Is > 0.89 : Return 20 + 80 * (kyth - 1.0) / (0.89 - 1.0)
                            Case Is > 0.83 : Return 100 + 100 * (kyth - 0.89) / (0.83 - 0.89)
                            Case Is > 0.77 : Return 200 + 100 * (kyth - 0.83) / (0.77 - 0.83)
                            Case Is > 0.72 : Return 300 + 100 * (kyth - 0.77) / (0.72 - 0.77)
                            Case Is > 0.69 : Return 400 + 100 * (kyth - 0.72) / (0.69 - 0.72)
                            Case Is > 0.66 : Return 500 + 100 * (kyth - 0.69) / (0.66 - 0.69)
                            Case Is > 0.59 : Return 600 + 100 * (kyth - 0.66) / (0.59 - 0.66)
                            ' Example: kyth = 0.545 gives 700 + 100 × (0.545 - 0.59)/(0.5 - 0.59)
                            ' = 750 °C. kfy for this grade at 750 °C returns 0.59 - 0.09 × 0.5 =
                            ' 0.545.
                            Case Is > 0.5 : Return 700 + 100 * (kyth - 0.59) / (0.5 - 0.59)
                            Case Is > 0.28 : Return 800 + 100 * (kyth - 0.5) / (0.28 - 0.5)
                            Case Is > 0.15 : Return 900 + 100 * (kyth - 0.28) / (0.15 - 0.28)
                            Case Is > 0.075 : Return 1000 + 100 * (kyth - 0.15) / (0.075 - 0.15)
                            Case Is > 0 : Return 1100 + 100 * (kyth - 0.075) / (0 - 0.075)
                            Case Else : Return 1200.0#
                        End Select

                    Case "Grade 1.4003"
                        Select Case kyth
                            ' For grade 1.4003 the class 4 strength factor stays 1 up to 200 °C in
                            ' kfy. So this curve begins at 200 °C instead of 20 °C.
                            Case Is > 1 : Return 200.0#
                            ' kyth exactly 1 is not above 1, so it lands in this row with a zero
                            ' offset and gives 200 °C, the hot end of the flat part of kfy. kyth =
                            ' 0.99 gives 200 + 100 × (-0.01)/(-0.02) = 250 °C, and kfy at 250 °C
                            ' gives 1 - 0.02 × 0.5 = 0.99.
                            Case Is > 0.98 : Return 200 + 100 * (kyth - 1.0) / (0.98 - 1.0)
                            Case Is > 0.91 : Return 300 + 100 * (kyth - 0.98) / (0.91 - 0.98)
                            Case Is > 0.8 : Return 400 + 100 * (kyth - 0.91) / (0.8 - 0.91)
                            ' This row covers the steepest fall of this grade's curve, from 0.8
                            ' down to 0.45 across 100 °C. Example: kyth = 0.625 gives 500 + 100 ×
                            ' (-0.175)/(-0.35) = 550 °C, and kfy at 550 °C gives 0.8 - 0.35 × 0.5
                            ' = 0.625.
                            Case Is > 0.45 : Return 500 + 100 * (kyth - 0.8) / (0.45 - 0.8)
                            Case Is > 0.19 : Return 600 + 100 * (kyth - 0.45) / (0.19 - 0.45)
                            Case Is > 0.13 : Return 700 + 100 * (kyth - 0.19) / (0.13 - 0.19)
                            Case Is > 0.1 : Return 800 + 100 * (kyth - 0.13) / (0.1 - 0.13)
                            Case Is > 0.07 : Return 900 + 100 * (kyth - 0.1) / (0.07 - 0.1)
                            Case Is > 0.035 : Return 1000 + 100 * (kyth - 0.07) / (0.035 - 0.07)
                            Case Is > 0 : Return 1100 + 100 * (kyth - 0.035) / (0 - 0.035)
                            Case Else : Return 1200.0#
                        End Select

                    Case "Grade 1.4462"
                        Select Case kyth
                            Case Is > 1 : Return 20.0#
                            ' Example: kyth = 0.465 lies between 0.56 and 0.37. It gives 600 + 100
                            ' × (0.465 - 0.56)/(0.37 - 0.56) = 650 °C, where kfy gives 0.465 for
                            ' this grade.
                            Case Is > 0.91 : Return 20 + 80 * (kyth - 1.0) / (0.91 - 1.0)
                            Case Is > 0.8 : Return 100 + 100 * (kyth - 0.91) / (0.8 - 0.91)
                            Case Is > 0.75 : Return 200 + 100 * (kyth - 0.8) / (0.75 - 0.8)
                            Case Is > 0.72 : Return 300 + 100 * (kyth - 0.75) / (0.72 - 0.75)
                            Case Is > 0.65 : Return 400 + 100 * (kyth - 0.72) / (0.65 - 0.72)
                            Case Is > 0.56 : Return 500 + 100 * (kyth - 0.65) / (0.56 - 0.65)
                            Case Is > 0.37 : Return 600 + 100 * (kyth - 0.56) / (0.37 - 0.56)
                            Case Is > 0.26 : Return 700 + 100 * (kyth - 0.37) / (0.26 - 0.37)
                            Case Is > 0.1 : Return 800 + 100 * (kyth - 0.26) / (0.1 - 0.26)
                            ' Example: kyth = 0.065 gives 900 + 100 × (0.065 - 0.1)/(0.03 - 0.1) =
                            ' 950 °C. kfy for this grade at 950 °C gives 0.1 - 0.07 × 0.5 = 0.065.
                            Case Is > 0.03 : Return 900 + 100 * (kyth - 0.1) / (0.03 - 0.1)
                            Case Is > 0.015 : Return 1000 + 100 * (kyth - 0.03) / (0.015 - 0.03)
                            Case Is > 0 : Return 1100 + 100 * (kyth - 0.015) / (0 - 0.015)
                            Case Else : Return 1200.0#
                        End Select
                End Select
            Else
                ' Non-class 4 stainless dispatches on fabrication type; each helper then
                ' dispatches on the grade.
                Select Case Profile.ActualTipoAco
                    ' Each helper's result is returned here even when the grade is not one it
                    ' lists; the helper then gives 0. So, unlike the class 4 branch, an
                    ' unrecognised grade under these four types never reaches the carbon tables.
                    ' Only a stainless type outside these four drops through. The helpers take
                    ' kyth ByRef, so they receive this function's own ByVal copy, and the caller's
                    ' variable is out of their reach.
                    Case enumTiposAco.Stainless_Cold : Return tempcritSSCold(kyth)
                    Case enumTiposAco.Stainless_Hot1 : Return tempcritSSHot1(kyth)
                    Case enumTiposAco.Stainless_Hot2 : Return tempcritSSHot2(kyth)
                    Case enumTiposAco.Stainless_Sections : Return tempcritSSSections(kyth)
                End Select
            End If
        End If

        ' The class 4 carbon tables apply only when HowToCalculateCS is 0. With any other setting,
        ' a class 4 section gets the same curve as other sections, which can be the closed-form
        ' expression. This test must stay the same as the one in kfy, or tempcrit stops being the
        ' inverse of kfy.
        If isClass4 And My.Settings.HowToCalculateCS = 0 Then
            ' The annex flag is also read at call time. tempcrit and kfy agree only while the flag
            ' keeps the same value across both calls.
            If mdlGlobal.FrenchAnnex = False Then
                ' Each breakpoint equals kfy at the matching temperature: 0.89 at 200 °C, 0.78 at
                ' 300 °C, and so on. Change both tables together. A kyth equal to a breakpoint
                ' falls into the next row down, which gives the same temperature there, so the
                ' curve has no jumps. kyth at or above 1 gives 100 °C.
                Select Case kyth
                    Case Is > 1 : Return 100.0#
                    ' Example: kyth = 0.945 gives 100 + 100 × (-0.055)/(-0.11) = 150 °C. The class
                    ' 4 table in kfy gives 1 - 0.11 × 0.5 = 0.945 at 150 °C.
                    Case Is > 0.89 : Return 100 + 100 * (kyth - 1.0) / (0.89 - 1.0)
                    Case Is > 0.78 : Return 200 + 100 * (kyth - 0.89) / (0.78 - 0.89)
                    Case Is > 0.65 : Return 300 + 100 * (kyth - 0.78) / (0.65 - 0.78)
                    Case Is > 0.53 : Return 400 + 100 * (kyth - 0.65) / (0.53 - 0.65)
                    ' Example: kyth = 0.415 gives 500 + 100 × (0.415 - 0.53)/(0.3 - 0.53) = 550
                    ' °C. That is the temperature kfy's class 4 example turns into 0.415.
                    Case Is > 0.3 : Return 500 + 100 * (kyth - 0.53) / (0.3 - 0.53)
                    Case Is > 0.13 : Return 600 + 100 * (kyth - 0.3) / (0.13 - 0.3)
                    Case Is > 0.07 : Return 700 + 100 * (kyth - 0.13) / (0.07 - 0.13)
                    Case Is > 0.05 : Return 800 + 100 * (kyth - 0.07) / (0.05 - 0.07)
                    Case Is > 0.03 : Return 900 + 100 * (kyth - 0.05) / (0.03 - 0.05)
                    Case Is > 0.02 : Return 1000 + 100 * (kyth - 0.03) / (0.02 - 0.03)
                    ' kyth = 0.01 gives 1100 + 100 × (0.01 - 0.02)/(-0.02) = 1150 °C. kfy's
                    ' matching class 4 row gives 0.02 - 0.02 × 0.5 = 0.01 there. A kyth of 0, a
                    ' negative kyth and NaN all fall to Case Else and give 1200 °C.
                    Case Is > 0 : Return 1100 + 100 * (kyth - 0.02) / (0 - 0.02)
                    Case Else : Return 1200.0#
                End Select
            Else
                ' French annex table. Its breakpoints match the French annex rows of kfy: 0.896 at
                ' 200 °C, 0.793 at 300 °C, and so on.
                Select Case kyth
                    Case Is > 1 : Return 100.0#
                    ' Example: kyth = 0.948 gives 100 + 100 × (-0.052)/(-0.104) = 150 °C. The
                    ' French annex row in kfy gives 1 - 0.104 × 0.5 = 0.948 at 150 °C.
                    Case Is > 0.896 : Return 100 + 100 * (kyth - 1.0) / (0.896 - 1.0)
                    Case Is > 0.793 : Return 200 + 100 * (kyth - 0.896) / (0.793 - 0.896)
                    Case Is > 0.694 : Return 300 + 100 * (kyth - 0.793) / (0.694 - 0.793)
                    Case Is > 0.557 : Return 400 + 100 * (kyth - 0.694) / (0.557 - 0.694)
                    ' Example: kyth = 0.4375 gives 500 + 100 × (-0.1195)/(-0.239) = 550 °C. That
                    ' is the temperature kfy's French annex example turns into 0.4375.
                    Case Is > 0.318 : Return 500 + 100 * (kyth - 0.557) / (0.318 - 0.557)
                    Case Is > 0.15 : Return 600 + 100 * (kyth - 0.318) / (0.15 - 0.318)
                    Case Is > 0.078 : Return 700 + 100 * (kyth - 0.15) / (0.078 - 0.15)
                    Case Is > 0.048 : Return 800 + 100 * (kyth - 0.078) / (0.048 - 0.078)
                    Case Is > 0.032 : Return 900 + 100 * (kyth - 0.048) / (0.032 - 0.048)
                    Case Is > 0.016 : Return 1000 + 100 * (kyth - 0.032) / (0.016 - 0.032)
                    ' kyth = 0.008 gives 1100 + 100 × (0.008 - 0.016)/(-0.016) = 1150 °C. As in
                    ' the other tables, 0, negative values and NaN reach Case Else and give 1200
                    ' °C.
                    Case Is > 0 : Return 1100 + 100 * (kyth - 0.016) / (0 - 0.016)
                    Case Else : Return 1200.0#
                End Select
            End If


        Else
            ' Interpolation is the default. The property is an enum that starts at 0, which is its
            ' first member.
            If HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation Then
                Select Case kyth
                    ' The factor stays 1 up to 400 °C, so any kyth of 1 or more gives 400 °C.
                    Case Is > 1 : Return 400.0#
                    ' Example: kyth = 0.89 gives 400 + 100 × (-0.11)/(-0.22) = 450 °C. kfy's
                    ' interpolation table gives 1 - 0.22 × 0.5 = 0.89 at 450 °C.
                    Case Is > 0.78 : Return 400 + 100 * (kyth - 1.0) / (0.78 - 1.0)
                    ' Example: kyth = 0.625 lies between 0.78 and 0.47 and gives 500 + 100 ×
                    ' (0.625 - 0.78)/(0.47 - 0.78) = 550 °C.
                    Case Is > 0.47 : Return 500 + 100 * (kyth - 0.78) / (0.47 - 0.78)
                    ' Example: kyth = 0.35 gives 600 + 100 × (0.35 - 0.47)/(0.23 - 0.47) = 650 °C.
                    ' kfy at 650 °C gives 0.47 - 0.24 × 0.5 = 0.35.
                    Case Is > 0.23 : Return 600 + 100 * (kyth - 0.47) / (0.23 - 0.47)
                    Case Is > 0.11 : Return 700 + 100 * (kyth - 0.23) / (0.11 - 0.23)
                    Case Is > 0.06 : Return 800 + 100 * (kyth - 0.11) / (0.06 - 0.11)
                    ' Example: kyth = 0.05 is not above 0.06 but is above 0.04. This row gives 900
                    ' + 100 × (0.05 - 0.06)/(0.04 - 0.06) = 950 °C.
                    Case Is > 0.04 : Return 900 + 100 * (kyth - 0.06) / (0.04 - 0.06)
                    Case Is > 0.02 : Return 1000 + 100 * (kyth - 0.04) / (0.02 - 0.04)
                    Case Is > 0 : Return 1100 + 100 * (kyth - 0.02) / (0 - 0.02)
                    ' A kyth of 0, a negative kyth and NaN all fail every Is > test and land here,
                    ' giving 1200 °C.
                    Case Else : Return 1200.0#
                End Select
            Else
                ' Log is System.Math.Log, imported at the top, so it is the natural logarithm. At
                ' kyth = 1 its argument is 1/0.9674 - 1 ≈ 0.0337, and the result is about 349 °C,
                ' the temperature where kfy's cap begins. Above about 1.0087 the argument reaches
                ' zero and then goes negative. Math.Log then returns negative infinity and then
                ' NaN.
                Select Case kyth
                    ' Closed form of the critical temperature. Example: kyth = 0.5 gives 0.5^3.833
                    ' ≈ 0.0702 and 1/(0.9674 × 0.0702) - 1 ≈ 13.73. Then 39.19 × ln 13.73 + 482 ≈
                    ' 585 °C, the same point kfy maps back to 0.5.
                    Case Is >= 0.013 : Return 39.19 * Log(1 / (0.9674 * kyth ^ 3.833) - 1) + 482.0#
                    ' Below 0.013 the linear 1100 to 1200 °C row of the interpolation table is
                    ' used instead. At 0.013 both give about 1135 °C, so the switch leaves no jump
                    ' in the curve.
                    Case Else : Return 1100 + 100 * (kyth - 0.02) / (0 - 0.02)
                End Select
            End If
        End If


    End Function

    ''' <summary>
    ''' Função util para obter os limites de temperatura crítica para cada um dos intervalos
    ''' A partir do valor pretendido de kfy é determinada a temperatura correspondente e verifica-se
    ''' em que parte da "function" está inserido. Devolve então o valor temperatura
    ''' </summary>
    ''' <param name="valor_kfy">Valor desejado kfy</param>
    ''' <param name="isClass4">Classe 4</param>
    ''' <returns>Devolve a temperatura</returns>
    ''' <remarks></remarks>
    Function TemperaturaFuncao_de_kfy(ByVal valor_kfy As Double, Optional ByVal isClass4 As Boolean = False) As Double
        ' Numerical inverse of kfy. It finds the two tabulated temperatures whose factors bracket
        ' valor_kfy, then interpolates linearly between them. It follows whichever curve kfy picks
        ' for the current Profile, settings and isClass4. On piecewise-linear tables the result is
        ' exact; on the closed-form curve it is a straight line between the 100 °C points.
        Dim retorno As Double
        ' Rows run from 1200 °C down to 20 °C because Select Case stops at the first match. This
        ' only works while kfy does not increase with temperature. Each row calls kfy again, so
        ' the current Profile must not change during the call.
        Select Case valor_kfy
            ' The first row returns 0, not 1200. On the tabulated carbon curves kfy(1200) is 0, so
            ' a value of 0 or below gives 0 °C here, while tempcrit gives 1200 °C for it. On the
            ' closed-form curve kfy(1200) is about 0.0085, and any value at or below that also
            ' returns 0.
            Case Is <= kfy(1200, isClass4) : retorno = 0.0#
            ' interpol receives the factor at the cooler end first and the factor at the hotter
            ' end last. The result therefore runs from the cooler temperature to the hotter one.
            ' Example on the default carbon curve: 0.01 is above kfy(1200) = 0 and at most
            ' kfy(1100) = 0.02. It gives 1100 + 100 × (0.01 - 0.02)/(0 - 0.02) = 1150 °C.
            Case Is <= kfy(1100, isClass4) : retorno = interpol(kfy(1100, isClass4), valor_kfy, kfy(1200, isClass4), 1100.0#, 1200.0#)
            Case Is <= kfy(1000, isClass4) : retorno = interpol(kfy(1000, isClass4), valor_kfy, kfy(1100, isClass4), 1000.0#, 1100.0#)
            Case Is <= kfy(900, isClass4) : retorno = interpol(kfy(900, isClass4), valor_kfy, kfy(1000, isClass4), 900.0#, 1000.0#)
            Case Is <= kfy(800, isClass4) : retorno = interpol(kfy(800, isClass4), valor_kfy, kfy(900, isClass4), 800.0#, 900.0#)
            Case Is <= kfy(700, isClass4) : retorno = interpol(kfy(700, isClass4), valor_kfy, kfy(800, isClass4), 700.0#, 800.0#)
            Case Is <= kfy(600, isClass4) : retorno = interpol(kfy(600, isClass4), valor_kfy, kfy(700, isClass4), 600.0#, 700.0#)
            ' Example on the default carbon curve: valor_kfy = 0.625 is not above kfy(500) = 0.78
            ' but is above kfy(600) = 0.47. This row then gives interpol(0.78, 0.625, 0.47, 500,
            ' 600) = 550 °C.
            Case Is <= kfy(500, isClass4) : retorno = interpol(kfy(500, isClass4), valor_kfy, kfy(600, isClass4), 500.0#, 600.0#)
            ' The first-match order also keeps interpol away from a step of zero height. On the
            ' default carbon curve kfy is 1 from 20 to 400 °C. A value of exactly 1 is caught in
            ' this row first, giving interpol(1, 1, 0.78, 400, 500) = 400 °C. The flat rows below,
            ' where both ends would be 1, are never reached.
            Case Is <= kfy(400, isClass4) : retorno = interpol(kfy(400, isClass4), valor_kfy, kfy(500, isClass4), 400.0#, 500.0#)
            Case Is <= kfy(300, isClass4) : retorno = interpol(kfy(300, isClass4), valor_kfy, kfy(400, isClass4), 300.0#, 400.0#)
            Case Is <= kfy(200, isClass4) : retorno = interpol(kfy(200, isClass4), valor_kfy, kfy(300, isClass4), 200.0#, 300.0#)
            Case Is <= kfy(100, isClass4) : retorno = interpol(kfy(100, isClass4), valor_kfy, kfy(200, isClass4), 100.0#, 200.0#)
            ' The 20 to 100 °C step is the only one 80 °C wide rather than 100 °C.
            Case Is <= kfy(20, isClass4) : retorno = interpol(kfy(20, isClass4), valor_kfy, kfy(100, isClass4), 20.0#, 100.0#)
            ' Any value above kfy(20) is taken as 20 °C. A NaN input fails every comparison and
            ' leaves retorno at 0.
            Case Is >= kfy(20, isClass4) : retorno = 20.0#
        End Select
        ' Each Case test calls kfy once, and a matching row calls it twice more inside interpol. A
        ' value caught by the 20 to 100 °C row therefore costs 15 kfy evaluations.
        Return retorno
    End Function

    ''' <summary>
    ''' Função que dá o valor de kfy, para cálculo da N(RD,Fi) de perfis à compressão
    ''' </summary>
    ''' <param name="temperatura">valor de interesse da temperatura</param>
    ''' <param name="isClass4">Sets the check to use factors due to Class 4 sections. At the moment it won't multiply the relative reduction stress factor by Zel^-0.5</param>
    ''' <returns>devolve o valor de kfy</returns>
    ''' <remarks></remarks>
    Public Function kfy(ByVal temperatura As Double, Optional ByVal isClass4 As Boolean = False) As Double
        ' Strength reduction factor at temperatura (°C), chosen by the same inputs as tempcrit.
        ' Tabulated curves are linear across 100 °C steps and give 0 above 1200 °C.
        Dim resultado As Double = 0
        ' This is the same stainless test as in tempcrit. Each class 4 grade table and each
        ' fabrication-type dispatch below must stay paired with its counterpart there, table by
        ' table.
        If Profile.ActualTipoAco <> enumTiposAco.Carbono Then
            ' A listed grade returns from inside its own case. An unlisted one drops out of this
            ' Select and falls through to the carbon tables, the same as in tempcrit.
            If isClass4 Then
                ' profile and Profile name the same field, since Visual Basic identifiers ignore
                ' case. A grade string that matches no Case here leaves resultado at 0 and
                ' continues to the carbon code below.
                Select Case profile.selected_steel
                    Case "Grade 1.4301"
                        Select Case temperatura
                            Case Is > 1200 : resultado = 0
                            Case Is > 1100 : resultado = 0.03 - 0.03 * (temperatura - 1100) / 100
                            Case Is > 1000 : resultado = 0.06 - 0.03 * (temperatura - 1000) / 100
                            Case Is > 900 : resultado = 0.14 - 0.08 * (temperatura - 900) / 100
                            Case Is > 800 : resultado = 0.27 - 0.13 * (temperatura - 800) / 100
                            Case Is > 700 : resultado = 0.4 - 0.13 * (temperatura - 700) / 100
                            Case Is > 600 : resultado = 0.49 - 0.09 * (temperatura - 600) / 100
                            Case Is > 500 : resultado = 0.54 - 0.05 * (temperatura - 500) / 100
                            Case Is > 400 : resultado = 0.6 - 0.06 * (temperatura - 400) / 100
                            ' Example: 350 °C gives 0.64 - 0.04 × 50/100 = 0.62. tempcrit's class
                            ' 4 table for this grade maps that back to 350 °C.
                            Case Is > 300 : resultado = 0.64 - 0.04 * (temperatura - 300) / 100
                            Case Is > 200 : resultado = 0.68 - 0.04 * (temperatura - 200) / 100
                            Case Is > 100 : resultado = 0.82 - 0.14 * (temperatura - 100) / 100
                            ' The 20 to 100 °C row divides by 80, its width. Example: 60 °C gives
                            ' 1 - 0.18 × 40/80 = 0.91.
                            Case Is > 20 : resultado = 1 - 0.18 * (temperatura - 20) / 80
                            ' Is <= 20 also catches negative temperatures. NaN fails every test,
                            ' this one included, so it leaves resultado at 0 and the function
                            ' returns 0.
                            Case Is <= 20 : resultado = 1
                        End Select
                        ' The Return sits inside the grade's case, so a listed grade never reaches
                        ' the carbon gate below.
                        Return resultado

                    Case "Grade 1.4401/1.4404"
                        Select Case temperatura
                            Case Is > 1200 : resultado = 0
                            Case Is > 1100 : resultado = 0.05 - 0.05 * (temperatura - 1100) / 100
                            Case Is > 1000 : resultado = 0.1 - 0.05 * (temperatura - 1000) / 100
                            Case Is > 900 : resultado = 0.19 - 0.09 * (temperatura - 900) / 100
                            ' Example: 850 °C gives 0.4 - 0.21 × 0.5 = 0.295. tempcrit maps 0.295
                            ' back to 800 + 100 × (0.295 - 0.4)/(0.19 - 0.4) = 850 °C.
                            Case Is > 800 : resultado = 0.4 - 0.21 * (temperatura - 800) / 100
                            Case Is > 700 : resultado = 0.51 - 0.11 * (temperatura - 700) / 100
                            Case Is > 600 : resultado = 0.61 - 0.1 * (temperatura - 600) / 100
                            Case Is > 500 : resultado = 0.63 - 0.02 * (temperatura - 500) / 100
                            Case Is > 400 : resultado = 0.66 - 0.03 * (temperatura - 400) / 100
                            Case Is > 300 : resultado = 0.71 - 0.05 * (temperatura - 300) / 100
                            Case Is > 200 : resultado = 0.76 - 0.05 * (temperatura - 200) / 100
                            Case Is > 100 : resultado = 0.88 - 0.12 * (temperatura - 100) / 100
                            Case Is > 20 : resultado = 1 - 0.12 * (temperatura - 20) / 80
                            Case Is <= 20 : resultado = 1
                        End Select
                        Return resultado

                    Case "Grade 1.4571"
                        Select Case temperatura
                            Case Is > 1200 : resultado = 0
                            Case Is > 1100 : resultado = 0.075 - 0.075 * (temperatura - 1100) / 100
                            Case Is > 1000 : resultado = 0.15 - 0.075 * (temperatura - 1000) / 100
                            Case Is > 900 : resultado = 0.28 - 0.13 * (temperatura - 900) / 100
                            Case Is > 800 : resultado = 0.5 - 0.22 * (temperatura - 800) / 100
                            ' Example: 750 °C gives 0.59 - 0.09 × 0.5 = 0.545. tempcrit's table
                            ' for this grade turns that factor back into 750 °C.
                            Case Is > 700 : resultado = 0.59 - 0.09 * (temperatura - 700) / 100
                            Case Is > 600 : resultado = 0.66 - 0.07 * (temperatura - 600) / 100
                            Case Is > 500 : resultado = 0.69 - 0.03 * (temperatura - 500) / 100
                            Case Is > 400 : resultado = 0.72 - 0.03 * (temperatura - 400) / 100
                            Case Is > 300 : resultado = 0.77 - 0.05 * (temperatura - 300) / 100
                            Case Is > 200 : resultado = 0.83 - 0.06 * (temperatura - 200) / 100
                            Case Is > 100 : resultado = 0.89 - 0.06 * (temperatura - 100) / 100
                            Case Is > 20 : resultado = 1 - 0.11 * (temperatura - 20) / 80
                            Case Is <= 20 : resultado = 1
                        End Select
                        Return resultado

                    Case "Grade 1.4003"
                        Select Case temperatura
                            Case Is > 1200 : resultado = 0
                            Case Is > 1100 : resultado = 0.035 - 0.035 * (temperatura - 1100) / 100
                            Case Is > 1000 : resultado = 0.07 - 0.035 * (temperatura - 1000) / 100
                            Case Is > 900 : resultado = 0.1 - 0.03 * (temperatura - 900) / 100
                            Case Is > 800 : resultado = 0.13 - 0.03 * (temperatura - 800) / 100
                            Case Is > 700 : resultado = 0.19 - 0.06 * (temperatura - 700) / 100
                            Case Is > 600 : resultado = 0.45 - 0.26 * (temperatura - 600) / 100
                            ' Example: 550 °C gives 0.8 - 0.35 × 0.5 = 0.625. tempcrit maps that
                            ' back to 550 °C for this grade.
                            Case Is > 500 : resultado = 0.8 - 0.35 * (temperatura - 500) / 100
                            Case Is > 400 : resultado = 0.91 - 0.11 * (temperatura - 400) / 100
                            Case Is > 300 : resultado = 0.98 - 0.07 * (temperatura - 300) / 100
                            ' Example: 250 °C gives 1 - 0.02 × 0.5 = 0.99. At exactly 200 °C this
                            ' row is skipped and the row below gives 1, so the curve has no jump
                            ' where the fall begins.
                            Case Is > 200 : resultado = 1 - 0.02 * (temperatura - 200) / 100
                            ' For grade 1.4003 the factor stays 1 up to 200 °C. The zero slopes
                            ' keep the same row form as the other grades.
                            Case Is > 100 : resultado = 1 - 0 * (temperatura - 100) / 100
                            Case Is > 20 : resultado = 1 - 0 * (temperatura - 100) / 100
                            Case Is <= 20 : resultado = 1
                        End Select
                        Return resultado

                    Case "Grade 1.4462"
                        ' Example at 650 °C: 0.56 - 0.19 × 50/100 = 0.465, which tempcrit maps
                        ' back to 650 °C for this grade.
                        Select Case temperatura
                            Case Is > 1200 : resultado = 0
                            Case Is > 1100 : resultado = 0.015 - 0.015 * (temperatura - 1100) / 100
                            Case Is > 1000 : resultado = 0.03 - 0.015 * (temperatura - 1000) / 100
                            Case Is > 900 : resultado = 0.1 - 0.07 * (temperatura - 900) / 100
                            Case Is > 800 : resultado = 0.26 - 0.16 * (temperatura - 800) / 100
                            Case Is > 700 : resultado = 0.37 - 0.11 * (temperatura - 700) / 100
                            Case Is > 600 : resultado = 0.56 - 0.19 * (temperatura - 600) / 100
                            Case Is > 500 : resultado = 0.65 - 0.09 * (temperatura - 500) / 100
                            Case Is > 400 : resultado = 0.72 - 0.07 * (temperatura - 400) / 100
                            Case Is > 300 : resultado = 0.75 - 0.03 * (temperatura - 300) / 100
                            Case Is > 200 : resultado = 0.8 - 0.05 * (temperatura - 200) / 100
                            Case Is > 100 : resultado = 0.91 - 0.11 * (temperatura - 100) / 100
                            Case Is > 20 : resultado = 1 - 0.09 * (temperatura - 20) / 80
                            Case Is <= 20 : resultado = 1
                        End Select
                        Return resultado

                End Select
            Else
                ' An unrecognised grade under one of these four types gets 0 from its helper at
                ' every temperature, and that 0 is returned here. A stainless type outside the
                ' four drops through to the carbon code, as it does in tempcrit.
                Select Case Profile.ActualTipoAco
                    Case enumTiposAco.Stainless_Cold : Return kfySSCold(temperatura)
                    Case enumTiposAco.Stainless_Hot1 : Return kfySSHot1(temperatura)
                    Case enumTiposAco.Stainless_Hot2 : Return kfySSHot2(temperatura)
                    Case enumTiposAco.Stainless_Sections : Return kfySSSections(temperatura)
                End Select
            End If

        End If

        ' Same gate as in tempcrit, and the two must stay identical. TemperaturaFuncao_de_kfy and
        ' tempcrit both assume they read the same curve as this function.
        If isClass4 And My.Settings.HowToCalculateCS = 0 Then
            If FrenchAnnex = False Then
                ' Example: 550 °C gives 0.53 - 0.23 × 50/100 = 0.415.
                Select Case temperatura
                    Case Is > 1200 : resultado = 0
                    ' Example: 1150 °C gives 0.02 - 0.02 × 0.5 = 0.01. tempcrit's class 4 row maps
                    ' that back to 1150 °C.
                    Case Is > 1100 : resultado = 0.02 - 0.02 * (temperatura - 1100) / 100
                    Case Is > 1000 : resultado = 0.03 - 0.01 * (temperatura - 1000) / 100
                    Case Is > 900 : resultado = 0.05 - 0.02 * (temperatura - 900) / 100
                    Case Is > 800 : resultado = 0.07 - 0.02 * (temperatura - 800) / 100
                    Case Is > 700 : resultado = 0.13 - 0.06 * (temperatura - 700) / 100
                    Case Is > 600 : resultado = 0.3 - 0.17 * (temperatura - 600) / 100
                    Case Is > 500 : resultado = 0.53 - 0.23 * (temperatura - 500) / 100
                    Case Is > 400 : resultado = 0.65 - 0.12 * (temperatura - 400) / 100
                    Case Is > 300 : resultado = 0.78 - 0.13 * (temperatura - 300) / 100
                    Case Is > 200 : resultado = 0.89 - 0.11 * (temperatura - 200) / 100
                    ' Example: 150 °C gives 1 - 0.11 × 0.5 = 0.945. tempcrit's class 4 table turns
                    ' that back into 150 °C.
                    Case Is > 100 : resultado = 1 - 0.11 * (temperatura - 100) / 100
                    ' Is <= 100 also maps negative temperatures to 1. NaN matches no row and
                    ' returns 0.
                    Case Is <= 100 : resultado = 1
                End Select
            Else
                ' French annex rows. Example: 550 °C gives 0.557 - 0.239 × 0.5 = 0.4375.
                Select Case temperatura
                    Case Is > 1200 : resultado = 0
                    Case Is > 1100 : resultado = 0.016 - 0.016 * (temperatura - 1100) / 100
                    Case Is > 1000 : resultado = 0.032 - 0.016 * (temperatura - 1000) / 100
                    Case Is > 900 : resultado = 0.048 - 0.016 * (temperatura - 900) / 100
                    Case Is > 800 : resultado = 0.078 - 0.03 * (temperatura - 800) / 100
                    Case Is > 700 : resultado = 0.15 - 0.072 * (temperatura - 700) / 100
                    Case Is > 600 : resultado = 0.318 - 0.168 * (temperatura - 600) / 100
                    Case Is > 500 : resultado = 0.557 - 0.239 * (temperatura - 500) / 100
                    Case Is > 400 : resultado = 0.694 - 0.137 * (temperatura - 400) / 100
                    Case Is > 300 : resultado = 0.793 - 0.099 * (temperatura - 300) / 100
                    Case Is > 200 : resultado = 0.896 - 0.103 * (temperatura - 200) / 100
                    ' Example: 150 °C gives 1 - 0.104 × 0.5 = 0.948. tempcrit's French annex table
                    ' maps that back to 150 °C.
                    Case Is > 100 : resultado = 1 - 0.104 * (temperatura - 100) / 100
                    Case Is <= 100 : resultado = 1
                End Select
            End If
        Else
            If HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation Then
                ' Example: 550 °C gives 0.78 - 0.31 × 0.5 = 0.625, which tempcrit maps back to 550
                ' °C.
                Select Case temperatura
                    ' Above 1200 °C the factor is 0. At exactly 1200 °C the row below gives 0.02 -
                    ' 0.02 × 1 = 0, so there is no jump at the top of the table.
                    Case Is > 1200 : resultado = 0
                    Case Is > 1100 : resultado = 0.02 - 0.02 * (temperatura - 1100) / 100
                    Case Is > 1000 : resultado = 0.04 - 0.02 * (temperatura - 1000) / 100
                    Case Is > 900 : resultado = 0.06 - 0.02 * (temperatura - 900) / 100
                    Case Is > 800 : resultado = 0.11 - 0.05 * (temperatura - 800) / 100
                    Case Is > 700 : resultado = 0.23 - 0.12 * (temperatura - 700) / 100
                    ' Example: 650 °C gives 0.47 - 0.24 × 0.5 = 0.35. tempcrit turns that back
                    ' into 650 °C.
                    Case Is > 600 : resultado = 0.47 - 0.24 * (temperatura - 600) / 100
                    Case Is > 500 : resultado = 0.78 - 0.31 * (temperatura - 500) / 100
                    Case Is > 400 : resultado = 1 - 0.22 * (temperatura - 400) / 100
                    ' Every temperature at or below 400 °C, negative ones included, gives 1.
                    ' Because of this flat part, a factor of 1 inverts to 400 °C in tempcrit and
                    ' TemperaturaFuncao_de_kfy.
                    Case Is <= 400 : resultado = 1
                End Select


            Else
                ' Closed form of the strength reduction. The exponent is -1/3.833, so this is the
                ' exact inverse of the critical-temperature expression in tempcrit. Example: 585
                ' °C gives (585 - 482)/39.19 = 2.628 and exp(2.628) = 13.85. Then (0.9674 ×
                ' 14.85)^-0.2609 ≈ 0.50, which tempcrit turns back into about 585 °C. The factor
                ' falls towards zero but does not reach it: at 1200 °C it is about 0.0085.
                resultado = (0.9674 * (Math.Exp((temperatura - 482.0) / 39.19) + 1.0)) ^ (-0.26089225150013046)
                ' Below about 349 °C the expression gives slightly more than 1, about 1.009 at 20
                ' °C. The cap keeps the factor at 1 there, as on the tabulated curve.
                If resultado > 1 Then resultado = 1
            End If
        End If

        ' For a NaN temperature the tabulated branches leave resultado at 0. The closed form
        ' carries NaN through Math.Exp instead, and since NaN > 1 is False, the cap leaves it in
        ' place.
        Return resultado

    End Function


    ''' <summary>
    ''' Função util para obter os limites de temperatura crítica para cada um dos intervalos
    ''' A partir do valor pretendido de kE é determinada a temperatura correspondente e verifica-se
    ''' em que parte da "function" está inserido. Devolve então o valor temperatura
    ''' </summary>
    ''' <param name="valor_ke">Valor desejado kE</param>
    ''' <returns>Devolve a temperatura</returns>
    ''' <remarks></remarks>
    Function TemperaturaFuncao_de_kE(ByVal valor_ke As Double) As Double
        ' retorno starts at 0. A NaN valor_ke fails every Case test below and returns 0.
        Dim retorno As Double
        ' Numerical inverse of kE by bracketing, with the same row scheme and the same reliance on
        ' kE not increasing with temperature. For carbon steel kE is 1 at both 20 and 100 °C, so a
        ' value of exactly 1 gives 100 °C.
        Select Case valor_ke
            ' kE(1200) is 0 both for carbon steel and for kESS. A value of 0 or below therefore
            ' returns 0 °C here, not 1200 °C.
            Case Is <= kE(1200) : retorno = 0.0#
            Case Is <= kE(1100) : retorno = interpol(kE(1100), valor_ke, kE(1200), 1100.0#, 1200.0#)
            Case Is <= kE(1000) : retorno = interpol(kE(1000), valor_ke, kE(1100), 1000.0#, 1100.0#)
            Case Is <= kE(900) : retorno = interpol(kE(900), valor_ke, kE(1000), 900.0#, 1000.0#)
            Case Is <= kE(800) : retorno = interpol(kE(800), valor_ke, kE(900), 800.0#, 900.0#)
            Case Is <= kE(700) : retorno = interpol(kE(700), valor_ke, kE(800), 700.0#, 800.0#)
            Case Is <= kE(600) : retorno = interpol(kE(600), valor_ke, kE(700), 600.0#, 700.0#)
            ' Example: 0.455 lies between kE(500) = 0.6 and kE(600) = 0.31. It gives interpol(0.6,
            ' 0.455, 0.31, 500, 600) = 550 °C, the temperature kE's own example turns into 0.455.
            Case Is <= kE(500) : retorno = interpol(kE(500), valor_ke, kE(600), 500.0#, 600.0#)
            Case Is <= kE(400) : retorno = interpol(kE(400), valor_ke, kE(500), 400.0#, 500.0#)
            Case Is <= kE(300) : retorno = interpol(kE(300), valor_ke, kE(400), 300.0#, 400.0#)
            Case Is <= kE(200) : retorno = interpol(kE(200), valor_ke, kE(300), 200.0#, 300.0#)
            Case Is <= kE(100) : retorno = interpol(kE(100), valor_ke, kE(200), 100.0#, 200.0#)
            ' For stainless, kESS gives 1 at 20 °C and 0.96 at 100 °C. A value of exactly 1 is
            ' caught by this row and gives interpol(1, 1, 0.96, 20, 100) = 20 °C, so the 100 °C
            ' answer holds for carbon steel only.
            Case Is <= kE(20) : retorno = interpol(kE(20), valor_ke, kE(100), 20.0#, 100.0#)
            Case Is >= kE(20) : retorno = 20.0#
        End Select
        Return retorno
    End Function


    ''' <summary>
    ''' Função que dá o valor de kE, para controlo da deformação (Slenderness)
    ''' </summary>
    ''' <param name="temperatura">valor de interesse da temperatura</param>
    ''' <returns>devolve o valor de kE</returns>
    ''' <remarks></remarks>
    Public Function kE(ByVal temperatura As Double) As Double
        ' Elastic modulus reduction factor. Any stainless type or grade goes to the single table
        ' in kESS. Carbon steel uses the table below: 1 up to 100 °C, then 0 above 1200 °C.
        Dim resultado As Double = 0
        If Profile.ActualTipoAco <> enumTiposAco.Carbono Then
            Return kESS(temperatura)
        End If
        ' Example: 550 °C gives 0.6 - 0.29 × 0.5 = 0.455. From 800 °C upward each step drops by
        ' 0.0225.
        Select Case temperatura
            Case Is > 1200 : resultado = 0
            ' Example: 1150 °C gives 0.0225 - 0.0225 × 0.5 = 0.01125. At exactly 1200 °C this row
            ' gives 0, matching the row above.
            Case Is > 1100 : resultado = 0.0225 - 0.0225 * (temperatura - 1100) / 100
            Case Is > 1000 : resultado = 0.045 - 0.0225 * (temperatura - 1000) / 100
            Case Is > 900 : resultado = 0.0675 - 0.0225 * (temperatura - 900) / 100
            Case Is > 800 : resultado = 0.09 - 0.0225 * (temperatura - 800) / 100
            Case Is > 700 : resultado = 0.13 - 0.04 * (temperatura - 700) / 100
            Case Is > 600 : resultado = 0.31 - 0.18 * (temperatura - 600) / 100
            Case Is > 500 : resultado = 0.6 - 0.29 * (temperatura - 500) / 100
            ' Example: 450 °C gives 0.7 - 0.1 × 0.5 = 0.65. Every step from 100 to 500 °C falls by
            ' the same 0.1.
            Case Is > 400 : resultado = 0.7 - 0.1 * (temperatura - 400) / 100
            Case Is > 300 : resultado = 0.8 - 0.1 * (temperatura - 300) / 100
            Case Is > 200 : resultado = 0.9 - 0.1 * (temperatura - 200) / 100
            Case Is > 100 : resultado = 1 - 0.1 * (temperatura - 100) / 100
            ' At or below 100 °C, negative values included, the factor is 1. NaN matches no row
            ' and returns 0.
            Case Is <= 100 : resultado = 1
        End Select
        Return resultado
    End Function

    ''' <summary>
    ''' Critical temperature for cold-formed stainless steel. The breakpoints are the kfySSCold
    ''' factors at 1200, 1100, … 100 and 20 °C, to the rounding shown, so this inverts that
    ''' function. Rows run upward in kyth because the first match wins. kyth at or above the 20 °C
    ''' factor, which is above 1, gives 20 °C. An unlisted grade gives 0. kyth is passed ByRef but
    ''' is only read here.
    ''' </summary>
    Public Function tempcritSSCold(ByRef kyth As Double) As Double
        Dim tc As Double = 0

        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case kyth
                ' The rows test with < and run upward from low kyth, the mirror of tempcrit's >
                ' rows. A kyth equal to a breakpoint misses its own row and lands at the
                ' zero-offset end of the next one. For example, kyth = 0.0462 gives 1100 - 0 =
                ' 1100 °C.
                Case Is < 0.0462
                        ' kyth = 0 gives 1200 °C. A negative kyth also lands here and gives more
                        ' than 1200 °C; -0.0462 gives 1300 °C. NaN fails every < test and reaches
                        ' Case Else, giving 20 °C.
                        tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.0462 - 0.000000000000000)
                Case Is < 0.1017
                        tc = 1100 - 100 * (kyth - 0.0462) / (0.1017 - 0.0462)
                Case Is < 0.2206
                        tc = 1000 - 100 * (kyth - 0.1017) / (0.2206 - 0.1017)
                Case Is < 0.3974
                        tc = 900 - 100 * (kyth - 0.2206) / (0.3974 - 0.2206)
                Case Is < 0.5585
                        tc = 800 - 100 * (kyth - 0.3974) / (0.5585 - 0.3974)
                ' Example for 1.4301: kyth = 0.6201 first falls below 0.6818. It gives 700 - 100 ×
                ' (0.6201 - 0.5585)/(0.6818 - 0.5585) ≈ 650 °C, matching kfySSCold at 650 °C.
                Case Is < 0.6818
                        tc = 700 - 100 * (kyth - 0.5585) / (0.6818 - 0.5585)
                Case Is < 0.7363
                        tc = 600 - 100 * (kyth - 0.6818) / (0.7363 - 0.6818)
                Case Is < 0.8072
                        tc = 500 - 100 * (kyth - 0.7363) / (0.8072 - 0.7363)
                Case Is < 0.844
                        tc = 400 - 100 * (kyth - 0.8072) / (0.844 - 0.8072)
                Case Is < 0.8943
                        tc = 300 - 100 * (kyth - 0.844) / (0.8943 - 0.844)
                Case Is < 1.1134
                        ' Example: kyth = 1 gives 200 - 100 × (1 - 0.8943)/(1.1134 - 0.8943) ≈ 152
                        ' °C. The cold-formed factor for this grade is above 1 at any lower
                        ' temperature.
                        tc = 200 - 100 * (kyth - 0.8943) / (1.1134 - 0.8943)
                Case Is < 1.3504
                        ' The last row spans 100 °C down to 20 °C, hence 80 in place of 100.
                        tc = 100 - 80 * (kyth - 1.1134) / (1.3504 - 1.1134)
                    ' NaN also ends here, since it fails every < test.
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case kyth
                    Case Is < 0.0653 : tc = 1200 - 100 * (kyth - 0.0000000000000000#) / (0.0653 - 0.0000000000000000#)
                    Case Is < 0.1395 : tc = 1100 - 100 * (kyth - 0.0653) / (0.1395 - 0.0653)
                    Case Is < 0.2689 : tc = 1000 - 100 * (kyth - 0.1395) / (0.2689 - 0.1395)
                    Case Is < 0.5228 : tc = 900 - 100 * (kyth - 0.2689) / (0.5228 - 0.2689)
                    Case Is < 0.6791 : tc = 800 - 100 * (kyth - 0.5228) / (0.6791 - 0.5228)
                    Case Is < 0.7962 : tc = 700 - 100 * (kyth - 0.6791) / (0.7962 - 0.6791)
                    Case Is < 0.8529 : tc = 600 - 100 * (kyth - 0.7962) / (0.8529 - 0.7962)
                    Case Is < 0.9063 : tc = 500 - 100 * (kyth - 0.8529) / (0.9063 - 0.8529)
                    Case Is < 0.9848 : tc = 400 - 100 * (kyth - 0.9063) / (0.9848 - 0.9063)
                    ' Example: kyth = 1 gives 300 - 100 × (1 - 0.9848)/(1.0387 - 0.9848) ≈ 272 °C
                    ' for this grade.
                    Case Is < 1.0387 : tc = 300 - 100 * (kyth - 0.9848) / (1.0387 - 0.9848)
                    Case Is < 1.1617 : tc = 200 - 100 * (kyth - 1.0387) / (1.1617 - 1.0387)
                    Case Is < 1.29 : tc = 100 - 80 * (kyth - 1.1617) / (1.29 - 1.1617)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4571"
                Select Case kyth
                    Case Is < 0.0945 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.0945 - 0.0000000000000)
                    Case Is < 0.189 : tc = 1100 - 100 * (kyth - 0.0945) / (0.189 - 0.0945)
                    Case Is < 0.3617 : tc = 1000 - 100 * (kyth - 0.189) / (0.3617 - 0.189)
                    Case Is < 0.6243 : tc = 900 - 100 * (kyth - 0.3617) / (0.6243 - 0.3617)
                    Case Is < 0.7631 : tc = 800 - 100 * (kyth - 0.6243) / (0.7631 - 0.6243)
                    Case Is < 0.8569 : tc = 700 - 100 * (kyth - 0.7631) / (0.8569 - 0.7631)
                    Case Is < 0.9089 : tc = 600 - 100 * (kyth - 0.8569) / (0.9089 - 0.8569)
                    Case Is < 0.9576 : tc = 500 - 100 * (kyth - 0.9089) / (0.9576 - 0.9089)
                    ' Example: kyth = 1 gives 400 - 100 × (1 - 0.9576)/(1.0172 - 0.9576) ≈ 329 °C
                    ' for this grade.
                    Case Is < 1.0172 : tc = 400 - 100 * (kyth - 0.9576) / (1.0172 - 0.9576)
                    Case Is < 1.0781 : tc = 300 - 100 * (kyth - 1.0172) / (1.0781 - 1.0172)
                    Case Is < 1.1625 : tc = 200 - 100 * (kyth - 1.0781) / (1.1625 - 1.0781)
                    Case Is < 1.3125 : tc = 100 - 80 * (kyth - 1.1625) / (1.3125 - 1.1625)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4003"
                Select Case kyth
                    Case Is < 0.052541071 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.052541071 - 0.0000000000000)
                    Case Is < 0.105082143 : tc = 1100 - 100 * (kyth - 0.052541071) / (0.105082143 - 0.052541071)
                    Case Is < 0.136089286 : tc = 1000 - 100 * (kyth - 0.105082143) / (0.136089286 - 0.105082143)
                    Case Is < 0.159542857 : tc = 900 - 100 * (kyth - 0.136089286) / (0.159542857 - 0.136089286)
                    Case Is < 0.25785 : tc = 800 - 100 * (kyth - 0.159542857) / (0.25785 - 0.159542857)
                    Case Is < 0.55125 : tc = 700 - 100 * (kyth - 0.25785) / (0.55125 - 0.25785)
                    ' This single row covers factors from about 0.55 to 1.0007. kyth = 1 therefore
                    ' gives 600 - 100 × (1 - 0.55125)/(1.000714286 - 0.55125) ≈ 500 °C for this
                    ' grade.
                    Case Is < 1.000714286 : tc = 600 - 100 * (kyth - 0.55125) / (1.000714286 - 0.55125)
                    Case Is < 1.08805 : tc = 500 - 100 * (kyth - 1.000714286) / (1.08805 - 1.000714286)
                    Case Is < 1.128792857 : tc = 400 - 100 * (kyth - 1.08805) / (1.128792857 - 1.08805)
                    Case Is < 1.153285714 : tc = 300 - 100 * (kyth - 1.128792857) / (1.153285714 - 1.128792857)
                    Case Is < 1.188964286 : tc = 200 - 100 * (kyth - 1.153285714) / (1.188964286 - 1.153285714)
                    Case Is < 1.224642857 : tc = 100 - 80 * (kyth - 1.188964286) / (1.224642857 - 1.188964286)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4462"
                Select Case kyth
                    Case Is < 0.0209 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.0209 - 0.000000000000000)
                    Case Is < 0.0418 : tc = 1100 - 100 * (kyth - 0.0209) / (0.0418 - 0.0209)
                    Case Is < 0.1293 : tc = 1000 - 100 * (kyth - 0.0418) / (0.1293 - 0.0418)
                    Case Is < 0.3169 : tc = 900 - 100 * (kyth - 0.1293) / (0.3169 - 0.1293)
                    Case Is < 0.431 : tc = 800 - 100 * (kyth - 0.3169) / (0.431 - 0.3169)
                    Case Is < 0.6338 : tc = 700 - 100 * (kyth - 0.431) / (0.6338 - 0.431)
                    Case Is < 0.7479 : tc = 600 - 100 * (kyth - 0.6338) / (0.7479 - 0.6338)
                    Case Is < 0.8341 : tc = 500 - 100 * (kyth - 0.7479) / (0.8341 - 0.7479)
                    Case Is < 0.8674 : tc = 400 - 100 * (kyth - 0.8341) / (0.8674 - 0.8341)
                    Case Is < 0.918 : tc = 300 - 100 * (kyth - 0.8674) / (0.918 - 0.8674)
                    ' Example: kyth = 1 gives 200 - 100 × (1 - 0.918)/(1.0391 - 0.918) ≈ 132 °C
                    ' for this grade.
                    Case Is < 1.0391 : tc = 200 - 100 * (kyth - 0.918) / (1.0391 - 0.918)
                    Case Is < 1.1313 : tc = 100 - 80 * (kyth - 1.0391) / (1.1313 - 1.0391)
                    Case Else : tc = 20
                End Select
        End Select

        ' For a listed grade and any kyth of 0 or more, every row gives a value from 20 to 1200
        ' °C. A result of 0 can therefore come only from an unlisted grade.
        Return tc
    End Function

    ''' <summary>
    ''' Same row scheme as tempcritSSCold, inverting kfySSHot1 to the rounding shown. The 1.4003
    ''' rows equal the cold-formed ones, and the 1.4301 rows equal those in tempcritSSHot2. Change
    ''' them together.
    ''' </summary>
    Public Function tempcritSSHot1(ByRef kyth As Double) As Double
        ' tc keeps 0 when the grade matches no Case, so an unlisted grade returns 0, as in
        ' tempcritSSCold.
        Dim tc As Double = 0
        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case kyth
                    ' Example: kyth = 1 gives 200 - 100 × (1 - 0.913066667)/(1.140228571 -
                    ' 0.913066667) ≈ 162 °C for this grade.
                    Case Is < 0.047714286 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.047714286 - 0.000000000000000)
                    Case Is < 0.105333333 : tc = 1100 - 100 * (kyth - 0.047714286) / (0.105333333 - 0.047714286)
                    Case Is < 0.227942857 : tc = 1000 - 100 * (kyth - 0.105333333) / (0.227942857 - 0.105333333)
                    Case Is < 0.4095 : tc = 900 - 100 * (kyth - 0.227942857) / (0.4095 - 0.227942857)
                    Case Is < 0.572838095 : tc = 800 - 100 * (kyth - 0.4095) / (0.572838095 - 0.4095)
                    Case Is < 0.698161905 : tc = 700 - 100 * (kyth - 0.572838095) / (0.698161905 - 0.572838095)
                    Case Is < 0.752619048 : tc = 600 - 100 * (kyth - 0.698161905) / (0.752619048 - 0.698161905)
                    Case Is < 0.824742857 : tc = 500 - 100 * (kyth - 0.752619048) / (0.824742857 - 0.752619048)
                    Case Is < 0.861847619 : tc = 400 - 100 * (kyth - 0.824742857) / (0.861847619 - 0.824742857)
                    Case Is < 0.913066667 : tc = 300 - 100 * (kyth - 0.861847619) / (0.913066667 - 0.861847619)
                    Case Is < 1.140228571 : tc = 200 - 100 * (kyth - 0.913066667) / (1.140228571 - 0.913066667)
                    Case Is < 1.383809524 : tc = 100 - 80 * (kyth - 1.140228571) / (1.383809524 - 1.140228571)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case kyth
                    ' Example: kyth = 1 gives 400 - 100 × (1 - 0.941304545)/(1.025272727 -
                    ' 0.941304545) ≈ 330 °C for this grade.
                    Case Is < 0.068545455 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.068545455 - 0.000000000000000)
                    Case Is < 0.146727273 : tc = 1100 - 100 * (kyth - 0.068545455) / (0.146727273 - 0.068545455)
                    Case Is < 0.282581818 : tc = 1000 - 100 * (kyth - 0.146727273) / (0.282581818 - 0.146727273)
                    Case Is < 0.546681818 : tc = 900 - 100 * (kyth - 0.282581818) / (0.546681818 - 0.282581818)
                    Case Is < 0.7056 : tc = 800 - 100 * (kyth - 0.546681818) / (0.7056 - 0.546681818)
                    Case Is < 0.823663636 : tc = 700 - 100 * (kyth - 0.7056) / (0.823663636 - 0.7056)
                    Case Is < 0.884636364 : tc = 600 - 100 * (kyth - 0.823663636) / (0.884636364 - 0.823663636)
                    Case Is < 0.941304545 : tc = 500 - 100 * (kyth - 0.884636364) / (0.941304545 - 0.884636364)
                    Case Is < 1.025272727 : tc = 400 - 100 * (kyth - 0.941304545) / (1.025272727 - 0.941304545)
                    Case Is < 1.080618182 : tc = 300 - 100 * (kyth - 1.025272727) / (1.080618182 - 1.025272727)
                    Case Is < 1.206509091 : tc = 200 - 100 * (kyth - 1.080618182) / (1.206509091 - 1.080618182)
                    Case Is < 1.338181818 : tc = 100 - 80 * (kyth - 1.206509091) / (1.338181818 - 1.206509091)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4571"
                Select Case kyth
                    Case Is < 0.099 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.099 - 0.0000000000000)
                    Case Is < 0.198 : tc = 1100 - 100 * (kyth - 0.099) / (0.198 - 0.099)
                    Case Is < 0.3788 : tc = 1000 - 100 * (kyth - 0.198) / (0.3788 - 0.198)
                    Case Is < 0.651454545 : tc = 900 - 100 * (kyth - 0.3788) / (0.651454545 - 0.3788)
                    Case Is < 0.792272727 : tc = 800 - 100 * (kyth - 0.651454545) / (0.792272727 - 0.651454545)
                    Case Is < 0.887372727 : tc = 700 - 100 * (kyth - 0.792272727) / (0.887372727 - 0.792272727)
                    ' Example: kyth = 0.914686 gives 600 - 100 × (0.914686 - 0.887373)/(0.942 -
                    ' 0.887373) = 550 °C. kfySSHot1 gives about 0.9147 for this grade at 550 °C.
                    Case Is < 0.942 : tc = 600 - 100 * (kyth - 0.887372727) / (0.942 - 0.887372727)
                    Case Is < 0.9936 : tc = 500 - 100 * (kyth - 0.942) / (0.9936 - 0.942)
                    Case Is < 1.056472727 : tc = 400 - 100 * (kyth - 0.9936) / (1.056472727 - 0.9936)
                    Case Is < 1.119545455 : tc = 300 - 100 * (kyth - 1.056472727) / (1.119545455 - 1.056472727)
                    Case Is < 1.2075 : tc = 200 - 100 * (kyth - 1.119545455) / (1.2075 - 1.119545455)
                    Case Is < 1.363636364 : tc = 100 - 80 * (kyth - 1.2075) / (1.363636364 - 1.2075)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4003"
                Select Case kyth
                    Case Is < 0.052541071 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.052541071 - 0.0000000000000)
                    Case Is < 0.105082143 : tc = 1100 - 100 * (kyth - 0.052541071) / (0.105082143 - 0.052541071)
                    Case Is < 0.136089286 : tc = 1000 - 100 * (kyth - 0.105082143) / (0.136089286 - 0.105082143)
                    Case Is < 0.159542857 : tc = 900 - 100 * (kyth - 0.136089286) / (0.159542857 - 0.136089286)
                    Case Is < 0.25785 : tc = 800 - 100 * (kyth - 0.159542857) / (0.25785 - 0.159542857)
                    Case Is < 0.55125 : tc = 700 - 100 * (kyth - 0.25785) / (0.55125 - 0.25785)
                    ' As in the cold-formed table, this row spans factors from about 0.55 to
                    ' 1.0007, so kyth = 1 gives about 500 °C.
                    Case Is < 1.000714286 : tc = 600 - 100 * (kyth - 0.55125) / (1.000714286 - 0.55125)
                    Case Is < 1.08805 : tc = 500 - 100 * (kyth - 1.000714286) / (1.08805 - 1.000714286)
                    Case Is < 1.128792857 : tc = 400 - 100 * (kyth - 1.08805) / (1.128792857 - 1.08805)
                    Case Is < 1.153285714 : tc = 300 - 100 * (kyth - 1.128792857) / (1.153285714 - 1.128792857)
                    Case Is < 1.188964286 : tc = 200 - 100 * (kyth - 1.153285714) / (1.188964286 - 1.153285714)
                    Case Is < 1.224642857 : tc = 100 - 80 * (kyth - 1.188964286) / (1.224642857 - 1.188964286)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4462"
                Select Case kyth
                    Case Is < 0.021436957 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.021436957 - 0.000000000000000)
                    Case Is < 0.042873913 : tc = 1100 - 100 * (kyth - 0.021436957) / (0.042873913 - 0.021436957)
                    Case Is < 0.132478261 : tc = 1000 - 100 * (kyth - 0.042873913) / (0.132478261 - 0.042873913)
                    Case Is < 0.323995652 : tc = 900 - 100 * (kyth - 0.132478261) / (0.323995652 - 0.132478261)
                    Case Is < 0.440086957 : tc = 800 - 100 * (kyth - 0.323995652) / (0.440086957 - 0.323995652)
                    ' Example: kyth = 0.5 gives 700 - 100 × (0.5 - 0.440086957)/(0.645082609 -
                    ' 0.440086957) ≈ 671 °C.
                    Case Is < 0.645082609 : tc = 700 - 100 * (kyth - 0.440086957) / (0.645082609 - 0.440086957)
                    Case Is < 0.760608696 : tc = 600 - 100 * (kyth - 0.645082609) / (0.760608696 - 0.645082609)
                    Case Is < 0.847826087 : tc = 500 - 100 * (kyth - 0.760608696) / (0.847826087 - 0.760608696)
                    Case Is < 0.88226087 : tc = 400 - 100 * (kyth - 0.847826087) / (0.88226087 - 0.847826087)
                    Case Is < 0.93426087 : tc = 300 - 100 * (kyth - 0.88226087) / (0.93426087 - 0.88226087)
                    Case Is < 1.058521739 : tc = 200 - 100 * (kyth - 0.93426087) / (1.058521739 - 0.93426087)
                    Case Is < 1.152173913 : tc = 100 - 80 * (kyth - 1.058521739) / (1.152173913 - 1.058521739)
                    Case Else : tc = 20
                End Select
        End Select
        Return tc
    End Function

    ''' <summary>
    ''' Inverse of kfySSHot2 to the rounding shown, using the row scheme of tempcritSSCold. An
    ''' unlisted grade gives 0.
    ''' </summary>
    Public Function tempcritSSHot2(ByRef kyth As Double) As Double
        Dim tc As Double = 0

        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case kyth
                    Case Is < 0.047714286 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.047714286 - 0.000000000000000)
                    Case Is < 0.105333333 : tc = 1100 - 100 * (kyth - 0.047714286) / (0.105333333 - 0.047714286)
                    Case Is < 0.227942857 : tc = 1000 - 100 * (kyth - 0.105333333) / (0.227942857 - 0.105333333)
                    Case Is < 0.4095 : tc = 900 - 100 * (kyth - 0.227942857) / (0.4095 - 0.227942857)
                    Case Is < 0.572838095 : tc = 800 - 100 * (kyth - 0.4095) / (0.572838095 - 0.4095)
                    Case Is < 0.698161905 : tc = 700 - 100 * (kyth - 0.572838095) / (0.698161905 - 0.572838095)
                    Case Is < 0.752619048 : tc = 600 - 100 * (kyth - 0.698161905) / (0.752619048 - 0.698161905)
                    Case Is < 0.824742857 : tc = 500 - 100 * (kyth - 0.752619048) / (0.824742857 - 0.752619048)
                    Case Is < 0.861847619 : tc = 400 - 100 * (kyth - 0.824742857) / (0.861847619 - 0.824742857)
                    Case Is < 0.913066667 : tc = 300 - 100 * (kyth - 0.861847619) / (0.913066667 - 0.861847619)
                    Case Is < 1.140228571 : tc = 200 - 100 * (kyth - 0.913066667) / (1.140228571 - 0.913066667)
                    Case Is < 1.383809524 : tc = 100 - 80 * (kyth - 1.140228571) / (1.383809524 - 1.140228571)

                    ' kyth at or above 1.383809524, the 20 °C factor for this grade, gives 20 °C.
                    ' So does NaN.
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case kyth
                    Case Is < 0.0678 : tc = 1200 - 100 * (kyth - 0.0000000000000000#) / (0.0678 - 0.0000000000000000#)
                    Case Is < 0.1451 : tc = 1100 - 100 * (kyth - 0.0678) / (0.1451 - 0.0678)
                    Case Is < 0.2795 : tc = 1000 - 100 * (kyth - 0.1451) / (0.2795 - 0.1451)
                    Case Is < 0.5413 : tc = 900 - 100 * (kyth - 0.2795) / (0.5413 - 0.2795)
                    Case Is < 0.6996 : tc = 800 - 100 * (kyth - 0.5413) / (0.6996 - 0.5413)
                    Case Is < 0.8174 : tc = 700 - 100 * (kyth - 0.6996) / (0.8174 - 0.6996)
                    Case Is < 0.8775 : tc = 600 - 100 * (kyth - 0.8174) / (0.8775 - 0.8174)
                    ' Example for 1.4401/1.4404: kyth = 0.90545 gives 500 - 100 × (0.90545 -
                    ' 0.8775)/(0.9334 - 0.8775) = 450 °C, matching kfySSHot2 at 450 °C.
                    Case Is < 0.9334 : tc = 500 - 100 * (kyth - 0.8775) / (0.9334 - 0.8775)
                    Case Is < 1.0161 : tc = 400 - 100 * (kyth - 0.9334) / (1.0161 - 0.9334)
                    Case Is < 1.0711 : tc = 300 - 100 * (kyth - 1.0161) / (1.0711 - 1.0161)
                    Case Is < 1.1964 : tc = 200 - 100 * (kyth - 1.0711) / (1.1964 - 1.0711)
                    Case Is < 1.3273 : tc = 100 - 80 * (kyth - 1.1964) / (1.3273 - 1.1964)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4571"
                Select Case kyth
                    ' Example: kyth = 1 gives 400 - 100 × (1 - 0.9776)/(1.039 - 0.9776) ≈ 364 °C
                    ' for this grade.
                    Case Is < 0.097 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.097 - 0.0000000000000)
                    Case Is < 0.194 : tc = 1100 - 100 * (kyth - 0.097) / (0.194 - 0.097)
                    Case Is < 0.3712 : tc = 1000 - 100 * (kyth - 0.194) / (0.3712 - 0.194)
                    Case Is < 0.6394 : tc = 900 - 100 * (kyth - 0.3712) / (0.6394 - 0.3712)
                    Case Is < 0.7793 : tc = 800 - 100 * (kyth - 0.6394) / (0.7793 - 0.6394)
                    Case Is < 0.8738 : tc = 700 - 100 * (kyth - 0.7793) / (0.8738 - 0.7793)
                    Case Is < 0.9273 : tc = 600 - 100 * (kyth - 0.8738) / (0.9273 - 0.8738)
                    Case Is < 0.9776 : tc = 500 - 100 * (kyth - 0.9273) / (0.9776 - 0.9273)
                    Case Is < 1.039 : tc = 400 - 100 * (kyth - 0.9776) / (1.039 - 0.9776)
                    Case Is < 1.1011 : tc = 300 - 100 * (kyth - 1.039) / (1.1011 - 1.039)
                    Case Is < 1.1875 : tc = 200 - 100 * (kyth - 1.1011) / (1.1875 - 1.1011)
                    Case Is < 1.3409 : tc = 100 - 80 * (kyth - 1.1875) / (1.3409 - 1.1875)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4003"
                Select Case kyth
                    Case Is < 0.0566 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.0566 - 0.0000000000000)
                    Case Is < 0.1132 : tc = 1100 - 100 * (kyth - 0.0566) / (0.1132 - 0.0566)
                    Case Is < 0.1461 : tc = 1000 - 100 * (kyth - 0.1132) / (0.1461 - 0.1132)
                    Case Is < 0.1704 : tc = 900 - 100 * (kyth - 0.1461) / (0.1704 - 0.1461)
                    Case Is < 0.2765 : tc = 800 - 100 * (kyth - 0.1704) / (0.2765 - 0.1704)
                    Case Is < 0.5877 : tc = 700 - 100 * (kyth - 0.2765) / (0.5877 - 0.2765)
                    ' Example: kyth = 1 gives 600 - 100 × (1 - 0.5877)/(1.0632 - 0.5877) ≈ 513 °C,
                    ' since this row covers factors from 0.5877 to 1.0632.
                    Case Is < 1.0632 : tc = 600 - 100 * (kyth - 0.5877) / (1.0632 - 0.5877)
                    Case Is < 1.1553 : tc = 500 - 100 * (kyth - 1.0632) / (1.1553 - 1.0632)
                    Case Is < 1.1902 : tc = 400 - 100 * (kyth - 1.1553) / (1.1902 - 1.1553)
                    Case Is < 1.2161 : tc = 300 - 100 * (kyth - 1.1902) / (1.2161 - 1.1902)
                    Case Is < 1.256 : tc = 200 - 100 * (kyth - 1.2161) / (1.256 - 1.2161)
                    Case Is < 1.296 : tc = 100 - 80 * (kyth - 1.256) / (1.296 - 1.256)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4462"
                Select Case kyth
                    Case Is < 0.021 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.021 - 0.000000000000000)
                    Case Is < 0.0421 : tc = 1100 - 100 * (kyth - 0.021) / (0.0421 - 0.021)
                    Case Is < 0.1301 : tc = 1000 - 100 * (kyth - 0.0421) / (0.1301 - 0.0421)
                    ' Example: kyth = 0.2245 gives 900 - 100 × (0.2245 - 0.1301)/(0.3188 - 0.1301)
                    ' ≈ 850 °C. kfySSHot2 for this grade gives about 0.2245 at 850 °C.
                    Case Is < 0.3188 : tc = 900 - 100 * (kyth - 0.1301) / (0.3188 - 0.1301)
                    Case Is < 0.4335 : tc = 800 - 100 * (kyth - 0.3188) / (0.4335 - 0.3188)
                    Case Is < 0.6369 : tc = 700 - 100 * (kyth - 0.4335) / (0.6369 - 0.4335)
                    Case Is < 0.7513 : tc = 600 - 100 * (kyth - 0.6369) / (0.7513 - 0.6369)
                    Case Is < 0.8378 : tc = 500 - 100 * (kyth - 0.7513) / (0.8378 - 0.7513)
                    Case Is < 0.8714 : tc = 400 - 100 * (kyth - 0.8378) / (0.8714 - 0.8378)
                    Case Is < 0.9224 : tc = 300 - 100 * (kyth - 0.8714) / (0.9224 - 0.8714)
                    Case Is < 1.0444 : tc = 200 - 100 * (kyth - 0.9224) / (1.0444 - 0.9224)
                    Case Is < 1.137 : tc = 100 - 80 * (kyth - 1.0444) / (1.137 - 1.0444)
                    Case Else : tc = 20
                End Select
        End Select

        Return tc
    End Function

    ''' <summary>
    ''' Inverse of kfySSSections to the rounding shown, using the row scheme of tempcritSSCold. An
    ''' unlisted grade gives 0.
    ''' </summary>
    Public Function tempcritSSSections(ByRef kyth As Double) As Double
        Dim tc As Double = 0

        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case kyth
                    Case Is < 0.049578947 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.049578947 - 0.000000000000000)
                    Case Is < 0.109684211 : tc = 1100 - 100 * (kyth - 0.049578947) / (0.109684211 - 0.049578947)
                    Case Is < 0.2368 : tc = 1000 - 100 * (kyth - 0.109684211) / (0.2368 - 0.109684211)
                    Case Is < 0.424184211 : tc = 900 - 100 * (kyth - 0.2368) / (0.424184211 - 0.2368)
                    Case Is < 0.590210526 : tc = 800 - 100 * (kyth - 0.424184211) / (0.590210526 - 0.424184211)
                    Case Is < 0.717989474 : tc = 700 - 100 * (kyth - 0.590210526) / (0.717989474 - 0.590210526)
                    Case Is < 0.7724 : tc = 600 - 100 * (kyth - 0.717989474) / (0.7724 - 0.717989474)
                    Case Is < 0.846 : tc = 500 - 100 * (kyth - 0.7724) / (0.846 - 0.7724)
                    Case Is < 0.8834 : tc = 400 - 100 * (kyth - 0.846) / (0.8834 - 0.846)
                    Case Is < 0.9358 : tc = 300 - 100 * (kyth - 0.8834) / (0.9358 - 0.8834)
                    ' Example: kyth = 1 gives 200 - 100 × (1 - 0.9358)/(1.172673684 - 0.9358) ≈
                    ' 173 °C for this grade.
                    Case Is < 1.172673684 : tc = 200 - 100 * (kyth - 0.9358) / (1.172673684 - 0.9358)
                    Case Is < 1.424210526 : tc = 100 - 80 * (kyth - 1.172673684) / (1.424210526 - 1.172673684)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case kyth
                    Case Is < 0.07 : tc = 1200 - 100 * (kyth - 0.0000000000000000#) / (0.07 - 0.0000000000000000#)
                    Case Is < 0.15 : tc = 1100 - 100 * (kyth - 0.07) / (0.15 - 0.07)
                    Case Is < 0.2888 : tc = 1000 - 100 * (kyth - 0.15) / (0.2888 - 0.15)
                    ' Example: kyth = 0.5 is below 0.5575 but not below 0.2888. It gives 900 - 100
                    ' × (0.5 - 0.2888)/(0.5575 - 0.2888) ≈ 821 °C.
                    Case Is < 0.5575 : tc = 900 - 100 * (kyth - 0.2888) / (0.5575 - 0.2888)
                    Case Is < 0.7176 : tc = 800 - 100 * (kyth - 0.5575) / (0.7176 - 0.5575)
                    Case Is < 0.8361 : tc = 700 - 100 * (kyth - 0.7176) / (0.8361 - 0.7176)
                    Case Is < 0.899 : tc = 600 - 100 * (kyth - 0.8361) / (0.899 - 0.8361)
                    Case Is < 0.95715 : tc = 500 - 100 * (kyth - 0.899) / (0.95715 - 0.899)
                    Case Is < 1.0436 : tc = 400 - 100 * (kyth - 0.95715) / (1.0436 - 0.95715)
                    Case Is < 1.0996 : tc = 300 - 100 * (kyth - 1.0436) / (1.0996 - 1.0436)
                    Case Is < 1.2268 : tc = 200 - 100 * (kyth - 1.0996) / (1.2268 - 1.0996)
                    Case Is < 1.36 : tc = 100 - 80 * (kyth - 1.2268) / (1.36 - 1.2268)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4571"
                Select Case kyth
                    Case Is < 0.1 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.1 - 0.0000000000000)
                    Case Is < 0.2 : tc = 1100 - 100 * (kyth - 0.1) / (0.2 - 0.1)
                    Case Is < 0.3826 : tc = 1000 - 100 * (kyth - 0.2) / (0.3826 - 0.2)
                    Case Is < 0.6575 : tc = 900 - 100 * (kyth - 0.3826) / (0.6575 - 0.3826)
                    ' Example for 1.4571: kyth = 0.70 gives 800 - 100 × (0.70 - 0.6575)/(0.79875 -
                    ' 0.6575) ≈ 770 °C, matching kfySSSections at 770 °C.
                    Case Is < 0.79875 : tc = 800 - 100 * (kyth - 0.6575) / (0.79875 - 0.6575)
                    Case Is < 0.89415 : tc = 700 - 100 * (kyth - 0.79875) / (0.89415 - 0.79875)
                    Case Is < 0.94935 : tc = 600 - 100 * (kyth - 0.89415) / (0.94935 - 0.89415)
                    Case Is < 1.0016 : tc = 500 - 100 * (kyth - 0.94935) / (1.0016 - 0.94935)
                    Case Is < 1.0652 : tc = 400 - 100 * (kyth - 1.0016) / (1.0652 - 1.0016)
                    Case Is < 1.12875 : tc = 300 - 100 * (kyth - 1.0652) / (1.12875 - 1.0652)
                    Case Is < 1.2175 : tc = 200 - 100 * (kyth - 1.12875) / (1.2175 - 1.12875)
                    Case Is < 1.375 : tc = 100 - 80 * (kyth - 1.2175) / (1.375 - 1.2175)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4003"
                Select Case kyth
                    Case Is < 0.055155769 : tc = 1200 - 100 * (kyth - 0.0000000000000) / (0.055155769 - 0.0000000000000)
                    Case Is < 0.110311538 : tc = 1100 - 100 * (kyth - 0.055155769) / (0.110311538 - 0.055155769)
                    Case Is < 0.142480769 : tc = 1000 - 100 * (kyth - 0.110311538) / (0.142480769 - 0.110311538)
                    Case Is < 0.166515385 : tc = 900 - 100 * (kyth - 0.142480769) / (0.166515385 - 0.142480769)
                    Case Is < 0.269792308 : tc = 800 - 100 * (kyth - 0.166515385) / (0.269792308 - 0.166515385)
                    Case Is < 0.574615385 : tc = 700 - 100 * (kyth - 0.269792308) / (0.574615385 - 0.269792308)
                    Case Is < 1.040769231 : tc = 600 - 100 * (kyth - 0.574615385) / (1.040769231 - 0.574615385)
                    ' Example: kyth = 1.08596 gives 500 - 100 × (1.08596 -
                    ' 1.040769231)/(1.131146154 - 1.040769231) ≈ 450 °C. kfySSSections gives about
                    ' 1.08596 for this grade at 450 °C.
                    Case Is < 1.131146154 : tc = 500 - 100 * (kyth - 1.040769231) / (1.131146154 - 1.040769231)
                    Case Is < 1.168130769 : tc = 400 - 100 * (kyth - 1.131146154) / (1.168130769 - 1.131146154)
                    Case Is < 1.193538462 : tc = 300 - 100 * (kyth - 1.168130769) / (1.193538462 - 1.168130769)
                    Case Is < 1.231961538 : tc = 200 - 100 * (kyth - 1.193538462) / (1.231961538 - 1.193538462)
                    Case Is < 1.270384615 : tc = 100 - 80 * (kyth - 1.231961538) / (1.270384615 - 1.231961538)
                    Case Else : tc = 20
                End Select

            Case "Grade 1.4462"
                Select Case kyth
                    Case Is < 0.021527778 : tc = 1200 - 100 * (kyth - 0.000000000000000) / (0.021527778 - 0.000000000000000)
                    Case Is < 0.043055556 : tc = 1100 - 100 * (kyth - 0.021527778) / (0.043055556 - 0.021527778)
                    Case Is < 0.133 : tc = 1000 - 100 * (kyth - 0.043055556) / (0.133 - 0.043055556)
                    Case Is < 0.325144444 : tc = 900 - 100 * (kyth - 0.133) / (0.325144444 - 0.133)
                    Case Is < 0.441555556 : tc = 800 - 100 * (kyth - 0.325144444) / (0.441555556 - 0.325144444)
                    Case Is < 0.6469 : tc = 700 - 100 * (kyth - 0.441555556) / (0.6469 - 0.441555556)
                    Case Is < 0.762666667 : tc = 600 - 100 * (kyth - 0.6469) / (0.762666667 - 0.6469)
                    Case Is < 0.850044444 : tc = 500 - 100 * (kyth - 0.762666667) / (0.850044444 - 0.762666667)
                    Case Is < 0.884666667 : tc = 400 - 100 * (kyth - 0.850044444) / (0.884666667 - 0.850044444)
                    Case Is < 0.936888889 : tc = 300 - 100 * (kyth - 0.884666667) / (0.936888889 - 0.884666667)
                    ' Example: kyth = 1 gives 200 - 100 × (1 - 0.936888889)/(1.061666667 -
                    ' 0.936888889) ≈ 149 °C for this grade.
                    Case Is < 1.061666667 : tc = 200 - 100 * (kyth - 0.936888889) / (1.061666667 - 0.936888889)
                    Case Is < 1.155555556 : tc = 100 - 80 * (kyth - 1.061666667) / (1.155555556 - 1.061666667)
                    Case Else : tc = 20
                End Select
        End Select

        Return tc
    End Function

    ''' <summary>
    ''' Strength factor for cold-formed stainless steel by grade. In each row the first constant is
    ''' the factor at the upper temperature of the step. The difference to the factor at the lower
    ''' temperature is added in proportion to the distance below that upper end. Near room
    ''' temperature these factors are above 1, unlike the carbon curves. Above 1200 °C the factor is
    ''' 0, and an unlisted grade also gives 0. Inside this body kfy is the local Double, not the
    ''' class function of the same name.
    ''' </summary>
    Public Function kfySSCold(ByRef temperatura As Double) As Double
        Dim kfy As Double = 0
        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    ' Example for 1.4301 at 1150 °C: 0 - (0 - 0.046174) × 50/100 ≈ 0.0231. At
                    ' exactly 1200 °C the offset is 0 and the factor is 0, matching the row above.
                    Case Is > 1100 : kfy = 0.000000000000000 - (0.000000000000000 - 0.0461739130434783) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0461739130434783 - (0.0461739130434783 - 0.101739130434783) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.101739130434783 - (0.101739130434783 - 0.220626086956522) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.220626086956522 - (0.220626086956522 - 0.397369565217391) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.397369565217391 - (0.397369565217391 - 0.558486956521739) * (800 - temperatura) / 100
                    ' Example for 1.4301 at 650 °C: 0.558487 + (0.681783 - 0.558487) × 50/100 ≈
                    ' 0.6201. tempcritSSCold maps this back to about 650 °C.
                    Case Is > 600 : kfy = 0.558486956521739 - (0.558486956521739 - 0.681782608695652) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.681782608695652 - (0.681782608695652 - 0.736278260869565) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.736278260869565 - (0.736278260869565 - 0.807182608695652) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.807182608695652 - (0.807182608695652 - 0.84404347826087) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.84404347826087 - (0.84404347826087 - 0.894286956521739) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.894286956521739 - (0.894286956521739 - 1.11342608695652) * (200 - temperatura) / 100
                    ' The 20 to 100 °C step is 80 °C wide, hence the divisor.
                    Case Is > 20 : kfy = 1.11342608695652 - (1.11342608695652 - 1.3504347826087) * (100 - temperatura) / 80
                    ' Case Else maps 20 °C, every lower or negative temperature, and NaN, which
                    ' fails every > test, to 1.3504.
                    Case Else : kfy = 1.3504347826087
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.0653333333333333) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0653333333333333 - (0.0653333333333333 - 0.1395) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.1395 - (0.1395 - 0.26885) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.26885 - (0.26885 - 0.522791666666667) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.522791666666667 - (0.522791666666667 - 0.6791) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.6791 - (0.6791 - 0.7962) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.7962 - (0.7962 - 0.852916666666667) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.852916666666667 - (0.852916666666667 - 0.9063125) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.9063125 - (0.9063125 - 0.9848) * (400 - temperatura) / 100
                    ' Example for 1.4401/1.4404 at 250 °C: 0.9848 + (1.0387 - 0.9848) × 50/100 ≈
                    ' 1.0118. tempcritSSCold maps that back to 300 - 100 × (1.0118 -
                    ' 0.9848)/(1.0387 - 0.9848) ≈ 250 °C.
                    Case Is > 200 : kfy = 0.9848 - (0.9848 - 1.0387) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.0387 - (1.0387 - 1.1617) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.1617 - (1.1617 - 1.29) * (100 - temperatura) / 80
                    Case Else : kfy = 1.29
                End Select

            Case "Grade 1.4571"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.0945) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0945 - (0.0945 - 0.189) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.189 - (0.189 - 0.3617) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.3617 - (0.3617 - 0.6243) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.6243 - (0.6243 - 0.7631) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.7631 - (0.7631 - 0.8569) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.8569 - (0.8569 - 0.9089) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.9089 - (0.9089 - 0.9576) * (500 - temperatura) / 100
                    ' At exactly 400 °C this row gives 0.9576 with zero offset, the value the row
                    ' above reaches at its lower end. The curve therefore has no jump at each 100
                    ' °C mark.
                    Case Is > 300 : kfy = 0.9576 - (0.9576 - 1.0172) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.0172 - (1.0172 - 1.0781) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.0781 - (1.0781 - 1.1625) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.1625 - (1.1625 - 1.3125) * (100 - temperatura) / 80
                    Case Else : kfy = 1.3125
                End Select

            Case "Grade 1.4003"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.052541071) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.052541071 - (0.052541071 - 0.105082143) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.105082143 - (0.105082143 - 0.136089286) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.136089286 - (0.136089286 - 0.159542857) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.159542857 - (0.159542857 - 0.25785) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.25785 - (0.25785 - 0.55125) * (700 - temperatura) / 100
                    ' Example for 1.4003 at 550 °C: 0.55125 + (1.000714 - 0.55125) × 0.5 ≈ 0.776.
                    ' That is the middle of this grade's steepest step.
                    Case Is > 500 : kfy = 0.55125 - (0.55125 - 1.000714286) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 1.000714286 - (1.000714286 - 1.08805) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 1.08805 - (1.08805 - 1.128792857) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.128792857 - (1.128792857 - 1.153285714) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.153285714 - (1.153285714 - 1.188964286) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.188964286 - (1.188964286 - 1.224642857) * (100 - temperatura) / 80
                    Case Else : kfy = 1.224642857
                End Select

            Case "Grade 1.4462"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.0209) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0209 - (0.0209 - 0.0418) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.0418 - (0.0418 - 0.1293) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.1293 - (0.1293 - 0.3169) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.3169 - (0.3169 - 0.431) * (800 - temperatura) / 100
                    ' Example for 1.4462 at 650 °C: 0.431 + (0.6338 - 0.431) × 0.5 = 0.5324.
                    ' tempcritSSCold maps that back to 650 °C.
                    Case Is > 600 : kfy = 0.431 - (0.431 - 0.6338) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.6338 - (0.6338 - 0.7479) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.7479 - (0.7479 - 0.8341) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.8341 - (0.8341 - 0.8674) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.8674 - (0.8674 - 0.918) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.918 - (0.918 - 1.0391) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.0391 - (1.0391 - 1.1313) * (100 - temperatura) / 80
                    Case Else : kfy = 1.1313
                End Select
        End Select

        Return kfy
    End Function

    ''' <summary>
    ''' Strength factor for hot-rolled stainless, first set, in the row form of kfySSCold. The
    ''' 1.4301 rows equal those in kfySSHot2, and the 1.4003 rows equal those in kfySSCold. Keep
    ''' them in step with each other and with tempcritSSHot1.
    ''' </summary>
    Public Function kfySSHot1(ByRef temperatura As Double) As Double
        ' As in kfySSCold, the local kfy starts at 0 and hides the class function of the same name
        ' inside this body. An unlisted grade therefore returns 0 at every temperature.
        Dim kfy As Double = 0

        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    ' Example for 1.4301 at 1150 °C: 0.047714 × 50/100 ≈ 0.0239.
                    Case Is > 1100 : kfy = 0 - (0 - 0.0477142857142857) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0477142857142857 - (0.0477142857142857 - 0.105333333333333) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.105333333333333 - (0.105333333333333 - 0.227942857142857) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.227942857142857 - (0.227942857142857 - 0.4095) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.4095 - (0.4095 - 0.572838095238095) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.572838095238095 - (0.572838095238095 - 0.698161904761905) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.698161904761905 - (0.698161904761905 - 0.752619047619048) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.752619047619048 - (0.752619047619048 - 0.824742857142857) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.824742857142857 - (0.824742857142857 - 0.861847619047619) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.861847619047619 - (0.861847619047619 - 0.913066666666667) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.913066666666667 - (0.913066666666667 - 1.14022857142857) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.14022857142857 - (1.14022857142857 - 1.38380952380952) * (100 - temperatura) / 80
                    Case Else : kfy = 1.38380952380952
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.068545455) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.068545455 - (0.068545455 - 0.146727273) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.146727273 - (0.146727273 - 0.282581818) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.282581818 - (0.282581818 - 0.546681818) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.546681818 - (0.546681818 - 0.7056) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.7056 - (0.7056 - 0.823663636) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.823663636 - (0.823663636 - 0.884636364) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.884636364 - (0.884636364 - 0.941304545) * (500 - temperatura) / 100
                    ' Example for 1.4401/1.4404 at 350 °C: 0.941305 + (1.025273 - 0.941305) × 0.5
                    ' ≈ 0.9833.
                    Case Is > 300 : kfy = 0.941304545 - (0.941304545 - 1.025272727) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.025272727 - (1.025272727 - 1.080618182) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.080618182 - (1.080618182 - 1.206509091) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.206509091 - (1.206509091 - 1.338181818) * (100 - temperatura) / 80
                    Case Else : kfy = 1.338181818
                End Select

            Case "Grade 1.4571"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.099) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.099 - (0.099 - 0.198) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.198 - (0.198 - 0.3788) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.3788 - (0.3788 - 0.651454545) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.651454545 - (0.651454545 - 0.792272727) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.792272727 - (0.792272727 - 0.887372727) * (700 - temperatura) / 100
                    ' Example for 1.4571 at 550 °C: 0.887373 + (0.942 - 0.887373) × 0.5 ≈ 0.9147.
                    ' tempcritSSHot1 maps that back to 550 °C.
                    Case Is > 500 : kfy = 0.887372727 - (0.887372727 - 0.942) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.942 - (0.942 - 0.9936) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.9936 - (0.9936 - 1.056472727) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.056472727 - (1.056472727 - 1.119545455) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.119545455 - (1.119545455 - 1.2075) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.2075 - (1.2075 - 1.363636364) * (100 - temperatura) / 80

                    ' 20 °C and below, negative values and NaN all give 1.363636364 here.
                    Case Else : kfy = 1.363636364
                End Select

            Case "Grade 1.4003"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.052541071) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.052541071 - (0.052541071 - 0.105082143) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.105082143 - (0.105082143 - 0.136089286) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.136089286 - (0.136089286 - 0.159542857) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.159542857 - (0.159542857 - 0.25785) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.25785 - (0.25785 - 0.55125) * (700 - temperatura) / 100
                    ' These rows equal kfySSCold's 1.4003 rows, so 550 °C gives about 0.776 here
                    ' too.
                    Case Is > 500 : kfy = 0.55125 - (0.55125 - 1.000714286) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 1.000714286 - (1.000714286 - 1.08805) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 1.08805 - (1.08805 - 1.128792857) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.128792857 - (1.128792857 - 1.153285714) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.153285714 - (1.153285714 - 1.188964286) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.188964286 - (1.188964286 - 1.224642857) * (100 - temperatura) / 80

                    Case Else : kfy = 1.224642857
                End Select

            Case "Grade 1.4462"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.021436957) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.021436957 - (0.021436957 - 0.042873913) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.042873913 - (0.042873913 - 0.132478261) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.132478261 - (0.132478261 - 0.323995652) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.323995652 - (0.323995652 - 0.440086957) * (800 - temperatura) / 100
                    ' Example for 1.4462 at 671 °C: 0.440087 + (0.645083 - 0.440087) × 29/100 ≈
                    ' 0.4995. That is close to the kyth of 0.5, which tempcritSSHot1 maps to about
                    ' 671 °C.
                    Case Is > 600 : kfy = 0.440086957 - (0.440086957 - 0.645082609) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.645082609 - (0.645082609 - 0.760608696) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.760608696 - (0.760608696 - 0.847826087) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.847826087 - (0.847826087 - 0.88226087) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.88226087 - (0.88226087 - 0.93426087) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.93426087 - (0.93426087 - 1.058521739) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.058521739 - (1.058521739 - 1.152173913) * (100 - temperatura) / 80
                    Case Else : kfy = 1.152173913
                End Select
        End Select
        Return kfy
    End Function

    ''' <summary>
    ''' Strength factor for hot-rolled stainless, second set, in the row form of kfySSCold.
    ''' tempcritSSHot2 holds the matching breakpoints.
    ''' </summary>
    Public Function kfySSHot2(ByRef temperatura As Double) As Double
        ' The local kfy starts at 0, so an unlisted grade returns 0 at every temperature.
        Dim kfy As Double = 0

        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.0477142857142857) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0477142857142857 - (0.0477142857142857 - 0.105333333333333) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.105333333333333 - (0.105333333333333 - 0.227942857142857) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.227942857142857 - (0.227942857142857 - 0.4095) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.4095 - (0.4095 - 0.572838095238095) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.572838095238095 - (0.572838095238095 - 0.698161904761905) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.698161904761905 - (0.698161904761905 - 0.752619047619048) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.752619047619048 - (0.752619047619048 - 0.824742857142857) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.824742857142857 - (0.824742857142857 - 0.861847619047619) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.861847619047619 - (0.861847619047619 - 0.913066666666667) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.913066666666667 - (0.913066666666667 - 1.14022857142857) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.14022857142857 - (1.14022857142857 - 1.38380952380952) * (100 - temperatura) / 80
                    Case Else : kfy = 1.38380952380952
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    ' Example for 1.4401/1.4404 at 1150 °C: 0.0678 × 0.5 = 0.0339.
                    Case Is > 1100 : kfy = 0 - (0 - 0.0678) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0678 - (0.0678 - 0.1451) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.1451 - (0.1451 - 0.2795) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.2795 - (0.2795 - 0.5413) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.5413 - (0.5413 - 0.6996) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.6996 - (0.6996 - 0.8174) * (700 - temperatura) / 100
                    ' Example for 1.4401/1.4404 at 450 °C: 0.8775 + (0.9334 - 0.8775) × 50/100 ≈
                    ' 0.9055.
                    Case Is > 500 : kfy = 0.8174 - (0.8174 - 0.8775) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.8775 - (0.8775 - 0.9334) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.9334 - (0.9334 - 1.0161) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.0161 - (1.0161 - 1.0711) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.0711 - (1.0711 - 1.1964) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.1964 - (1.1964 - 1.3273) * (100 - temperatura) / 80
                    Case Else : kfy = 1.3273
                End Select

            Case "Grade 1.4571"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.097) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.097 - (0.097 - 0.194) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.194 - (0.194 - 0.3712) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.3712 - (0.3712 - 0.6394) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.6394 - (0.6394 - 0.7793) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.7793 - (0.7793 - 0.8738) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.8738 - (0.8738 - 0.9273) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.9273 - (0.9273 - 0.9776) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.9776 - (0.9776 - 1.039) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.039 - (1.039 - 1.1011) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.1011 - (1.1011 - 1.1875) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.1875 - (1.1875 - 1.3409) * (100 - temperatura) / 80
                    Case Else : kfy = 1.3409
                End Select

            Case "Grade 1.4003"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.05662) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.05662 - (0.05662 - 0.11324) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.11324 - (0.11324 - 0.14606) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.14606 - (0.14606 - 0.17042) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.17042 - (0.17042 - 0.27648) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.27648 - (0.27648 - 0.5877) * (700 - temperatura) / 100
                    ' Example for 1.4003 at 550 °C: 0.5877 + (1.0632 - 0.5877) × 0.5 ≈ 0.8255.
                    Case Is > 500 : kfy = 0.5877 - (0.5877 - 1.0632) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 1.0632 - (1.0632 - 1.15528) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 1.15528 - (1.15528 - 1.19016) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.19016 - (1.19016 - 1.21608) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.21608 - (1.21608 - 1.25604) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.25604 - (1.25604 - 1.296) * (100 - temperatura) / 80
                    Case Else : kfy = 1.296
                End Select

            Case "Grade 1.4462"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.0210282608695652) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0210282608695652 - (0.0210282608695652 - 0.0420565217391304) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.0420565217391304 - (0.0420565217391304 - 0.130130434782609) * (1000 - temperatura) / 100
                    ' Example for 1.4462 at 850 °C: 0.130130 + (0.318826 - 0.130130) × 0.5 ≈
                    ' 0.2245. tempcritSSHot2 maps that back to about 850 °C.
                    Case Is > 800 : kfy = 0.130130434782609 - (0.130130434782609 - 0.318826086956522) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.318826086956522 - (0.318826086956522 - 0.433478260869565) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.433478260869565 - (0.433478260869565 - 0.636904347826087) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.636904347826087 - (0.636904347826087 - 0.751347826086956) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.751347826086956 - (0.751347826086956 - 0.83784347826087) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.83784347826087 - (0.83784347826087 - 0.871434782608696) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.871434782608696 - (0.871434782608696 - 0.922434782608696) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.922434782608696 - (0.922434782608696 - 1.04436956521739) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.04436956521739 - (1.04436956521739 - 1.13695652173913) * (100 - temperatura) / 80
                    ' 20 °C and below, negative values and NaN all give 1.13695652173913 here.
                    Case Else : kfy = 1.13695652173913
                End Select
        End Select

        Return kfy
    End Function

    ''' <summary>
    ''' Strength factor for stainless sections, in the row form of kfySSCold. tempcritSSSections
    ''' holds the matching breakpoints.
    ''' </summary>
    Public Function kfySSSections(ByRef temperatura As Double) As Double
        ' The local kfy starts at 0, so an unlisted grade returns 0 at every temperature, as in
        ' the other three helpers.
        Dim kfy As Double = 0

        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    ' Example for 1.4301 at 1150 °C: 0.049579 × 0.5 ≈ 0.0248.
                    Case Is > 1100 : kfy = 0 - (0 - 0.0495789473684211) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0495789473684211 - (0.0495789473684211 - 0.109684210526316) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.109684210526316 - (0.109684210526316 - 0.2368) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.2368 - (0.2368 - 0.424184210526316) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.424184210526316 - (0.424184210526316 - 0.59021052631579) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.59021052631579 - (0.59021052631579 - 0.717989473684211) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.717989473684211 - (0.717989473684211 - 0.7724) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.7724 - (0.7724 - 0.846) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.846 - (0.846 - 0.8834) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.8834 - (0.8834 - 0.9358) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.9358 - (0.9358 - 1.17267368421053) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.17267368421053 - (1.17267368421053 - 1.42421052631579) * (100 - temperatura) / 80
                    Case Else : kfy = 1.42421052631579
                End Select

            Case "Grade 1.4401/1.4404"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.07) * (1200 - temperatura) / 100
                    ' Example for 1.4401/1.4404 at 1050 °C: 0.07 + (0.15 - 0.07) × 0.5 = 0.11.
                    Case Is > 1000 : kfy = 0.07 - (0.07 - 0.15) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.15 - (0.15 - 0.2888) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.2888 - (0.2888 - 0.5575) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.5575 - (0.5575 - 0.7176) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.7176 - (0.7176 - 0.8361) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.8361 - (0.8361 - 0.899) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.899 - (0.899 - 0.95715) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.95715 - (0.95715 - 1.0436) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.0436 - (1.0436 - 1.0996) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.0996 - (1.0996 - 1.2268) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.2268 - (1.2268 - 1.36) * (100 - temperatura) / 80
                    Case Else : kfy = 1.36
                End Select

            Case "Grade 1.4571"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.1) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.1 - (0.1 - 0.2) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.2 - (0.2 - 0.3826) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.3826 - (0.3826 - 0.6575) * (900 - temperatura) / 100
                    ' Example for 1.4571 at 770 °C: 0.6575 + (0.79875 - 0.6575) × 30/100 ≈ 0.6999.
                    ' tempcritSSSections turns that factor back into about 770 °C.
                    Case Is > 700 : kfy = 0.6575 - (0.6575 - 0.79875) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.79875 - (0.79875 - 0.89415) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.89415 - (0.89415 - 0.94935) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.94935 - (0.94935 - 1.0016) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 1.0016 - (1.0016 - 1.0652) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.0652 - (1.0652 - 1.12875) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.12875 - (1.12875 - 1.2175) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.2175 - (1.2175 - 1.375) * (100 - temperatura) / 80
                    Case Else : kfy = 1.375
                End Select

            Case "Grade 1.4003"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.0551557692307692) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0551557692307692 - (0.0551557692307692 - 0.110311538461538) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.110311538461538 - (0.110311538461538 - 0.142480769230769) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.142480769230769 - (0.142480769230769 - 0.166515384615385) * (900 - temperatura) / 100
                    Case Is > 700 : kfy = 0.166515384615385 - (0.166515384615385 - 0.269792307692308) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.269792307692308 - (0.269792307692308 - 0.574615384615385) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.574615384615385 - (0.574615384615385 - 1.04076923076923) * (600 - temperatura) / 100
                    ' Example for 1.4003 at 450 °C: 1.040769 + (1.131146 - 1.040769) × 0.5 ≈
                    ' 1.0860. tempcritSSSections maps that back to about 450 °C.
                    Case Is > 400 : kfy = 1.04076923076923 - (1.04076923076923 - 1.13114615384615) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 1.13114615384615 - (1.13114615384615 - 1.16813076923077) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 1.16813076923077 - (1.16813076923077 - 1.19353846153846) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 1.19353846153846 - (1.19353846153846 - 1.23196153846154) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.23196153846154 - (1.23196153846154 - 1.27038461538462) * (100 - temperatura) / 80
                    Case Else : kfy = 1.27038461538462
                End Select

            Case "Grade 1.4462"
                Select Case temperatura
                    Case Is > 1200 : kfy = 0
                    Case Is > 1100 : kfy = 0 - (0 - 0.0215277777777778) * (1200 - temperatura) / 100
                    Case Is > 1000 : kfy = 0.0215277777777778 - (0.0215277777777778 - 0.0430555555555556) * (1100 - temperatura) / 100
                    Case Is > 900 : kfy = 0.0430555555555556 - (0.0430555555555556 - 0.133) * (1000 - temperatura) / 100
                    Case Is > 800 : kfy = 0.133 - (0.133 - 0.325144444444444) * (900 - temperatura) / 100
                    ' Example for 1.4462 at 750 °C: 0.325144 + (0.441556 - 0.325144) × 0.5 ≈
                    ' 0.3834.
                    Case Is > 700 : kfy = 0.325144444444444 - (0.325144444444444 - 0.441555555555556) * (800 - temperatura) / 100
                    Case Is > 600 : kfy = 0.441555555555556 - (0.441555555555556 - 0.6469) * (700 - temperatura) / 100
                    Case Is > 500 : kfy = 0.6469 - (0.6469 - 0.762666666666667) * (600 - temperatura) / 100
                    Case Is > 400 : kfy = 0.762666666666667 - (0.762666666666667 - 0.850044444444444) * (500 - temperatura) / 100
                    Case Is > 300 : kfy = 0.850044444444444 - (0.850044444444444 - 0.884666666666667) * (400 - temperatura) / 100
                    Case Is > 200 : kfy = 0.884666666666667 - (0.884666666666667 - 0.936888888888889) * (300 - temperatura) / 100
                    Case Is > 100 : kfy = 0.936888888888889 - (0.936888888888889 - 1.06166666666667) * (200 - temperatura) / 100
                    Case Is > 20 : kfy = 1.06166666666667 - (1.06166666666667 - 1.15555555555556) * (100 - temperatura) / 80
                    Case Else : kfy = 1.15555555555556
                End Select
        End Select

        Return kfy
    End Function


    ''' <summary>
    ''' Elastic modulus factor for every stainless grade and fabrication type, since it ignores
    ''' Profile.selected_steel. Each row is the slope times the distance from the upper end of the
    ''' step, plus the factor there. Example: 650 °C gives 0.05 × (650 - 700)/(-100) + 0.71 = 0.735.
    ''' temperatura is ByRef but only read.
    ''' </summary>
    Function kESS(ByRef temperatura As Double) As Double
        ' No Profile field is read here, so the result depends on temperatura alone. Changing the
        ' grade or fabrication type leaves kE unchanged for stainless.
        Select Case temperatura
            Case Is > 1200 : Return 0.0
            ' Example: 1150 °C gives 0.1 × (-50)/(-100) + 0 = 0.05. At exactly 1200 °C the same
            ' row gives 0.
            Case Is > 1100 : Return (0.1 - 0.0) * (temperatura - 1200) / (-100) + 0.0
            Case Is > 1000 : Return (0.2 - 0.1) * (temperatura - 1100) / (-100) + 0.1
            Case Is > 900 : Return (0.45 - 0.2) * (temperatura - 1000) / (-100) + 0.2
            Case Is > 800 : Return (0.63 - 0.45) * (temperatura - 900) / (-100) + 0.45
            Case Is > 700 : Return (0.71 - 0.63) * (temperatura - 800) / (-100) + 0.63
            Case Is > 600 : Return (0.76 - 0.71) * (temperatura - 700) / (-100) + 0.71
            Case Is > 500 : Return (0.8 - 0.76) * (temperatura - 600) / (-100) + 0.76
            Case Is > 400 : Return (0.84 - 0.8) * (temperatura - 500) / (-100) + 0.8
            Case Is > 300 : Return (0.88 - 0.84) * (temperatura - 400) / (-100) + 0.84
            Case Is > 200 : Return (0.92 - 0.88) * (temperatura - 300) / (-100) + 0.88
            Case Is > 100 : Return (0.96 - 0.92) * (temperatura - 200) / (-100) + 0.92
            ' The 20 to 100 °C step is 80 °C wide, hence -80.
            Case Is > 20 : Return (1.0 - 0.96) * (temperatura - 100) / (-80) + 0.96
            ' Case Else gives 1 for 20 °C and below, for negative values, and for NaN, which fails
            ' every > test.
            Case Else : Return 1.0
        End Select
    End Function

    ''' <summary>
    ''' Linear interpolation mapping a from the interval a1..a2 onto b1..b2. a need not lie inside,
    ''' and a2 may be below a1. Example: interpol(0.78, 0.625, 0.47, 500, 600) = 500 + 100 ×
    ''' (-0.155)/(-0.31) = 550. With a1 equal to a2, the Double division gives infinity or NaN
    ''' instead of raising an error.
    ''' </summary>
    Function interpol(ByVal a1 As Double, ByVal a As Double, ByVal a2 As Double, ByVal b1 As Double, ByVal b2 As Double) As Double
        ' An a outside a1..a2 is extrapolated: interpol(0.78, 0.9, 0.47, 500, 600) = 500 + 100 ×
        ' 0.12/(-0.31) ≈ 461. TemperaturaFuncao_de_kfy and TemperaturaFuncao_de_kE pass only
        ' values their Case tests have already bracketed, so their results stay inside the step.
        Return b1 + (b2 - b1) * (a - a1) / (a2 - a1)
    End Function

    ''' <summary>
    ''' NumCasasDecimais defaults to 1, so FormatarNum(3.14159) uses "##0.0" and gives 3.1.
    ''' </summary>
    Function FormatarNum(ByVal num As Object, Optional ByVal NumCasasDecimais As Integer = 1) As String
        Dim stFmt As String = ""
        ' The number of decimals always shown. The trailing 0 placeholder forces digits up to its
        ' position, so 2 selects "##0.#0": 3.14159 prints as 3.14 and 1.5 as 1.50. Any count
        ' outside 1 to 5 gives no decimals. The 0 before the point keeps a leading zero, as in
        ' 0.5.
        Select Case NumCasasDecimais
            ' Example: with 5, 3.14159 prints as 3.14159 and 1.5 as 1.50000.
            Case 5 : stFmt = "##0.####0"
            Case 4 : stFmt = "##0.###0"
            Case 3 : stFmt = "##0.##0"
            Case 2 : stFmt = "##0.#0"
            Case 1 : stFmt = "##0.0"
            ' Case Else covers 0, negative counts and 6 or more. Its pattern has no decimal point,
            ' so 2.6 prints as 3.
            Case Else : stFmt = "##0"
        End Select
        ' Format follows the current culture, so a comma-decimal culture writes 3,14. The
        ' replacement turns that into 3.14, so output always uses a point. The patterns hold no
        ' grouping separator, so no other comma can be produced.
        Return (Replace(Format(num, stFmt), ",", "."))
    End Function 'FormatNum

#Region "DevolverResultados"
    ''' <summary>
    ''' A Structure is a value type, so assigning or returning it copies every field, and a change
    ''' to a copy does not reach the original. Until set, strings are Nothing, numbers are 0 and
    ''' valid is False.
    ''' </summary>
    Public Structure DevolverResultados
        ''' <summary>
        ''' Fields declared with Dim inside a Structure are Public, so callers read and write each
        ''' field directly.
        ''' </summary>
        Dim ClasseCS As Short ' Classe da secção transversal
        Dim u0 As Double ' usado na EN 1993-1-5
        Dim message As String ' mensagem com o resultado do cálculo
        Dim message2 As String ' mensagem com o resultado do cálculo
        ''' <summary>
        ''' valid starts False, so a DevolverResultados that was never filled in reads as not valid.
        ''' </summary>
        Dim valid As Boolean
        Dim infclasse As Double  ' déficite de resistência que indica quanto falta para uma secção passar de classe 4 para 3.
        Dim zpl_NM As Double
        Dim messageInf As String
        Dim TextRes As String
    End Structure

    ''' <summary>
    ''' The same value-type rules hold here: tc starts at 0 and message at Nothing until a caller
    ''' assigns them.
    ''' </summary>
    Public Structure DevolverResultadosTC
        Dim tc As Double
        Dim message As String
    End Structure

    ''' <summary>
    ''' u0, tc and Mrd start at 0, and message and TextRes start at Nothing.
    ''' </summary>
    Public Structure DevolverResultadosBS
        Dim u0 As Double
        Dim tc As Double
        Dim message As String
        Dim TextRes As String
        Dim Mrd As Double
    End Structure

    ''' <summary>
    ''' All four fields are Double, so a new value holds zeros throughout.
    ''' </summary>
    Public Structure DevolverResultadosBetaM
        Dim betaM As Double
        Dim MQ As Double
        Dim Mmax As Double
        Dim deltaM As Double
    End Structure

    ''' <summary>
    ''' A copy of this structure carries its own tc, message and Nrd; changing it leaves the source
    ''' untouched.
    ''' </summary>
    Public Structure DevolverResultadosC
        Dim tc As Double
        Dim message As String
        Dim Nrd As Double
    End Structure

    ''' <summary>
    ''' ClasseCS is a Short, as in DevolverResultados, so both structures hold the same range of
    ''' values there.
    ''' </summary>
    Public Structure DevolverResultadosCS
        Dim tc As Double
        Dim ClasseCS As Short
        Dim TextRes As String
        Dim zpl_NM As Double
        Dim messageInf As String
    End Structure

    ''' <summary>
    ''' infclasse here and in DevolverResultados are both Double and start at 0.
    ''' </summary>
    Public Structure DevolverResultadosCSTemp
        Dim tc As Double
        Dim TextRes As String
        Dim infclasse As Double
    End Structure

    ''' <summary>
    ''' Vrd, u0 and tc start at 0, and message starts at Nothing.
    ''' </summary>
    Public Structure DevolverResultadosS
        Dim u0 As Double
        Dim tc As Double
        Dim message As String
        Dim Vrd As Double
    End Structure

    ''' <summary>
    ''' Copying this structure copies all fifteen fields, position_zg and same included.
    ''' </summary>
    Public Structure DevolverValoresMcr
        Dim Mcr As Double
        Dim C1 As Double
        Dim C2 As Double
        Dim C3 As Double
        Dim kz As Double
        Dim kw As Double
        Dim zg As Double
        Dim zj As Double
        Dim psi_f As Double
        ''' <summary>
        ''' PointOfLoadEnum starts at UpperFlange, so an unset position_zg reads as the upper
        ''' flange.
        ''' </summary>
        Dim position_zg As PointOfLoadEnum
        Dim MfiEd As Double
        Dim moment As Double
        ''' <summary>
        ''' same starts False until assigned.
        ''' </summary>
        Dim same As Boolean
        Dim psi As Double
        Dim loadvalue As Double
    End Structure


#End Region


End Class
