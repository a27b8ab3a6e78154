' Checks a steel section's resistance to bending about both axes and to shear in both directions
' at a given temperature. It first decides from the axes that carry a moment whether the section
' is class 4, and whether to use elastic or plastic moduli. Each resistance is fy20 scaled by
' kfy(temperature, isClass4) and divided by gamaMfi; shears are also divided by Sqrt(3). Each
' design action is then compared by magnitude with its resistance. Any action that exceeds its
' resistance ends the call with a numbered Err.Raise whose text names the failing actions;
' otherwise the string "0" is returned.
Imports System.Math
Imports Fidesc4.mdlGlobal

Partial Public Class clsCrossSection
    Inherits clsGeneric

    ''' <summary>
    '''Checks the fire resistance for combined bending and shear.
    ''' </summary>
    ''' <param name="Medy"></param>
    ''' <param name="Medz"></param>
    ''' <param name="Vedy"></param>
    ''' <param name="Vedz"></param>
    ''' <param name="temperature"></param>
    ''' <returns></returns>
    ''' <remarks>Reference: EN 1993-1-2:2005. RulesForStructuralFire 4.2.4.1.4</remarks>
    '''

    Function checkMV(ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double, ByVal temperature As Double) As String

        ' The integer 0 becomes the string "0" on assignment. Nothing below changes logCheck, so
        ' every call that passes all checks returns "0", and a failed check never returns because
        ' it ends in Err.Raise.
        Dim logCheck As String = 0
        ' Each flag starts False and becomes True only when a design value's magnitude is above
        ' its resistance; the message chain further down reads only these four flags.
        Dim permissionMy0, permissionMz0, permissionVy0, permissionVz0 As Boolean            'verifica se o MbyRd0, MbzRd0, VbyRd0 e VbzRd0 é excedido
        permissionMy0 = False
        permissionMz0 = False
        permissionVy0 = False
        permissionVz0 = False
        ' The messages scale shears by 0.001 into kN and moments by 0.000001 into kNm, which fits
        ' resistances in N and N·mm, in the same units as the design actions they are compared
        ' with.
        Dim MbyRd0, MbzRd0, VbyRd0, VbzRd0 As Double
        Dim Err0 As String

        'DETERMINES IF THE PROFILE IS CLASS 4
        If (Medy <> 0 And Profile.classeVMy = 4) Or (Medz <> 0 And Profile.classeVMz() = 4) Then
            ' Class 4 is decided only from an axis that carries a nonzero moment, with or without a
            ' shear. isClass4 goes into every kfy call below, so it must be set before the
            ' resistances are computed.
            isClass4 = True
            ' The argument is the profile's own SectionClass, not the axis class tested just
            ' above; the call is made before any modulus or shear area is read below.
            Call Profile.Class4_Properties(Profile.SectionClass)
        Else
            ' isClass4 is not declared in this method, so it is cleared on every call that is not
            ' class 4; otherwise a True left by an earlier call would still reach kfy.
            isClass4 = False
        End If

        'Resistance moment and Shear force at time t = 0
        If (Medy <> 0 And Profile.classeVMy >= 3) Or (Medz <> 0 And Profile.classeVMz >= 3) Then
            ' Elastic moduli are used for both axes as soon as one loaded axis is class 3 or
            ' higher, even if the other axis is class 1 or 2. Example: Wy = 1,000,000, fy20 = 235,
            ' kfy returning 1 and gamaMfi = 1 give 235,000,000, reported as 235.000 kNm.
            MbyRd0 = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MbzRd0 = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi

        ElseIf (Medy <> 0 And Profile.classeVMy < 3) Or (Medz <> 0 And Profile.classeVMz < 3) Then
            ' Reached only when every axis with a nonzero moment is class 1 or 2, so plastic
            ' moduli are used for both axes. An axis with zero moment still gets a resistance,
            ' which its zero moment does not exceed while that resistance is positive.
            MbyRd0 = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MbzRd0 = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi

        Else
            ' Reached only when neither axis has a nonzero moment. The
            ' raise stops the method before any resistance is used.
            Err0 = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")

            'Message for the user:
            Err.Raise(1022, , Err0)

        End If


        ' Shear resistances are computed the same way whichever modulus branch ran; Av gives the y
        ' area with True and the z area with False, both with eta_shear. Example: Av = 1000, fy20
        ' = 235, kfy 1 and gamaMfi 1 give 235000 / 1.732 ≈ 135,677, reported as 135.677 kN.
        VbyRd0 = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi) 'Shear area
        VbzRd0 = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi) 'Shear area

        ' Comparisons use magnitudes and are strict: a value equal to its resistance passes, and a
        ' negative design value is checked by its size. Both axes are checked even when an axis carries
        ' only a moment or only a shear.
        If Abs(Medy) > MbyRd0 Then
            permissionMy0 = True
        End If
        If Abs(Medz) > MbzRd0 Then
            permissionMz0 = True
        End If
        If Abs(Vedy) > VbyRd0 Then
            permissionVy0 = True
        End If
        If Abs(Vedz) > VbzRd0 Then
            permissionVz0 = True
        End If

        ' Err1 and Err2 hold one or two message lines at a time; Err0 gathers them, joined by
        ' ChrW(13), into the description passed to Err.Raise.
        Dim Err1, Err2 As String

        ' This is an exact Double comparison. Only a temperature of exactly 20 gets the "time t=0"
        ' wording; any other value, even 20.0001, gets messages that quote the temperature in ºC.
        If temperature = 20 Then
            ' The ElseIf order decides what is reported, because only the first matching
            ' combination is described and raised. Example: with Vy and Mz exceeded and the others
            ' not, no pair branch matches, so the Vy-only branch raises 1038 and the z moment is
            ' not mentioned.
            If permissionVy0 And permissionVz0 And permissionMy0 And permissionMz0 Then
                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err2 = T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1 & ChrW(13) & Err2

                Err1 = T.T("and the design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2

                Err1 = T.T("and the design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2

                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                ' Err.Raise ends the method here; the caller receives error number 1034 with Err0
                ' as its description.
                Err.Raise(1034, , Err0)

            ElseIf permissionVy0 And permissionMy0 Then

                ' With Vy, My and Vz all exceeded, this branch still matches first, so only the y
                ' shear and y moment are reported under 1035.
                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1
                Err1 = T.T("and the design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1035, , Err0)

            ElseIf permissionVz0 And permissionMz0 Then
                Err1 = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1
                Err1 = T.T("and the design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1036, , Err0)

            ElseIf permissionMy0 And permissionMz0 Then
                Err1 = T.T("The design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err1 & ChrW(13) & Err2
                Err1 = T.T("and the design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2

                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1037, , Err0)

            ElseIf permissionVy0 And permissionVz0 Then
                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1
                Err1 = T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                ' The trailing ChrW(13) plus the two added on the next line leave a wider gap
                ' before the closing advice than the moment branches have.
                Err0 = Err0 & ChrW(13) & Err1 & ChrW(13)
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                ' Number 1038 is shared by the both-shears, y-shear-only and z-shear-only
                ' branches, so a caller can tell them apart only by the description text.
                Err.Raise(1038, , Err0)

            ElseIf permissionVy0 Then
                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1 & ChrW(13)
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , Err0)

            ElseIf permissionVz0 Then
                Err1 = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1 & ChrW(13)
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , Err0)

            ElseIf permissionMy0 Then
                Err1 = T.T("The design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                ' Single-moment failures get their own numbers, 1039 for y and 1040 for z, unlike
                ' the three shear cases.
                Err.Raise(1039, , Err0)

            ElseIf permissionMz0 Then
                Err1 = T.T("The design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment for time t=0 (=") & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1040, , Err0)
            End If

        Else
            ' This is the same chain, in the same order and with the same error numbers, as the 20
            ' ºC block; only the wording differs, with the temperature value placed in each
            ' message.
            If permissionVy0 And permissionVz0 And permissionMy0 And permissionMz0 Then
                ' temperature is joined with &, so it appears in its default string form for the
                ' current culture, not through FormatarNum like the resistances.
                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err2 = T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1 & ChrW(13) & Err2

                Err1 = T.T("and the design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2

                Err1 = T.T("and the design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2

                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1034, , Err0)
            ElseIf permissionVy0 And permissionMy0 Then

                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1
                Err1 = T.T("and the design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1035, , Err0)

            ElseIf permissionVz0 And permissionMz0 Then
                Err1 = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1
                Err1 = T.T("and the design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1036, , Err0)

            ElseIf permissionMy0 And permissionMz0 Then
                Err1 = T.T("The design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err1 & ChrW(13) & Err2
                Err1 = T.T("and the design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err0 & ChrW(13) & ChrW(13) & Err1 & ChrW(13) & Err2

                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1037, , Err0)

            ElseIf permissionVy0 And permissionVz0 Then
                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1
                Err1 = T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err0 & ChrW(13) & Err1 & ChrW(13)
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , Err0)

            ElseIf permissionVy0 Then
                Err1 = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbyRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1 & ChrW(13)
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , Err0)

            ElseIf permissionVz0 Then
                Err1 = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VbzRd0 * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                Err0 = Err1 & ChrW(13)
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , Err0)

            ElseIf permissionMy0 Then
                Err1 = T.T("The design moment about the y-y axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbyRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1039, , Err0)
            ElseIf permissionMz0 Then
                Err1 = T.T("The design moment about the z-z axis is higher than the design")
                Err2 = T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MbzRd0 * 0.000001, 3) & T.T(" kNm) according to ") + vbCrLf & "EN 1993-1-2!"
                Err0 = Err1 & ChrW(13) & Err2
                Err0 = Err0 & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")

                Err.Raise(1040, , Err0)
            End If
        End If

        ' Every single flag has its own branch in both chains, so this line is reached only when
        ' all four flags are False, and it returns the "0" set at the start.
        Return logCheck
    End Function

End Class
