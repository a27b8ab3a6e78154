Option Explicit On
Imports System.Math
Imports System.Xml.XPath

Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

#Region "4.3 Cross-sections"


    'Verify the yielding resistance for bending, shear and bending with shear
    Public Function checkMV(ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double, ByVal temperature As Double) As String
        ' Assigning the integer 0 stores the string "0", which is what the caller gets back when
        ' no check fails, because every failing path leaves by Err.Raise instead of reaching the
        ' Return.
        Dim strError As String = 0
        ' Each flag becomes True only when its design force is strictly above the matching
        ' resistance; they start False so an unloaded or passing axis never triggers a message.
        Dim condMyRd As Boolean = False
        Dim condMzRd As Boolean = False
        Dim condVyRd As Boolean = False
        Dim condVzRd As Boolean = False

        ' isClass4 must be set before the resistances below, because every kfy call takes it. An
        ' axis counts when it carries a nonzero moment.
        If (Medy <> 0 And Profile.classeVMy = 4) Or (Medz <> 0 And Profile.classeVMz = 4) Then
            isClass4 = True
            ' Class4_Properties runs here, before Wy and Wz are read below, and only when a loaded
            ' axis is class 4.
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            ' Reset explicitly because isClass4 is a field that keeps its value between calls; a
            ' class 4 axis with zero moment does not count, e.g. Medy = 0 with classeVMy = 4 and
            ' Medz nonzero with classeVMz = 2 gives False.
            isClass4 = False
        End If

        'Moment resistance (EN1993-1-2 4.2.3.1)
        Dim myRd As Double
        Dim mzRd As Double
        ' If either loaded axis is class 3 or higher, both axes use the elastic moduli Wy and Wz,
        ' even when the other axis is class 1 or 2; for example classeVMy = 2 and classeVMz = 3
        ' with both moments nonzero takes this branch for myRd as well.
        If (Medy <> 0 And Profile.classeVMy >= 3) Or (Medz <> 0 And Profile.classeVMz >= 3) Then
            ' kfy receives the isClass4 flag set above. Worked: Wy = 1000000, fy20 = 355, kfy =
            ' 0.5 and gamaMfi = 1 give 177500000, which the messages print as 177.5 kNm after the
            ' 0.000001 factor.
            myRd = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            mzRd = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        ElseIf (Medy <> 0 And Profile.classeVMy < 3) Or (Medz <> 0 And Profile.classeVMz < 3) Then
            ' Plastic moduli are used only when every loaded axis is class 1 or 2, since any
            ' loaded axis of class 3 or 4 was caught by the first test. The messages print moments
            ' times 0.000001 as kNm, so these values are held in N·mm.
            myRd = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            mzRd = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        Else
            ' This is reached whenever neither axis has a nonzero moment,
            ' for example pure shear or all-zero forces. Those inputs raise 1022.
            strError = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
            ' Err.Raise leaves the method here, so the shear resistances below are never computed
            ' for such input.
            Err.Raise(1022, , strError)
        End If

        'Shear resistance (EN1993-1-2 4.2.3.2)
        Dim vyRd As Double = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi)
        ' Av is called with True for the y axis and False for z; both use the same fy20 * kfy /
        ' (Sqrt(3) * gamaMfi) factor. Worked: Av = 1000, fy20 = 355, kfy = 1 and gamaMfi = 1 give
        ' 355000 / 1.732 ≈ 204963, printed as 204.963 kN through the 0.001 factor.
        Dim vzRd As Double = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi)

        'Verification

        If Abs(Medy) > myRd Then condMyRd = True
        ' The four comparisons use magnitudes, so a negative design force is checked like a positive one. A
        ' force exactly equal to its resistance also passes.
        If Abs(Medz) > mzRd Then condMzRd = True
        If Abs(Vedy) > vyRd Then condVyRd = True
        If Abs(Vedz) > vzRd Then condVzRd = True

        ' An exact comparison with 20 selects the wording: at 20 the messages refer to time t=0,
        ' otherwise they print the temperature in ºC, so a value such as 20.0001 takes the second
        ' branch.
        If temperature = 20 Then
            ' The ElseIf chain reports only the first matching combination, in this order: all
            ' four, y shear with y moment, z shear with z moment, both moments, both shears, then
            ' each single check. Worked: if Vy, Vz and My exceed but Mz does not, the y pair
            ' matches first and raises 1035, and the z shear excess is not mentioned.
            If condVyRd And condVzRd And condMyRd And condMzRd = True Then
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ") + vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError += vbCr
                strError = strError & vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' Err.Raise throws, so control leaves the method and the caller's error handler
                ' receives this number together with the built message.
                Err.Raise(1034, , strError)

            ElseIf condVyRd And condMyRd = True Then
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , strError)

            ElseIf condVzRd And condMzRd = True Then
                strError = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , strError)

            ElseIf condMyRd And condMzRd = True Then
                strError = T.T("The design moment about the y-y axis is higher than the design")
                strError = strError & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError += vbCr
                strError = strError & vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , strError)

            ElseIf condVyRd And condVzRd = True Then
                ' Both shears exceeded, and each shear exceeded alone, share code 1038, so the
                ' caller cannot tell these cases apart by number.
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ") + vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , strError)

            ElseIf condVyRd = True Then
                ' Also reached when the y shear and the z moment both exceed, since no pair test
                ' covers that mix; the message then names only the y shear.
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , strError)

            ElseIf condVzRd = True Then
                ' Likewise reached when the z shear and the y moment both exceed, and only the z
                ' shear is reported.
                strError = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , strError)

            ElseIf condMyRd = True Then
                ' Moment-only failures have separate codes: 1039 for the y axis and 1040 for the z
                ' axis.
                strError = T.T("The design moment about the y-y axis is higher than the design")
                strError = strError & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , strError)

            ElseIf condMzRd = True Then
                strError = T.T("The design moment about the z-z axis is higher than the design")
                strError = strError & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , strError)
            End If
        Else

            ' Same priority order and error codes as the 20 ºC branch; only the wording differs,
            ' with the temperature value inserted into each line.
            If condVyRd And condVzRd And condMyRd And condMzRd = True Then
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError = strError & vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError = strError & vbCr & vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError = strError & vbCr & vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , strError)

            ElseIf condVyRd And condMyRd = True Then
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError = strError & vbCr & vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , strError)

            ElseIf condVzRd And condMzRd = True Then
                strError = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" + FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError = strError & vbCr & vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , strError)

            ElseIf condMyRd And condMzRd = True Then
                strError = T.T("The design moment about the y-y axis is higher than the design")
                strError = strError & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError = strError & vbCr & vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , strError)

            ElseIf condVyRd And condVzRd = True Then
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError = strError & vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , strError)

            ElseIf condVyRd = True Then
                strError = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(vyRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , strError)

            ElseIf condVzRd = True Then
                strError = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(vzRd * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                strError += vbCr
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , strError)

            ElseIf condMyRd = True Then
                strError = T.T("The design moment about the y-y axis is higher than the design")
                strError = strError & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(myRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , strError)

            ElseIf condMzRd = True Then
                strError = T.T("The design moment about the z-z axis is higher than the design")
                strError = strError & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(mzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                strError = strError & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , strError)
            End If
        End If

        ' Reached only when no flag is set, and then returns "0" from the initialisation.
        Return strError
    End Function
#End Region

End Class
