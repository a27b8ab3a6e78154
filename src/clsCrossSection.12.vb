Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class clsCrossSection
    Inherits clsGeneric

    Enum AxialForceEnum
        Tension
        Compression
    End Enum


#Region "Capacidade Resistente"
    Public Function checkN(ByVal Ned As Double, ByVal temperature As Double, ByVal check20 As Boolean) As String
        ' Assigning 0 makes this the string "0", and no line below changes it, so the function
        ' always returns "0". Failures are reported only through Err.Raise.
        Dim ReportString As String = 0
        Dim notResN As Boolean = False
        Dim notResM As Boolean = False
        Dim notResMy As Boolean = False
        Dim ErrorMessage As String

        ' Class4_Properties must run before anything reads Profile.Class4Properties. The effective
        ' moduli and effective centroid used below come from that call.
        If Profile.ClasseCompr = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' Design axial resistance is gross area × fy20 × kfy reduction ÷ gamaMfi. For example,
        ' A=5000, fy20=355, kfy=0.5 and gamaMfi=1.0 give 887500, shown below as 887.500 kN.
        Dim NcRd As Double = Profile.A * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi

        Dim MyEd As Double
        Dim MRd_y As Double
        Dim MRd_ycEff As Double     'tension at outstand tip due to combination of an axial force and bending moment (my)

        ' Top and bottom effective moduli give different resistances, and the smaller one governs.
        ' MyEd is assigned only here, and notResM is set only under this same condition, so MyEd
        ' is never read unassigned.
        If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then
            MRd_ycEff = Profile.Class4Properties.WyEff_sup * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MRd_y = Profile.Class4Properties.WyEff_inf * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            MyEd = Min(MRd_ycEff, MRd_y)    'deve ser verificado para as expressões (4.2.4.2c) e (4.2.4.2d)
        End If

        If Ned > NcRd Then notResN = True

        If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then
            ' The axial force acting at the gross centroid is eccentric to the effective centroid
            ' by DeltaMy. Abs covers a shift in either direction.
            Dim DeltaMy As Double = Profile.zgg - Profile.Class4Properties.zgg_eff
            If Abs(Ned * DeltaMy) > MyEd Then notResM = True
        End If

        ' At 20 ºC the check is optional through check20. At any other temperature, a failed check
        ' always raises an error.
        If temperature = 20 Then
            If check20 Then
                If notResN And notResM Then
                    ErrorMessage = T.T("The axial load is higher than the resistance axial load") & vbCr &
                                     T.T("for time t=0 (=") & FormatarNum(NcRd * 10 ^ -3, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr &
                                   vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr &
                                    T.T("resistance moment for time t=0 (=") & FormatarNum(MyEd * 10 ^ -6, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    ErrorMessage = ErrorMessage & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1035, , ErrorMessage)
                ElseIf notResN Then
                    ErrorMessage = T.T("The axial load is higher than the resistance axial load") & vbCr &
                                     T.T("for time t=0 (=") & FormatarNum(NcRd * 10 ^ -3, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                    ErrorMessage = ErrorMessage & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1038, , ErrorMessage)
                ElseIf notResM Then
                    ErrorMessage = T.T("The design moment about the y-y axis is higher than the design") & vbCr &
                                    T.T("resistance moment for time t=0 (=") & FormatarNum(MyEd * 10 ^ -6, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    ErrorMessage = ErrorMessage & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1039, , ErrorMessage)
                End If
            End If
        Else
            If notResN And notResM Then
                ErrorMessage = T.T("The axial load is higher than the resistance axial load") & vbCr &
                                 T.T("at ") & temperature & " ºC (=" & FormatarNum(NcRd * 10 ^ -3, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr &
                               vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr &
                                T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyEd * 10 ^ -6, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                ErrorMessage = ErrorMessage & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , ErrorMessage)
            ElseIf notResN Then
                ErrorMessage = T.T("The axial load is higher than the resistance axial load") & vbCr &
                                T.T("at ") & temperature & " ºC (=" & FormatarNum(NcRd * 10 ^ -3, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                ErrorMessage = ErrorMessage & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , ErrorMessage)
            ElseIf notResM Then
                ErrorMessage = T.T("The design moment about the y-y axis is higher than the design") & vbCr &
                                T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyEd * 10 ^ -6, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                ErrorMessage = ErrorMessage & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , ErrorMessage)
            End If
        End If
        ' This line is reached only when no check failed or when the 20 ºC check was skipped.
        Return ReportString
    End Function
#End Region

End Class
