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
            ' Both factors here come from the settings ending in SS. These are kept apart from the
            ' carbon settings read further down, so editing one set leaves the other path's
            ' factors as they were.
            gamaMfi = Val(My.Settings.UserGamaMfiSS)
            ' The factors above are already assigned when calcfySS runs with the same thickness.
            ' Any value it returns is not used here, and the outcome is read from message instead.
            calcfySS(thickness)
            ' Success on this path depends only on whether message is empty after calcfySS
            ' returns.
            If message <> "" Then
                ' Silent suppresses the message box only. The warning stays in message and False
                ' is still returned.
                If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation, title)
                ' Leaving here skips the grade table, the exceeded-thickness check and
                ' SteelThickness. None of the carbon-only state in this function is touched for
                ' other steel types.
                Return False
            Else
                ' Returning here leaves profile.fy20 and profile.E as calcfySS left them, and the
                ' carbon table below is not consulted.
                Return True
            End If
        End If

        ' Carbon steel uses its own settings. It is the only path here that sets gamaM1.
        gamaM0 = Val(My.Settings.UserGamaM0)
        ' All three factors are assigned before the thickness is checked. They stay updated even
        ' when the function later returns False for an out-of-range thickness.
        gamaM1 = Val(My.Settings.UserGamaM1)
        ' Carbon reads UserGamaMfi, the counterpart of the UserGamaMfiSS setting used above, so
        ' the two paths never share a fire factor setting.
        gamaMfi = Val(My.Settings.UserGamaMfi)

        ' fy holds the nominal grade strength in N/mm², and limitthickness is the band edge
        ' reported to the user. Both stay 0 if no case assigns them.
        Dim fy As Int16
        ' Int16 is enough because every band edge and strength in the table is a whole number far
        ' below 32767. A fractional edge such as 16.5 could not be stored here.
        Dim limitthickness As Int16
        ' Each case fills this with the standard's name. It is used only in the reduced-band
        ' question text, not in the exceeded-thickness warning.
        Dim yieldnamber As String = ""
        ' Starting at False means two things lead to the SteelThickness text being filled below: a
        ' selected_steel value that matches no case, and any reduction band.
        Dim showupperform As Boolean = False
        ' Set in the last branch of each grade and in the 120 mm split of the M/ML grades. A
        ' single check after the Select then raises the warning for every grade.
        Dim exceededthickness As Boolean = False
        Dim standard As String = T.T("Other")

        ' selected_steel must equal one of these labels exactly. Each case sets the nominal fy,
        ' the standard name and the strength for the thickness band. A thickness in the first band
        ' keeps the nominal value, a thicker one gets a reduced value, and one past the last band
        ' is rejected.
        Select Case selected_steel

            '-------------------------------------------------------------------------------------------------
            Case "S235"
                ' fy is the nominal grade value. It reaches profile.fy20 only in the first band,
                ' and is otherwise shown as the alternative option.
                fy = 235
                yieldnamber = "EN 10025-2"
                ' Each listed grade assigns the same 210 times GPa_units, so the modulus depends
                ' neither on grade nor on thickness. Only the "Other..." case leaves it untouched.
                profile.E = 210 * GPa_units
                ' Band upper bounds are inclusive. For S235, 16 mm gives 235, 16.1 mm gives 225
                ' and 150 mm gives 195.
                If thickness <= 16 Then
                    ' No grade except S460 Q/QL/QL1 checks a lower bound. A thickness of zero or a
                    ' negative value also lands in this first band, and the function returns True.
                    profile.fy20 = fy
                    ' Only the first band sets showupperform, which marks that no
                    ' nominal-versus-reduced choice is needed.
                    showupperform = True
                ElseIf thickness <= 40 Then
                    ' In the reduction bands, limitthickness is the lower edge of the band and is
                    ' quoted as "higher than" in the message.
                    limitthickness = 16
                    ' Example: 30 mm fails the first test and stops here, giving 225 with 16
                    ' quoted as the limit in the question text.
                    profile.fy20 = 225
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 215
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    ' From 40 to 100 mm S235 keeps 215, so these three bands differ only in the
                    ' limit quoted: 40, 63 or 80.
                    profile.fy20 = 215
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 215
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    ' Example: 120 mm quotes "higher than 100 mm" and offers 195 against 235.
                    profile.fy20 = 195
                Else
                    ' Past the last band no strength is set, so profile.fy20 keeps its previous
                    ' value. A NaN thickness fails every comparison, so it also ends up here.
                    limitthickness = 150
                    ' A rejected thickness leaves profile.fy20 unchanged, but profile.E has still
                    ' been set, because that assignment runs before the band tests.
                    exceededthickness = True
                End If
                '---------------------------------------------------------------------------------------
            Case "S275"
                fy = 275
                yieldnamber = "EN 10025-2"
                profile.E = 210 * GPa_units
                ' S275 uses the same band edges as S235 (16, 40, 63, 80, 100, 150) and steps down
                ' by 10 per band: 275, 265, 255, 245, 235, 225.
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 265
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 255
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 245
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    ' Example: 90 mm gives 235, which equals the S235 nominal value, but it is
                    ' still offered against 275.
                    profile.fy20 = 235
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 225
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355"
                fy = 355
                yieldnamber = "EN 10025-2"
                profile.E = 210 * GPa_units
                ' S355 steps through 345, 335, 325 and 315, then drops by 20 to 295 in the 100–150
                ' band.
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 335
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 325
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 315
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    ' Example: 140 mm quotes "higher than 100 mm" and offers 295 against 355.
                    profile.fy20 = 295
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S450"
                fy = 450
                yieldnamber = "EN 10025-2"
                profile.E = 210 * GPa_units
                ' S450 goes 430, 410, 390, 380 and keeps 380 in the last band. So 90 mm and 140 mm
                ' give the same strength, with different limits quoted.
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 430
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 410
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 390
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 380
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 380
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S275 N/NL"
                ' The N/NL grades under EN 10025-3 reuse the band edges of EN 10025-2. S275 N/NL
                ' gives exactly the same values as S275.
                fy = 275
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 265
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 255
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 245
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 235
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 225
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 N/NL"
                ' S355 N/NL likewise matches S355 band for band; only the standard named in the
                ' question differs.
                fy = 355
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 335
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 325
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 315
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 295
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S420 N/NL"
                fy = 420
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                ' S420 N/NL runs 400, 390, 370, 360, 340, so the step between bands varies from 10
                ' to 20.
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 400
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 390
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 370
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 360
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 340
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S460 N/NL"
                fy = 460
                yieldnamber = "EN 10025-3"
                profile.E = 210 * GPa_units
                ' S460 N/NL runs 440, 430, 410, 400, 380 across its five reduction bands.
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 440
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 430
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 410
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 400
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 380
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S275 M/ML"
                ' The M/ML grades under EN 10025-4 cap the 100–150 band at 120 mm, which the
                ' nested test further down handles.
                fy = 275
                yieldnamber = "EN 10025-4"
                profile.E = 210 * GPa_units
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 265
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 255
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 245
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    ' Here 80–100 mm repeats the 63–80 value of 245, so only the quoted limit
                    ' changes between those two bands.
                    profile.fy20 = 245
                ElseIf thickness <= 150 Then
                    ' This grade has values only up to 120 mm, so the 100–150 band is split.
                    limitthickness = 100
                    ' Each inner branch assigns limitthickness again. The value reported therefore
                    ' depends only on which side of 120 mm the thickness falls.
                    If thickness <= 120 Then
                        limitthickness = 100
                        ' Example: 110 mm gives 240 with 100 quoted as the limit.
                        profile.fy20 = 240
                    Else
                        ' Between 120 and 150 mm the thickness is rejected, and 120 is reported as
                        ' the limit rather than 150.
                        limitthickness = 120
                        ' Example: 130 mm produces "higher than 120 mm", and the function returns
                        ' False.
                        exceededthickness = True
                    End If
                Else
                    ' Above 150 mm the quoted limit is 150, even though this grade already stops
                    ' at 120.
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 M/ML"
                fy = 355
                yieldnamber = "EN 10025-4"
                profile.E = 210 * GPa_units
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 335
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 325
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    ' S355 M/ML repeats 325 for both 63–80 and 80–100, then gives 320 up to 120
                    ' mm.
                    profile.fy20 = 325
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    If thickness <= 120 Then
                        limitthickness = 100
                        profile.fy20 = 320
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
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 400
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 390
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 380
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 370
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    If thickness <= 120 Then
                        limitthickness = 100
                        ' S420 M/ML ends at 365 for 100–120 mm, after the earlier bands of 400,
                        ' 390, 380 and 370.
                        profile.fy20 = 365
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
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 440
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 430
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 410
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 400
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    If thickness <= 120 Then
                        limitthickness = 100
                        ' S460 M/ML ends at 385 for 100–120 mm, after 440, 430, 410 and 400.
                        profile.fy20 = 385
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
                ' The EN 10025-5 grades use the same bands and values as S235 and S355; only the
                ' standard quoted differs.
                fy = 235
                yieldnamber = "EN 10025-5"
                profile.E = 210 * GPa_units
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 225
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 215
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 215
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 215
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 195
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 W"
                ' S355 W follows S355 exactly: 345, 335, 325, 315, 295.
                fy = 355
                yieldnamber = "EN 10025-5"
                profile.E = 210 * GPa_units
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 335
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 325
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 315
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    profile.fy20 = 295
                Else
                    limitthickness = 150
                    exceededthickness = True
                End If
                '------------------------------------------------------------------------------------------------
            Case "S460 Q/QL/QL1"

                fy = 460
                yieldnamber = "EN 10025-6"
                profile.E = 210 * GPa_units
                ' This grade alone has a lower bound. Below 3 mm it returns at once with its own
                ' warning, and the common exceeded-thickness check is skipped. Exactly 3 mm is
                ' accepted.
                If thickness < 3 Then
                    ' message is assigned before returning, so the caller can still read this
                    ' lower-bound warning from it when Silent is set.
                    message = T.T("Warning: The thickness is lower than 3 mm.")
                    If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation, title)
                    ' Returning here skips the common check after the Select, which is why this
                    ' warning is built and shown in place.
                    Return False
                ElseIf thickness <= 50 Then


                    ' For this grade the nominal value holds up to 50 mm, not 16, so no choice is
                    ' prepared for 3–50 mm.
                    profile.fy20 = fy
                    ' Any thickness from 3 mm to 50 mm gives 460 and returns True without
                    ' preparing a choice.
                    showupperform = True

                ElseIf thickness <= 100 Then
                    ' Bands here are 50–100 mm and 100–150 mm. For example, 80 mm gives 440 and
                    ' 120 mm gives 400.
                    limitthickness = 50
                    profile.fy20 = 440
                ElseIf thickness <= 150 Then
                    limitthickness = 100
                    ' Example: 120 mm gives 400 with 100 quoted. 150 mm is still accepted, because
                    ' the bound is inclusive.
                    profile.fy20 = 400
                Else
                    limitthickness = 150
                    ' No text is built here. The warning quoting 150 is assembled after the
                    ' Select.
                    exceededthickness = True
                End If
                '------------------------------------------------------------------------------------------------
            Case "S235 H (EN 10210-1)"
                ' The EN 10210-1 cases assign profile.E before fy. The order has no effect, since
                ' neither assignment reads the other.
                profile.E = 210 * GPa_units
                fy = 235
                yieldnamber = "EN 10210-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 225
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 215
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 215
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 215
                ElseIf thickness <= 120 Then
                    ' Hollow sections to EN 10210-1 in these grades stop at 120 mm instead of 150.
                    limitthickness = 100
                    ' For S235 H, 100–120 mm gives 195. Example: 125 mm is rejected with 120
                    ' quoted.
                    profile.fy20 = 195
                Else
                    limitthickness = 120
                    exceededthickness = True
                End If
                '------------------------------------------------------------------------------------
            Case "S275 H (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10210-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 265
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 255
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 245
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 235
                ElseIf thickness <= 120 Then
                    limitthickness = 100
                    ' S275 H follows S275 up to 120 mm: 265, 255, 245, 235, 225.
                    profile.fy20 = 225
                Else
                    limitthickness = 120
                    exceededthickness = True
                End If
                ' ----------------------------------------------------------------------------------
            Case "S355 H (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10210-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                ElseIf thickness <= 63 Then
                    limitthickness = 40
                    profile.fy20 = 335
                ElseIf thickness <= 80 Then
                    limitthickness = 63
                    profile.fy20 = 325
                ElseIf thickness <= 100 Then
                    limitthickness = 80
                    profile.fy20 = 315
                ElseIf thickness <= 120 Then
                    limitthickness = 100
                    ' S355 H likewise follows S355 to 120 mm, ending at 295.
                    profile.fy20 = 295
                Else
                    limitthickness = 120
                    exceededthickness = True
                End If
                '-------------------------------------------------------------------------------------------
            Case "S275 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10210-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    ' Example: 20 mm gives 265 with 16 quoted.
                    profile.fy20 = 265
                ElseIf thickness <= 65 Then
                    ' These grades have a middle band up to 65 mm, and anything thicker is
                    ' rejected with 65 as the limit.
                    limitthickness = 40
                    ' Example: 50 mm gives 255 quoting 40, and 66 mm is rejected quoting 65.
                    profile.fy20 = 255
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------------------
            Case "S355 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10210-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                ElseIf thickness <= 65 Then
                    limitthickness = 40
                    ' S355 NH/NLH gives 345, then 335. The S420 and S460 cases below follow the
                    ' same three-band shape.
                    profile.fy20 = 335
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------------
            Case "S420 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 420
                yieldnamber = "EN 10210-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 400
                ElseIf thickness <= 65 Then
                    limitthickness = 40
                    profile.fy20 = 390
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------------------
            Case "S460 NH/NLH (EN 10210-1)"
                profile.E = 210 * GPa_units
                fy = 460
                yieldnamber = "EN 10210-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 440
                ElseIf thickness <= 65 Then
                    limitthickness = 40
                    profile.fy20 = 430
                Else
                    limitthickness = 65
                    exceededthickness = True
                End If
                '----------------------------------------------------------------------------------------------
            Case "S235 H (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 235
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    ' Grades to EN 10219-1 cover only up to 40 mm, with a single reduced band
                    ' above 16 mm.
                    limitthickness = 16
                    ' Example: 25 mm gives 225 quoting 16, while 41 mm is rejected with 40 quoted.
                    profile.fy20 = 225
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '--------------------------------------------------------------------------------
            Case "S275 H (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 265
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-------------------------------------------------------------------------------
            Case "S355 H (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '---------------------------------------------------------------------------------
            Case "S275 NH/NLH (EN 10219-1)"
                ' This case and the two after it assign profile.E in the same way as the other
                ' carbon grades.
                profile.E = 210 * GPa_units
                ' The EN 10219-1 NH/NLH and MH/MLH grades share the 16/40 mm bands of the H
                ' grades. Each has one reduced value, 10 or 20 below nominal.
                fy = 275
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 265
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 NH/NLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S460 NH/NLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 460
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 440
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S275 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 275
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 265
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S355 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 355
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 345
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S420 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 420
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 400
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "S460 MH/MLH (EN 10219-1)"
                profile.E = 210 * GPa_units
                fy = 460
                yieldnamber = "EN 10219-1"
                If thickness <= 16 Then
                    profile.fy20 = fy
                    showupperform = True
                ElseIf thickness <= 40 Then
                    limitthickness = 16
                    profile.fy20 = 440
                Else
                    limitthickness = 40
                    exceededthickness = True
                End If
                '-----------------------------------------------------------------------------------------------------
            Case "Other..."
                ' No grade data is applied. profile.fy20 and profile.E are left as they are, the
                ' function returns True, and no choice is prepared.
                exceededthickness = False
                ' Setting showupperform keeps the choice text from being built. Without it,
                ' "Other..." would be handled like an unmatched grade, and SteelThickness would be
                ' filled while fy and limitthickness are still 0.
                showupperform = True
                    '----------------------------------------------------------------------------------
        End Select

        ' Checked before the dialog step, so a rejected thickness never fills SteelThickness.
        ' Silent hides only the box, and False is returned either way.
        If exceededthickness Then
            ' limitthickness is joined as a whole number. S235 at 160 mm gives "higher than 150
            ' mm.", and an M/ML grade at 130 mm gives "higher than 120 mm.".
            message = T.T("Warning: The thickness is higher than ") & limitthickness & " mm."
            If Not Silent Then MsgBox(message, MsgBoxStyle.Exclamation, title)
            ' On this path SteelThickness is not touched, and profile.fy20 keeps whatever the case
            ' branch left.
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
            ' The same text stays in message after the function returns True, so a caller reading
            ' message sees the question rather than a warning.
            SteelThickness.Label1.Text = message
            ' RadioButton1 carries the reduced value and RadioButton2 the nominal one. Keep this
            ' pairing if the option texts are reordered.
            SteelThickness.RadioButton1.Text = profile.fy20 & " N/mm²"
            ' Both option texts join the number with " N/mm²". For S355 at 30 mm they read "345
            ' N/mm²" and "355 N/mm²".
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
