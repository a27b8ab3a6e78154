' Checks a steel cross-section against design axial force and bending moments at a given
' temperature, and raises an error with a user-facing message when a resistance is exceeded. The
' checks rely on state held outside these methods. This includes the Profile object and its class
' functions. It also includes the isClass4 field, which each check sets before any kfy call reads
' it. When the section is class 4, Profile.Class4_Properties must run before
' Profile.Class4Properties is read. Each check first picks the section moduli from the section
' class, then builds resistances from fy20, kfy and gamaMfi. It then compares each load against
' its resistance and chooses one message and error number from the combination of exceeded checks.
Partial Public Class clsCrossSection
    Inherits clsGeneric

    ''' <summary>
    ''' Returns the Integer nReturn, which is never changed from 0, so a call that does not raise
    ''' returns "0". When AxialForceType is Tension, the tension class functions receive both Ned
    ''' and the moment. When it is Compression, only Ned is passed. At exactly 20 °C, no error is
    ''' raised unless check20 is True.
    ''' </summary>
    Public Function checkNM(ByVal AxialForceType As AxialForceEnum, ByVal Ned As Double, ByVal Medy As Double, ByVal Medz As Double, ByVal temperature As Double, ByVal check20 As Boolean) As String
        ' The % suffix types nReturn as Integer. Assigning it to the String result converts 0 to
        ' "0".
        Dim nReturn = 0%
        Dim bMy As Boolean = False
        Dim bMz As Boolean = False
        Dim bNed As Boolean = False
        Dim Msg As String
        Dim Mply, Mplz As Double
        Dim Wye_sup, Wye_inf As Double

        ' Npl_w is the axial resistance. For tension it is rescaled from Profile.A to
        ' Profile.Aorig. For example, with A = 80, Aorig = 100 and a design strength of 235, it is
        ' 80 × 235 = 18800 before rescaling and 18800 × 100 / 80 = 23500 after, which is Aorig ×
        ' 235.
        Dim Npl_w As Double

        'check if profile is class 4 for the combination
        If ((AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 4) _
            Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) _
            Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 4) _
            Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4)) Then

            ' This is a field, not a local. The kfy calls below read it, so it must be set before
            ' any resistance is computed. VB's And does not short-circuit, so every class function
            ' in the condition is evaluated even when a moment is zero.
            isClass4 = True
            ' Fills Profile.Class4Properties. The Iass branches below read WyEff_sup, WyEff_inf
            ' and zgg_eff from it, so those reads are only valid after this call.
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        'Check Ned resistance
        Npl_w = Profile.A * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        If AxialForceType = AxialForceEnum.Tension Then
            ' The base resistance uses Profile.A, which may be an effective area. Multiplying by
            ' Aorig / A makes the tension resistance depend on Aorig alone. Compression keeps
            ' Profile.A.
            Npl_w *= Profile.Aorig / Profile.A
        End If

        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) >= 3) _
           Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) >= 3) _
           Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) >= 3) _
           Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) >= 3) Then

            'Bending resistance moments
            If Profile.Type = clsSection.ProfileType.Iass And isClass4 And AxialForceType = AxialForceEnum.Compression Then
                ' This applies only to Iass sections that are class 4 under compression. The
                ' effective moduli for the top and bottom fibres each give a resistance.
                Wye_sup = Profile.Class4Properties.WyEff_sup * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
                Wye_inf = Profile.Class4Properties.WyEff_inf * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
                ' The smaller of the two governs. For example, resistances of 120e6 and 95e6 give
                ' Mply = 95e6.
                Mply = Math.Min(Wye_sup, Wye_inf)
                ' The z-axis uses the elastic modulus Wz even in the class-4 branch. No effective
                ' z modulus is read here.
                Mplz = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            Else
                ' For class 3 or class 4 outside the Iass compression case, the elastic moduli Wy
                ' and Wz are used on both axes. A class of 3 or higher on either loaded axis
                ' switches both axes.
                Mply = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
                Mplz = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            End If

        Else
            ' When no loaded axis reaches class 3, the plastic moduli Wply and Wplz are used.
            ' Every branch applies the same fy20 × kfy / gamaMfi factor.
            Mply = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            Mplz = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        End If

        'check NEd<Ned,red (clause 4.2.3 of EN 1993-1-2)
        If Ned > Npl_w Then bNed = True

        'check My
        If Profile.Type = clsSection.ProfileType.Iass And isClass4 And AxialForceType = AxialForceEnum.Compression Then
            ' This is the offset between the gross centroid zgg and the effective centroid. Under
            ' compression, Ned acting at this offset adds a moment about y.
            Dim dzg = Profile.zgg - Profile.Class4Properties.zgg_eff
            ' For example, with Medy = 50e6, Ned = 200e3 and dzg = 10, the checked moment is 50e6
            ' + 2e6 = 52e6, and bMy is set only if that exceeds Mply. A negative dzg lowers the
            ' checked moment.
            If Medy + Ned * dzg > Mply Then bMy = True
        Else
            ' The comparison uses the signed value, so a zero or negative Medy never sets bMy. The
            ' same holds for Medz against Mplz, and for Ned against Npl_w.
            If Medy > Mply Then bMy = True
        End If
        'check Mz
        If Medz > Mplz Then bMz = True

        ' Exact equality on a Double selects the "time t=0" wording. Any other temperature, such
        ' as 20.5, takes the branch that prints the temperature.
        If temperature = 20 Then
            ' When check20 is False at 20 °C, none of the flags bNed, bMy and bMz is acted on. The
            ' method then returns without raising, even if a resistance is exceeded.
            If check20 Then
                ' The branches test the widest combination first, so each case raises exactly one
                ' error. For example, with all three flags set, only 1034 is raised, not 1035 or
                ' 1038. The numbers run 1034 to 1040 in that order: all three, Ned+My, Ned+Mz,
                ' My+Mz, Ned, My, Mz.
                If bNed And bMy And bMz Then
                    Msg = T.T("The axial load is higher than the resistance axial load")
                    Msg = Msg & ChrW(13) & T.T("for time t=0 (=") & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                    Msg = Msg & ChrW(13)
                    Msg = Msg & ChrW(13) & T.T("and the design moment about the y-y axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    Msg = Msg & ChrW(13)
                    Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                    ' Err.Raise throws, so nothing after it in this method runs. The factors 0.001
                    ' and 0.000001 convert Npl_w and the moments into the kN and kNm units printed
                    ' in the message. Lines are separated with ChrW(13), with a vbCrLf before the
                    ' standard's name.
                    Err.Raise(1034, , Msg)
                ElseIf bNed And bMy Then
                    Msg = T.T("The axial load is higher than the resistance axial load")
                    Msg = Msg & ChrW(13) & T.T("for time t=0 (=") & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                    Msg = Msg & ChrW(13)
                    Msg = Msg & ChrW(13) & T.T("and the design moment about the y-y axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1035, , Msg)
                ElseIf bNed And bMz Then
                    Msg = T.T("The axial load is higher than the resistance axial load")
                    Msg = Msg & ChrW(13) & T.T("for time t=0 (=") & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                    Msg = Msg & ChrW(13)
                    Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1036, , Msg)
                ElseIf bMy And bMz Then
                    Msg = T.T("The design moment about the y-y axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    Msg = Msg & ChrW(13)
                    Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1037, , Msg)
                ElseIf bNed Then
                    Msg = T.T("The axial load is higher than the resistance axial load")
                    Msg = Msg & ChrW(13) & T.T("for time t=0 (=") & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                    Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1038, , Msg)
                ElseIf bMy Then
                    Msg = T.T("The design moment about the y-y axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                    Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1039, , Msg)
                ElseIf bMz Then
                    Msg = T.T("The design moment about the z-z axis is higher than the design")
                    Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                    Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1040, , Msg)
                End If
            End If
        Else
            ' These are the same combinations and error numbers as the 20 °C branch. The message
            ' prints the temperature value followed by " ºC" instead of "for time t=0".
            If bNed And bMy And bMz Then
                Msg = T.T("The axial load is higher than the resistance axial load")
                Msg = Msg & ChrW(13) & T.T("at ") & temperature & " ºC (=" & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msg = Msg & ChrW(13)
                Msg = Msg & ChrW(13) & T.T("and the design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                Msg = Msg & ChrW(13)
                Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , Msg)
            ElseIf bNed And bMy Then
                Msg = T.T("The axial load is higher than the resistance axial load")
                Msg = Msg & ChrW(13) & T.T("at ") & temperature & " ºC (=" & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msg = Msg & ChrW(13)
                Msg = Msg & ChrW(13) & T.T("and the design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , Msg)
            ElseIf bNed And bMz Then
                Msg = T.T("The axial load is higher than the resistance axial load")
                Msg = Msg & ChrW(13) & T.T("at ") & temperature & " ºC (=" & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msg = Msg & ChrW(13)
                Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , Msg)
            ElseIf bMy And bMz Then
                Msg = T.T("The design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                Msg = Msg & ChrW(13)
                Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , Msg)
            ElseIf bNed Then
                Msg = T.T("The axial load is higher than the resistance axial load")
                Msg = Msg & ChrW(13) & T.T("at ") & temperature & " ºC (=" & FormatarNum(Npl_w * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msg)
            ElseIf bMy Then
                Msg = T.T("The design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , Msg)
            ElseIf bMz Then
                Msg = T.T("The design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , Msg)
            End If
        End If

        ' This is reached only when no error was raised. That happens when no flag is set, or at
        ' 20 °C with check20 False.
        checkNM = nReturn
    End Function

    ''' <summary>
    ''' This is the bending-only counterpart of checkNM, with no axial force and no check20 switch.
    ''' At exactly 20 °C an exceeded moment always raises. Like checkNM, it returns "0" when nothing
    ''' is raised.
    ''' </summary>
    Public Function checkM(ByVal Medy As Double, ByVal Medz As Double, ByVal temperature As Double) As String

        ' As in checkNM, this Integer 0 is what the String result returns.
        Dim nReturn = 0%
        Dim bMy As Boolean = False
        Dim bMz As Boolean = False
        Dim Msg As String
        Dim Mply, Mplz As Double

        'check if profile is class 4 for the combination
        If (Medy <> 0 And Profile.classeMy() = 4) _
            Or (Medz <> 0 And Profile.classeMz() = 4) Then

            ' This sets the shared isClass4 field that the kfy calls below read. Class4_Properties
            ' still runs for a class-4 section, even though this method reads only Wy, Wz, Wply
            ' and Wplz afterwards.
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' The class functions here take no arguments, unlike the force-dependent ones in checkNM.
        ' For example, if classeMy() is 3 and Medy is non-zero, both axes use elastic moduli even
        ' if classeMz() is 1.
        If (Profile.classeMy() >= 3 And Medy <> 0) Or (Profile.classeMz() >= 3 And Medz <> 0) Then
            'Bending resistance moments
            Mply = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            ' There is no Iass effective-modulus case here. Class 4 sections also use Wy and Wz,
            ' with only kfy receiving isClass4.
            Mplz = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        Else
            ' Plastic moduli are used when neither loaded axis is class 3 or higher. A zero moment
            ' on an axis keeps that axis from forcing elastic moduli.
            Mply = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            Mplz = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        End If

        'check My
        If Medy > Mply Then bMy = True

        'check Mz
        If Medz > Mplz Then bMz = True

        ' The exact-equality test on temperature chooses between "time t=0" wording and the
        ' printed temperature, as in checkNM.
        If temperature = 20 Then
            ' The combined case is tested before the single cases, so both exceeded gives 1037 and
            ' never 1039 or 1040. These numbers match the moment-only codes used by checkNM.
            If bMy And bMz Then
                Msg = T.T("The design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13)
                Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , Msg)
            ElseIf bMy Then
                Msg = T.T("The design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , Msg)
            ElseIf bMz Then
                Msg = T.T("The design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment for time t=0 (=") & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , Msg)
            End If
        Else
            ' Same ordering and error numbers as the 20 °C branch. The temperature value is
            ' concatenated directly into the message text.
            If bMy And bMz Then
                Msg = T.T("The design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13)
                Msg = Msg & ChrW(13) & T.T("and the design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , Msg)
            ElseIf bMy Then
                Msg = T.T("The design moment about the y-y axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mply * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , Msg)
            ElseIf bMz Then
                Msg = T.T("The design moment about the z-z axis is higher than the design")
                Msg = Msg & ChrW(13) & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(Mplz * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msg = Msg & ChrW(13) & ChrW(13) & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , Msg)
            End If
        End If

        ' This is reached only when neither Medy nor Medz exceeds its resistance.
        checkM = nReturn
    End Function
End Class
