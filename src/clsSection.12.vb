Option Explicit On
Imports System.Math

Partial Public Class clsSection '--------------------------------------------------------------------------------------

    ''' <summary>
    ''' Sets the partial safety factors and, for carbon steel, picks the yield strength for the
    ''' selected grade and the given thickness in mm. Returns False when the thickness is out of
    ''' range, with the warning left in message. Returns True otherwise, including when the
    ''' reduced-strength choice has been prepared in SteelThickness.
    ''' </summary>
    Public Function calcfy(ByVal thickness As Double, Optional ByVal Silent As Boolean = False) As Boolean

        ' Reloads the saved settings so the factors below come from persisted storage, not from
        ' unsaved in-memory changes.
        My.Settings.Reload()

        ' Every grade other than carbon goes to calcfySS, and none of the grade table below
        ' applies to it. On this path gamaM1 is not assigned here.
        If profile.ActualTipoAco <> enumTiposAco.Carbono Then
            ' Val reads only the leading numeric part and always uses "." as the decimal mark,
            ' whatever the culture. Text such as "1,1" gives 1, and non-numeric text gives 0.
            gamaM0 = Val(My.Settings.UserGamaM0SS)
            gamaMfi = Val(My.Settings.UserGamaMfiSS)
            calcfySS(thickness)
            ' Success on this path depends only on whether message is empty after calcfySS
            ' returns.
            If message <> "" Then
                ' Silent suppresses the message box only. The warning stays in message and False
                ' is still returned.
                If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation, title)
                Return False
            Else
                Return True
            End If
        End If

        ' Carbon steel uses its own settings. It is the only path here that sets gamaM1.
        gamaM0 = Val(My.Settings.UserGamaM0)
        gamaM1 = Val(My.Settings.UserGamaM1)
        gamaMfi = Val(My.Settings.UserGamaMfi)

        ' fy holds the nominal grade strength in N/mm², and limitthickness is the band edge
        ' reported to the user. Both stay 0 if no case assigns them.
        Dim fy As Int16
        Dim limitthickness As Int16
        Dim yieldnamber As String = ""
        Dim showupperform As Boolean = False
        Dim exceededthickness As Boolean = False
        Dim standard As String = T.T("Other")

        ' selected_steel must equal one of these labels exactly. Each case sets the nominal fy,
        ' the standard name and the strength for the thickness band. A thickness in the first band
        ' keeps the nominal value, a thicker one gets a reduced value, and one past the last band
        ' is rejected.
        Select Case selected_steel

            '-------------------------------------------------------------------------------------------------
            Case "S235"
                fy = 235
                yieldnamber = "EN 10025-2"
                profile.E = 210 * GPa_units
                Dim t1 As Double = thickness
                ' Band upper bounds are inclusive. For S235, 16 mm gives 235, 16.1 mm gives 225
                ' and 150 mm gives 195.
                If t1 <= CDbl(16) Then
                    profile.fy20 = fy
                    ' Only the first band sets showupperform, which marks that no
                    ' nominal-versus-reduced choice is needed.
                    showupperform = True
                ElseIf t1 <= CDbl(40) Then
                    ' In the reduction bands, limitthickness is the lower edge of the band and is
                    ' quoted as "higher than" in the message.
                    limitthickness = 16
                    profile.fy20 = CDbl(225)
                ElseIf t1 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(215)
                ElseIf t1 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(215)
                ElseIf t1 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(215)
                ElseIf t1 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(195)
                Else
                    ' Past the last band no strength is set, so profile.fy20 keeps its previous
                    ' value. A NaN thickness fails every comparison, so it also ends up here.
                    limitthickness = 150
                    exceededthickness = True
                End If
                '---------------------------------------------------------------------------------------
            Case "S275"
                fy = 275
                yieldnamber = "EN 10025-2"
                profile.E = 210 * GPa_units
                Dim t2 As Double = thickness
                If t2 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t2 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                ElseIf t2 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(255)
                ElseIf t2 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(245)
                ElseIf t2 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(235)
                ElseIf t2 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(225)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355"
                fy = 355
                yieldnamber = "EN 10025-2"
                profile.E = 210 * GPa_units
                Dim t3 As Double = thickness
                If t3 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t3 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                ElseIf t3 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(335)
                ElseIf t3 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(325)
                ElseIf t3 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(315)
                ElseIf t3 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(295)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S450"
                fy = 450
                yieldnamber = "EN 10025-2"
                profile.E = 210 * GPa_units
                Dim t5 As Double = thickness
                If t5 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t5 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(430)
                ElseIf t5 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(410)
                ElseIf t5 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(390)
                ElseIf t5 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(380)
                ElseIf t5 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(380)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S275 N/NL"
                fy = 275
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                Dim t6 As Double = thickness
                If t6 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t6 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                ElseIf t6 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(255)
                ElseIf t6 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(245)
                ElseIf t6 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(235)
                ElseIf t6 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(225)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 N/NL"
                fy = 355
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                Dim t7 As Double = thickness
                If t7 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t7 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                ElseIf t7 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(335)
                ElseIf t7 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(325)
                ElseIf t7 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(315)
                ElseIf t7 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(295)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S420 N/NL"
                fy = 420
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                Dim t8 As Double = thickness
                If t8 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t8 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(400)
                ElseIf t8 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(390)
                ElseIf t8 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(370)
                ElseIf t8 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(360)
                ElseIf t8 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(340)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S460 N/NL"
                fy = 460
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                Dim t10 As Double = thickness
                If t10 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t10 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(440)
                ElseIf t10 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(430)
                ElseIf t10 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(410)
                ElseIf t10 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(400)
                ElseIf t10 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(380)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S275 M/ML"
                fy = 275
                yieldnamber = "EN 10025-4"
                profile.E = 210 * GPa_units
                Dim t11 As Double = thickness
                If t11 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t11 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                ElseIf t11 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(255)
                ElseIf t11 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(245)
                ElseIf t11 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(245)
                ElseIf t11 <= CDbl(150) Then
                    ' This grade has values only up to 120 mm, so the 100–150 band is split.
                    limitthickness = 100
                    If thickness <= CDbl(120) Then
                        limitthickness = 100
                        profile.fy20 = CDbl(240)
                    Else
                        ' Between 120 and 150 mm the thickness is rejected, and 120 is reported as
                        ' the limit rather than 150.
                        limitthickness = 120
                        exceededthickness = True
                    End If
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 M/ML"
                fy = 355
                yieldnamber = "EN 10025-4"
                profile.E = 210 * GPa_units
                Dim t12 As Double = thickness
                If t12 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t12 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                ElseIf t12 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(335)
                ElseIf t12 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(325)
                ElseIf t12 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(325)
                ElseIf t12 <= CDbl(150) Then
                    limitthickness = 100
                    If thickness <= CDbl(120) Then
                        limitthickness = 100
                        profile.fy20 = CDbl(320)
                    Else
                        limitthickness = 120
                        exceededthickness = True
                    End If
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S420 M/ML"
                fy = 420
                yieldnamber = "EN 10025-4"
                profile.E = 210 * GPa_units
                Dim t13 As Double = thickness
                If t13 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t13 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(400)
                ElseIf t13 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(390)
                ElseIf t13 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(380)
                ElseIf t13 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(370)
                ElseIf t13 <= CDbl(150) Then
                    limitthickness = 100
                    If thickness <= CDbl(120) Then
                        limitthickness = 100
                        profile.fy20 = CDbl(365)
                    Else
                        limitthickness = 120
                        exceededthickness = True
                    End If
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S460 M/ML"
                fy = 460
                yieldnamber = "EN 10025-4"
                profile.E = 210 * GPa_units
                Dim t14 As Double = thickness
                If t14 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t14 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(440)
                ElseIf t14 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(430)
                ElseIf t14 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(410)
                ElseIf t14 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(400)
                ElseIf t14 <= CDbl(150) Then
                    limitthickness = 100
                    If thickness <= CDbl(120) Then
                        limitthickness = 100
                        profile.fy20 = CDbl(385)
                    Else
                        limitthickness = 120
                        exceededthickness = True
                    End If
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '------------------------------------------------------------------------------------------------
            Case "S235 W"
                fy = 235
                yieldnamber = "EN 10025-5"
                profile.E = 210 * GPa_units
                Dim t15 As Double = thickness
                If t15 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t15 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(225)
                ElseIf t15 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(215)
                ElseIf t15 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(215)
                ElseIf t15 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(215)
                ElseIf t15 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(195)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 W"
                fy = 355
                yieldnamber = "EN 10025-5"
                profile.E = 210 * GPa_units
                Dim t16 As Double = thickness
                If t16 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t16 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                ElseIf t16 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(335)
                ElseIf t16 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(325)
                ElseIf t16 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(315)
                ElseIf t16 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(295)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '------------------------------------------------------------------------------------------------
            Case "S460 Q/QL/QL1"

                fy = 460
                yieldnamber = "EN 10025-6"
                profile.E = 210 * GPa_units
                Dim t20 As Double = thickness
                ' This grade alone has a lower bound. Below 3 mm it returns at once with its own
                ' warning, and the common exceeded-thickness check is skipped. Exactly 3 mm is
                ' accepted.
                If t20 < 3 Then
                    message = T.T("Warning: The thickness is lower than 3 mm.")
                    If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation, title)
                    Return False
                ElseIf t20 <= CDbl(50) Then


                    ' For this grade the nominal value holds up to 50 mm, not 16, so no choice is
                    ' prepared for 3–50 mm.
                    profile.fy20 = fy
                    showupperform = True

                ElseIf t20 <= CDbl(100) Then
                    ' Bands here are 50–100 mm and 100–150 mm. For example, 80 mm gives 440 and
                    ' 120 mm gives 400.
                    limitthickness = 50
                    profile.fy20 = CDbl(440)
                ElseIf t20 <= CDbl(150) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(400)
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '------------------------------------------------------------------------------------------------
            Case "S235 H (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 235
                yieldnamber = "EN 10210-1"
                Dim t23 As Double = thickness
                If t23 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t23 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(225)
                ElseIf t23 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(215)
                ElseIf t23 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(215)
                ElseIf t23 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(215)
                ElseIf t23 <= CDbl(120) Then
                    ' Hollow sections to EN 10210-1 in these grades stop at 120 mm instead of 150.
                    limitthickness = 100
                    profile.fy20 = CDbl(195)
                Else
                    limitthickness = 120
                    exceededthickness = True
                End If
                '------------------------------------------------------------------------------------
            Case "S275 H (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10210-1"
                Dim t24 As Double = thickness
                If t24 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t24 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                ElseIf t24 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(255)
                ElseIf t24 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(245)
                ElseIf t24 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(235)
                ElseIf t24 <= CDbl(120) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(225)
                Else
                    limitthickness = 120
                    exceededthickness = True
                End If
                ' ----------------------------------------------------------------------------------
            Case "S355 H (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10210-1"
                Dim t25 As Double = thickness
                If t25 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t25 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                ElseIf t25 <= CDbl(63) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(335)
                ElseIf t25 <= CDbl(80) Then
                    limitthickness = 63
                    profile.fy20 = CDbl(325)
                ElseIf t25 <= CDbl(100) Then
                    limitthickness = 80
                    profile.fy20 = CDbl(315)
                ElseIf t25 <= CDbl(120) Then
                    limitthickness = 100
                    profile.fy20 = CDbl(295)
                Else
                    limitthickness = 120
                    exceededthickness = True
                End If
                '-------------------------------------------------------------------------------------------
            Case "S275 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10210-1"
                Dim t26 As Double = thickness
                If t26 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t26 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                ElseIf t26 <= CDbl(65) Then
                    ' These grades have a middle band up to 65 mm, and anything thicker is
                    ' rejected with 65 as the limit.
                    limitthickness = 40
                    profile.fy20 = CDbl(255)
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------------------
            Case "S355 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10210-1"
                Dim t27 As Double = thickness
                If t27 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t27 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                ElseIf t27 <= CDbl(65) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(335)
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------------
            Case "S420 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 420
                yieldnamber = "EN 10210-1"
                Dim t28 As Double = thickness
                If t28 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t28 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(400)
                ElseIf t28 <= CDbl(65) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(390)
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------------------
            Case "S460 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 460
                yieldnamber = "EN 10210-1"
                Dim t29 As Double = thickness
                If t29 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t29 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(440)
                ElseIf t29 <= CDbl(65) Then
                    limitthickness = 40
                    profile.fy20 = CDbl(430)
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '----------------------------------------------------------------------------------------------
            Case "S235 H (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 235
                yieldnamber = "EN 10219-1"
                Dim t30 As Double = thickness
                If t30 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t30 <= CDbl(40) Then
                    ' Grades to EN 10219-1 cover only up to 40 mm, with a single reduced band
                    ' above 16 mm.
                    limitthickness = 16
                    profile.fy20 = CDbl(225)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------
            Case "S275 H (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10219-1"
                Dim t31 As Double = thickness
                If t31 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t31 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-------------------------------------------------------------------------------
            Case "S355 H (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10219-1"
                Dim t32 As Double = thickness
                If t32 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t32 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '---------------------------------------------------------------------------------
            Case "S275 NH/NLH (EN 10219-1)"
                ' This case and the two after it assign profile.E in the same way as the other
                ' carbon grades.
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10219-1"
                Dim t33 As Double = thickness
                If t33 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t33 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 NH/NLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10219-1"
                Dim t34 As Double = thickness
                If t34 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t34 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S460 NH/NLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 460
                yieldnamber = "EN 10219-1"
                Dim t35 As Double = thickness
                If t35 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t35 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(440)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S275 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10219-1"
                Dim t36 As Double = thickness
                If t36 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t36 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(265)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10219-1"
                Dim t37 As Double = thickness
                If t37 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t37 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(345)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S420 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 420
                yieldnamber = "EN 10219-1"
                Dim t38 As Double = thickness
                If t38 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t38 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(400)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S460 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 460
                yieldnamber = "EN 10219-1"
                Dim t39 As Double = thickness
                If t39 <= CDbl(16) Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf t39 <= CDbl(40) Then
                    limitthickness = 16
                    profile.fy20 = CDbl(440)
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "Other..."
                ' No grade data is applied. profile.fy20 and profile.E are left as they are, the
                ' function returns True, and no choice is prepared.
                exceededthickness = False
                showupperform = True
                    '----------------------------------------------------------------------------------
        End Select

        ' Checked before the dialog step, so a rejected thickness never fills SteelThickness.
        ' Silent hides only the box, and False is returned either way.
        If exceededthickness Then
            message = T.T("Warning: The thickness is higher than ") & limitthickness & " mm."
            If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation, title)
            Return False
        End If


        ' Reached for any listed grade whose thickness is in a reduction band, and also when
        ' selected_steel matches no case, because showupperform stays False then. This only fills
        ' the controls of SteelThickness and does not display it.
        If Not showupperform Then
            ' For S355 at 30 mm the pieces are 16, 345, 355 and EN 10025-2, giving a text that
            ' says the strength should be 345 and not 355. profile.fy20 already holds the reduced
            ' value at this point.
            message = T.T("The thickness is higher than ") & limitthickness & T.T(" mm, the yield strength should be ") & profile.fy20 & T.T(" N/mm² and not ") & fy & T.T(" N/mm², according to ") & yieldnamber & T.T(". Which do you want to use?")
            SteelThickness.Label1.Text = message
            ' RadioButton1 carries the reduced value and RadioButton2 the nominal one. Keep this
            ' pairing if the option texts are reordered.
            SteelThickness.RadioButton1.Text = profile.fy20 & " N/mm²"
            SteelThickness.RadioButton2.Text = fy & " N/mm²"
            ' The reduced strength is preselected, and profile.fy20 already equals it, so
            ' accepting the default needs no further change.
            SteelThickness.RadioButton1.Checked = True
        End If

        ' True is returned both with and without a prepared choice. Whether SteelThickness was
        ' filled is known only through showupperform, which is not returned.
        Return True



    End Function


End Class
