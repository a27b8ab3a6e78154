' Checks a steel cross-section, at 20 degrees or at a higher temperature, against a design axial
' force, two bending moments and two shears, and reports any exceedance by raising a numbered
' error. checkNMV first classifies each axis that carries a moment through the Profile's
' classification functions. That result sets the shared isClass4 flag and decides whether moment
' resistance uses Wy/Wz or Wply/Wplz, and a class 4 result with no class 3 axis stops the check.
' It then derives the axial and shear resistances, each scaled by kfy(temperature, isClass4) and
' divided by gamaMfi, and sets one flag per exceeded action. An ordered ElseIf chain then lets the
' first matching flag combination pick the message and an error number from 1034 to 1040. The
' wording depends on whether temperature is exactly 20, but both chains raise the same error
' number for the same flag combination.
Imports System.Math
Partial Public Class clsCrossSection
    Inherits clsGeneric

#Region " Check NMV "
    ''' <summary>
    ''' Check the cross-section resistance foa bending moment and shear
    ''' for class 1,2 and 3 profiles.
    ''' </summary>
    ''' <param name="AxialForceType">Enumeration that indicates the type of axial force.</param>
    ''' <param name="Ned">Design axial</param>
    Public Function checkNMV(ByVal AxialForceType As AxialForceEnum, _
                             ByVal Ned As Double, _
                             ByVal Medy As Double, _
                             ByVal Medz As Double, _
                             ByVal Vedy As Double, _
                             ByVal Vedz As Double, _
                             ByVal temperature As Double) As String

        ' The check result reaches the caller only through Err.Raise. msgErr is assigned here,
        ' never changed afterwards, and is what the method returns when nothing is exceeded.
        Dim msgErr As String = 0
        ' One flag per action: axial, y moment, z moment, y shear and z shear. Each is set by its
        ' own comparison below, and only the set of flags, not how far an action exceeds its
        ' resistance, selects the error branch.
        Dim ErratNmedy As Boolean = False
        Dim ErratNmedz As Boolean = False
        Dim ErratN As Boolean = False
        Dim ErratVedy As Boolean = False
        Dim ErratVedz As Boolean = False
        ' Built only inside a branch that raises at once, so its text is never returned.
        Dim Msgerror As String
        ' Mply and Mplz keep their default of zero when both moments are zero, because the
        ' classification If assigns them only when some moment is nonzero.
        Dim Mply, Mplz, Nt, VplRdy, VplRdz As Double

        ' Only axes with a nonzero moment count. Compression classifies with classeNMy/classeNMz
        ' from Ned alone, and tension uses classeFTy/classeFTz with Ned and that axis's moment. A
        ' class 4 result on any one loaded axis marks the section class 4. VB And/Or do not
        ' short-circuit, so every classification call in this condition runs whatever
        ' AxialForceType is and whether or not the moment is zero. Only the combined result is
        ' filtered.
        If (((AxialForceType = AxialForceEnum.Compression) And (Medy <> 0) And (Profile.classeNMy(Ned) = 4)) _
            Or ((AxialForceType = AxialForceEnum.Compression) And (Medz <> 0) And (Profile.classeNMz(Ned) = 4)) _
            Or ((AxialForceType = AxialForceEnum.Tension) And (Medy <> 0) And (Profile.classeFTy(Ned, Medy) = 4)) _
            Or ((AxialForceType = AxialForceEnum.Tension) And (Medz <> 0) And (Profile.classeFTz(Ned, Medz) = 4))) _
            Then
            ' isClass4 is declared outside this method, is read by every kfy call below, and keeps
            ' its value after the method returns. Class4_Properties is called with
            ' Profile.SectionClass before any resistance is computed, so anything it sets on the
            ' Profile is in place when W, A and Av are read.
            isClass4 = True
            ' chama as propriedades da seção com as faces totalmente efectivas
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            ' Reset on each call so a class 4 state left by an earlier check does not carry into
            ' this one.
            isClass4 = False
        End If


        ' A class 3 axis takes precedence over class 1 or 2. If any loaded axis is class 3, both
        ' Mply and Mplz use Wy and Wz. Example: compression with both moments nonzero, y class 2
        ' and z class 3, lands here. One axis class 3 and the other class 4 also lands here, with
        ' isClass4 already True, so kfy receives True.
        If (((AxialForceType = AxialForceEnum.Compression) And (Medy <> 0) And (Profile.classeNMy(Ned) = 3)) _
         Or ((AxialForceType = AxialForceEnum.Compression) And (Medz <> 0) And (Profile.classeNMz(Ned) = 3)) _
         Or ((AxialForceType = AxialForceEnum.Tension) And (Medy <> 0) And (Profile.classeFTy(Ned, Medy) = 3)) _
         Or ((AxialForceType = AxialForceEnum.Tension) And (Medz <> 0) And (Profile.classeFTz(Ned, Medz) = 3))) _
            Then
            ' quando houver esforço axial (calculado pela
            ' função classeNMy/z), se não, quando houver momento positivo 

            ' módulos resistentes com faces efectivas
            Mply = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            ' Both moments come from the same branch even when only one axis is loaded. With Medz
            ' = 0, Mplz is still computed here, and the z check below passes for any Mplz of zero
            ' or more.
            Mplz = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        ElseIf (Not isClass4) And (((AxialForceType = AxialForceEnum.Compression) And (Medy <> 0) And (Profile.classeNMy(Ned) < 3)) _
             Or ((AxialForceType = AxialForceEnum.Compression) And (Medz <> 0) And (Profile.classeNMz(Ned) < 3)) _
             Or ((AxialForceType = AxialForceEnum.Tension) And (Medy <> 0) And (Profile.classeFTy(Ned, Medy) < 3)) _
             Or ((AxialForceType = AxialForceEnum.Tension) And (Medz <> 0) And (Profile.classeFTz(Ned, Medz) < 3))) Then
            ' The guard above repeats the class tests with < 3. The Not isClass4 term stops a
            ' section with one class 4 axis and one class 1 or 2 axis from taking the plastic
            ' moduli; such a section falls to the error branch instead.
            Mply = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            ' Example: Wplz = 200000, fy20 = 275, kfy = 1 and gamaMfi = 1 give Mplz = 55000000,
            ' which the messages show as 55 kNm through the 0.000001 factor.
            Mplz = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
        ElseIf (Medy = 0) And (Medz = 0) Then
            ' With no moment Mply and Mplz stay at zero and only the axial and shear
            ' resistances below are checked.
        Else
            ' Reached when a loaded axis is class 4 and no loaded axis is class 3, so this call
            ' stops with error 1022 before any resistance is computed.
            Msgerror = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
            ' The message goes through T.T before raising, and callers tell this case apart by the
            ' number 1022. No flag is evaluated on this path.
            Err.Raise(1022, , Msgerror)
        End If

        ' resistência à tracção
        Nt = Profile.A * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi


        ' Compression keeps the resistance based on Profile.A; only tension rescales it.
        If (AxialForceType = AxialForceEnum.Tension) Then
            ' Multiplying by Aorig / A replaces A with Aorig, so Nt = Aorig * fy20 * kfy /
            ' gamaMfi. Example: A = 4000, Aorig = 5000, fy20 = 275, kfy = 1 and gamaMfi = 1 raise
            ' Nt from 1100000 to 1375000, shown as 1375 kN.
            Nt *= Profile.Aorig / Profile.A
        End If

        ' The shear area comes from Profile.Av, with True selecting y and False selecting z, and
        ' the same eta_shear for both. Dividing by Sqrt(3) turns the yield stress into a shear
        ' yield stress. Example: Av = 1000, fy20 = 275, kfy = 1 and gamaMfi = 1 give 275000 /
        ' 1.732 ≈ 158771, printed as 158.771 kN.
        VplRdy = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi)
        ' Same expression as VplRdy; only the first Av argument differs.
        VplRdz = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi)

        ' detecção de erros:
        If Ned > Nt Then
            ' A negative Ned never sets this flag, whatever its size.
            ErratN = True
        End If
        ' Moments and shears are compared by magnitude, while the axial check above compares Ned
        ' as given. An action exactly equal to its resistance passes.
        If Abs(Medy) > Mply Then
            ' A nonzero moment always has a resistance here, because the classification If either
            ' assigned Mply and Mplz or raised 1022. Only a zero moment can meet the zero default,
            ' and that never exceeds it.
            ErratNmedy = True
        End If
        ' Same rule as the y moment, compared with Mplz from the same classification branch.
        If Abs(Medz) > Mplz Then
            ErratNmedz = True
        End If
        ' Each of the five flags is set by its own comparison. No resistance here is reduced by
        ' another action.
        If Abs(Vedy) > VplRdy Then
            ErratVedy = True
        End If
        ' An action equal to VplRdz leaves the flag False.
        If Abs(Vedz) > VplRdz Then
            ErratVedz = True
        End If

        ' Exact equality on a Double. 20 selects the "for time t=0" wording, and any other value
        ' selects the chain that prints the temperature with ºC. Both chains test the same flag
        ' combinations in the same order.
        If (temperature = 20) Then

            ' Branches are tried top to bottom and the first match raises, so wider combinations
            ' must stay above narrower ones. With all five flags False no branch fires and the
            ' method returns normally. Any other combination reaches a branch, because the ErratN
            ' = False part ends with single-flag tests and ErratN = True alone is tested last.
            If (ErratN = False And ErratVedy = True And ErratVedz = True And ErratNmedy = True And ErratNmedz = True) Then
                'erro 1034
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                ' Shear resistances are multiplied by 0.001 to print kN, and moments below by
                ' 0.000001 to print kNm. The wording therefore assumes values held in N and N·mm.
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                ' A lone vbCr leaves a blank line that separates the shear part from the moment
                ' part of the message.
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                ' vbCrLf before the standard's name only breaks the line, like vbCr elsewhere.
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' 1034 is shared by several combinations, including ones with ErratN True, so the
                ' number alone does not say which actions failed; the text does.
                Err.Raise(1034, , Msgerror)

            ElseIf (ErratN = False And ErratVedy = True And ErratVedz = True And ErratNmedy = True And ErratNmedz = True) Then
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , Msgerror)

            ElseIf (ErratN = False And ErratVedy = True And ErratNmedy = True) Then
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' 1035 is raised whenever the y moment fails together with the y shear, the axial
                ' load, or both.
                Err.Raise(1035, , Msgerror)

            ElseIf (ErratN = False And ErratVedz = True And ErratNmedz) Then
                Msgerror = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' 1036 is the z counterpart of 1035: the z moment together with the z shear, the
                ' axial load, or both.
                Err.Raise(1036, , Msgerror)

            ElseIf (ErratN = False And ErratNmedy = True And ErratNmedz = True) Then
                Msgerror = T.T("The design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' 1037 is used only for this pair of moment flags with ErratN False.
                Err.Raise(1037, , Msgerror)

            ElseIf (ErratN = False And ErratVedy = True And ErratVedz = True) Then
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' 1038 covers any combination of shear and axial flags without a moment flag.
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = False And ErratVedy) Then
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = False And ErratVedz) Then
                Msgerror = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = False And ErratNmedy) Then
                Msgerror = T.T("The design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' 1039 belongs to the y moment alone.
                Err.Raise(1039, , Msgerror)

            ElseIf (ErratN = False And ErratNmedz) Then
                Msgerror = T.T("The design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                ' z moment alone, the last single-flag branch before those for a failed axial load.
                Err.Raise(1040, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True And ErratVedz = True And ErratNmedy = True And ErratNmedz) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                ' Nt is printed the same way for tension and compression; for tension it already
                ' holds the Aorig-based value.
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True And ErratNmedy = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , Msgerror)

            ElseIf (ErratN = True And ErratVedz = True And ErratNmedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , Msgerror)

            ElseIf (ErratN = True And ErratNmedy = True And ErratNmedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True And ErratVedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = True And ErratVedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = True And ErratNmedy = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , Msgerror)

            ElseIf (ErratN = True And ErratNmedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , Msgerror)

            ElseIf (ErratN = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("for time t=0 (=") & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)
            End If
            'FIM
        Else
            ' Same combinations, order and error numbers as the 20 chain, with the temperature
            ' inserted into the text.
            If (ErratN = False And ErratVedy = True And ErratVedz = True And ErratNmedy = True And ErratNmedz) Then
                'erro 1034
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , Msgerror)

            ElseIf (ErratN = False And ErratVedy = True And ErratNmedy = True) Then
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , Msgerror)

            ElseIf (ErratN = False And ErratVedz = True And ErratNmedz) Then
                Msgerror = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , Msgerror)

            ElseIf (ErratN = False And ErratNmedy = True And ErratNmedz = True) Then
                Msgerror = T.T("The design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1037, , Msgerror)

            ElseIf (ErratN = False And ErratVedy = True And ErratVedz = True) Then
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = False And ErratVedy) Then
                Msgerror = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = False And ErratVedz) Then
                Msgerror = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = False And ErratNmedy) Then
                Msgerror = T.T("The design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , Msgerror)

            ElseIf (ErratN = False And ErratNmedz) Then
                Msgerror = T.T("The design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1040, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True And ErratVedz = True And ErratNmedy = True And ErratNmedz) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True And ErratNmedy = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , Msgerror)

            ElseIf (ErratN = True And ErratVedz = True And ErratNmedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , Msgerror)

            ElseIf (ErratN = True And ErratNmedy = True And ErratNmedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1034, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True And ErratVedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = True And ErratVedy = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdy * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = True And ErratVedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum((VplRdz * 0.001), 3) & T.T(" kN) according to EN1993-1-2 ")
                Msgerror &= vbCr
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)

            ElseIf (ErratN = True And ErratNmedy = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the y-y axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mply * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1035, , Msgerror)

            ElseIf (ErratN = True And ErratNmedz = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                Msgerror &= vbCr
                Msgerror &= vbCr & T.T("and the design moment about the z-z axis is higher than the design")
                Msgerror &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum((Mplz * 0.000001), 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1036, , Msgerror)

            ElseIf (ErratN = True) Then
                Msgerror = T.T("The axial load is higher than the resistance axial load")
                Msgerror &= vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum((Nt * 0.001), 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")
                Msgerror &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1038, , Msgerror)
            End If
        End If

        ' Reached only when no flag is set. msgErr still holds its initial value, so success is
        ' signalled by the absence of a raised error, not by this return value.
        Return msgErr
    End Function

#End Region
End Class
