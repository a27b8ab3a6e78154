' Checks a steel cross-section's design resistance at a given temperature against applied design
' loads, either axial force with bending about both axes (checkNM) or bending alone (checkM). Each
' check first decides from the classes of the loaded axes whether the section is class 4. It
' records that in the shared isClass4 field and asks Profile for class-4 properties. Axial and
' moment resistances are then built as a section property times fy20, times kfy(temperature,
' isClass4), divided by gamaMfi. Any exceeded resistance is reported through Err.Raise, with a
' code and a message naming every exceeded quantity. At exactly 20 °C the message uses "time t=0"
' wording instead of a temperature.
Imports Fidesc4.clsCrossSectionTemp

Partial Public Class clsCrossSectionTemp
Inherits clsGeneric

    ''' <summary>
    ''' Compression and tension use different class functions: the tension ones also take the
    ''' moment. VB's And does not short-circuit, so every class function in each condition is called
    ''' whatever AxialForceType is. The function passes silently when every resistance holds.
    ''' Otherwise it raises one error that covers all the flags set.
    ''' </summary>
    Public Function checkNM(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal temperature As Double, ByVal check20 As Boolean) As String
        ' The String result is set to 0 here and is never assigned again. Callers learn of a
        ' failure only through the raised error.
        checkNM = 0

        ' Each flag records one exceeded resistance. Together they pick exactly one of the seven
        ' error branches below.
        Dim flagN, flagMy, flagMz As Boolean
        flagN = False
        flagMy = False
        flagMz = False

        Dim mens1 As String
        Dim MyRnd As Double 'moment resistance in y-y axis
        Dim MzRnd As Double 'moment resistance in z-z axis
        Dim Rand As Double  'axial load resistance


        'Check if is classe 4
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 = True And Profile.classeNMy(Ned) = 4) Or
            (AxialForceType = AxialForceEnum.Compression And Medz <> 0 = True And Profile.classeNMz(Ned) = 4) Or
            (AxialForceType = AxialForceEnum.Tension And Medy <> 0 = True And Profile.classeFTy(Ned, Medy) = 4) Or
            (AxialForceType = AxialForceEnum.Tension And Medz <> 0 = True And Profile.classeFTz(Ned, Medz) = 4) Then
            ' Only axes with a nonzero moment count, and one class-4 axis is enough. The class-4
            ' properties are requested before any resistance is computed, so the Profile values
            ' read below come after that call. isClass4 stays set after this method returns.
            isClass4 = True

            'Calculate effective properties for class 4 section
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            ' The flag is reset on every call, so a class-4 result from an earlier check does not
            ' carry over.
            isClass4 = False
        End If

        ' Worked example: A = 5000, fy20 = 355, kfy = 1 and gamaMfi = 1 give Rand = 1,775,000. The
        ' messages multiply by 0.001 and show 1775.000 kN, so forces here are in N.
        Rand = Profile.A * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        ' For tension the factor Aorig / A cancels A. Rand then equals Aorig * fy20 * kfy /
        ' gamaMfi, even after class-4 properties were requested.
        If AxialForceType = AxialForceEnum.Tension Then
            Rand = Rand * (Profile.Aorig / Profile.A)
        End If

        'Calculate MyRd2 and Mzrd2
        'Select classes 1 and 2 or 3 and 4 to calculate MyRd2 and Mzrd2
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 = True And Profile.classeNMy(Ned) >= 3) Or
            (AxialForceType = AxialForceEnum.Compression And Medz <> 0 = True And Profile.classeNMz(Ned) >= 3) Or
            (AxialForceType = AxialForceEnum.Tension And Medy <> 0 = True And Profile.classeFTy(Ned, Medy) >= 3) Or
            (AxialForceType = AxialForceEnum.Tension And Medz <> 0 = True And Profile.classeFTz(Ned, Medz) >= 3) Then
            ' If any loaded axis is class 3 or higher, both axes use the elastic moduli Wy and Wz,
            ' even an axis that is itself class 1 or 2. Moments are in N·mm: MyRnd = 250,000,000
            ' is shown as 250.000 kNm.
            MyRnd = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MzRnd = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        Else
            ' Reached only when every loaded axis is class 1 or 2. A section with both moments
            ' zero also lands here.
            MyRnd = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MzRnd = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        End If

        'Verify if the applied N and M are higher than the bearing ones
        If Ned > Rand Then
            ' The test is strict, so a load exactly equal to its resistance passes.
            flagN = True
        End If
        ' Moments are compared with their sign. A negative Medy or Medz is never greater than a
        ' positive resistance, so it sets no flag.
        If Medy > MyRnd Then
            flagMy = True
        End If
        If Medz > MzRnd Then
            flagMz = True
        End If

        ' The test is exact equality with 20. At 20 °C nothing is raised unless check20 is True,
        ' even if a flag is set. At any other temperature errors are always raised.
        If temperature = 20 Then
            'Raise errors
            If check20 Then
                ' Combined cases come first in the chain. Only the first true branch raises, so
                ' one message reports every exceeded quantity. For example, flagN and flagMz set
                ' with flagMy clear gives code 1036.
                If flagN = True And flagMy = True And flagMz = True Then
                    mens1 = T.T("The axial load is higher than the resistance axial load")
                    ' Rand is in N and is shown in kN by the 0.001 factor. The moments below use
                    ' 0.000001 to go from N·mm to kNm.
                    mens1 &= vbCr & T.T("for time t=0 (=") & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                    mens1 &= vbCr
                    mens1 &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    mens1 &= vbCr
                    mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    ' Codes run 1034 (all three) through 1040 (Mz only). The same code means the
                    ' same combination in both temperature branches and in checkM.
                    Err.Raise(1034, , mens1)
                ElseIf flagN = True And flagMy = True Then
                    mens1 = T.T("The axial load is higher than the resistance axial load")
                    mens1 &= vbCr & T.T("for time t=0 (=") & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                    mens1 &= vbCr
                    mens1 &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1035, , mens1)
                ElseIf flagN = True And flagMz = True Then
                    mens1 = T.T("The axial load is higher than the resistance axial load")
                    mens1 &= vbCr & T.T("for time t=0 (=") & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                    mens1 &= vbCr
                    mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1036, , mens1)
                ElseIf flagMy = True And flagMz = True Then
                    mens1 = T.T("The design moment about the y-y axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    mens1 &= vbCr
                    mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1037, , mens1)
                ElseIf flagN = True Then
                    mens1 = T.T("The axial load is higher than the resistance axial load")
                    mens1 &= vbCr & T.T("for time t=0 (=") & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                    mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1038, , mens1)
                ElseIf flagMy = True Then
                    mens1 = T.T("The design moment about the y-y axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1039, , mens1)
                ElseIf flagMz = True Then
                    mens1 = T.T("The design moment about the z-z axis is higher than the design")
                    mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1040, , mens1)
                End If
            End If
        Else
            'Raise errors
            If flagN = True And flagMy = True And flagMz = True Then
                ' This branch mirrors the 20 °C branch with the same codes and order. Only the
                ' wording differs, and there is no check20 gate.
                mens1 = T.T("The axial load is higher than the resistance axial load")
                ' The temperature is joined into the text as is, followed by "ºC".
                mens1 &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                mens1 &= vbCr
                mens1 &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr
                mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , mens1)
            ElseIf flagN = True And flagMy = True Then
                mens1 = T.T("The axial load is higher than the resistance axial load")
                mens1 &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                mens1 &= vbCr
                mens1 &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , mens1)
            ElseIf flagN = True And flagMz = True Then
                mens1 = T.T("The axial load is higher than the resistance axial load")
                mens1 &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                mens1 &= vbCr
                mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , mens1)
            ElseIf flagMy = True And flagMz = True Then
                mens1 = T.T("The design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr
                mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , mens1)
            ElseIf flagN = True Then
                mens1 = T.T("The axial load is higher than the resistance axial load")
                mens1 &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(Rand * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , mens1)
            ElseIf flagMy = True Then
                mens1 = T.T("The design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , mens1)
            ElseIf flagMz = True Then
                mens1 = T.T("The design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , mens1)
            End If
        End If

    End Function

    ''' <summary>
    ''' Pure-bending counterpart of checkNM. Classes come from classeMy() and classeMz() without an
    ''' axial force, and only moment flags exist. Unlike checkNM there is no check20 parameter, so
    ''' at 20 °C an exceeded moment always raises.
    ''' </summary>
    Public Function checkM(ByVal Medy As Double, ByVal Medz As Double, ByVal temperature As Double) As String
        ' As in checkNM, the result stays 0 and failures surface only as raised errors.
        checkM = 0

        Dim flagMy, flagMz As Boolean
        flagMy = False
        flagMz = False

        Dim mens1 As String
        Dim MyRnd As Double 'moment resistance in y-y axis
        Dim MzRnd As Double 'moment resistance in z-z axis

        'Check if is classe 4
        If (Medy <> 0 = True And Profile.classeMy() = 4) Or (Medz <> 0 = True And Profile.classeMz() = 4) Then
            ' The rule matches checkNM: one class-4 axis with a nonzero moment marks the whole
            ' section. Profile's class-4 properties are requested before the moduli are read.
            isClass4 = True

            'Calculate effective properties for class 4 section
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        'Calculate MyRd2 and Mzrd2
        'Select classes 1 and 2 or 3 and 4 to calculate MyRd2 and Mzrd2
        If (Profile.classeMy() >= 3 And Medy <> 0 = True) Or (Profile.classeMz() >= 3 And Medz <> 0 = True) Then
            ' An elastic choice on either loaded axis switches both axes to Wy and Wz. Both
            ' moments zero falls to the plastic moduli, but then neither can exceed them.
            MyRnd = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MzRnd = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        Else
            MyRnd = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MzRnd = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        End If

        'Verify if the applied M are higher than the bearing ones
        If Medy > MyRnd Then
            ' The comparison is strict and signed, as in checkNM.
            flagMy = True
        End If
        If Medz > MzRnd Then
            flagMz = True
        End If

        ' The codes 1037, 1039 and 1040 are the ones checkNM uses for the same moment-only
        ' combinations. A caller can therefore handle both checks alike.
        If temperature = 20 Then
            'Raises errors
            If flagMy = True And flagMz = True Then
                mens1 = T.T("The design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr
                mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , mens1)
            ElseIf flagMy = True Then
                mens1 = T.T("The design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , mens1)
            ElseIf flagMz = True Then
                mens1 = T.T("The design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , mens1)
            End If
        Else
            ' Same order and codes as the 20 °C branch, with the temperature written into the
            ' text.
            If flagMy = True And flagMz = True Then
                mens1 = T.T("The design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr
                mens1 &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , mens1)
            ElseIf flagMy = True Then
                mens1 = T.T("The design moment about the y-y axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , mens1)
            ElseIf flagMz = True Then
                mens1 = T.T("The design moment about the z-z axis is higher than the design")
                mens1 &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRnd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                mens1 &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , mens1)
            End If
        End If

    End Function

End Class
