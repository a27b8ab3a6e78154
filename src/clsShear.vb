Option Strict On
Option Explicit On

Public Class clsShear
    Inherits clsGeneric

    ''' <summary>
    ''' Profile.Calculate runs first so the section properties read by Vrd and Av are current.
    ''' kfy_calc = 0 selects interpolation for the critical temperature; any other value selects the
    ''' expression.
    ''' </summary>
    Public Sub New(ByVal TheProfile As clsSection)
        'associated profile
        Profile = TheProfile
        'refresh profile calculations
        Profile.Calculate()
        If kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Expression
        End If
    End Sub


#Region "EN 1993-1-2"
    'EN 1993-1-2 Clause 4.2.3.2
    'shear
    'EN 1993-1-4 Chapter 6

    ''	EN 1993 - 1 - 2
    ''cl.	4.2.	3
    ''Design resistance	Vfi, Rd	Vfi, Rd at the temperature θ may be determined as follows:
    ''-shear resistance of non - slender transverse stiffeners	Vfi, Rd = kE, θ Vrd
    ''-shear resistance of slender transverse stiffeners	Vbfi, Rd = kE, θ Vbrd
    ''-combined shear resistance of slender web and slender flanges	Vbfi, Rd = kE, θ Vbrd
    ''where:	kE, θ and kf, θ are the temperature reduction factors taking due account of the effects mentioned in 4.2.1(1)
    ''Vrd,	Vbrd and	Vbrd	are the corresponding resistance values at ambient temperature

    ''4.2.3.3 Shear
    ''(1)
    ''	The shear	resistance	of a transverse stiffener	is	reduced in accordance with the shear strength	of steel	at	an elevated	temperature	Vfi,	Rd
    ''(2)
    ''	The web shear	resistance	at an elevated	temperature	may	be	obtained	using the temperature dependent design	values	of the yield strength	to	give the temperature dependent slenderness	and	reduction factor	for shear	buckling.
    Public Enum StiffenersShearEnum
        RigidEndPost = 0
        NonRigidEndPost = 1
    End Enum

    ''Major axis
    ''Verify that Ved<vb,fi,Rd
    ''Replace / Substituir hw by hw tc
    ''Replace fy by E fy tc and E related 
    ''Strength of webs between end-stiffeners and between end-stiffeners and flanges: Vbfi,Rd
    Public Function Vrd(ByVal MajorAxis As Boolean, ByVal Temperature As Double, ByVal eta_shear As Double, ByVal ShearEC3_1_5 As Boolean, ByVal ShearEC3_1_5_Stiffeners As StiffenersShearEnum) As DevolverResultadosS
        'initialize variables
        Vrd.tc = Temperature : Vrd.u0 = 0 : Vrd.message = ""
        Vrd.Vrd = 0
        If MajorAxis Then ' / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / MAJOR AXIS
            If ShearEC3_1_5 Then 'this option is enabled in the settings
                If Profile.Type = clsSection.ProfileType.I Then
                    ' Clear web height between the flanges; Iass subtracts its two flange
                    ' thicknesses t1 and t2.
                    hw = Profile.h - Profile.tf * 2
                ElseIf Profile.Type = clsSection.ProfileType.Iass Then
                    hw = Profile.h - Profile.t1 - Profile.t2
                Else
                    hw = Profile.h - Profile.tf * 2
                End If
                ' ε at temperature uses the reduced fy and E. E.g. fy20 = 355, kfy = 0.5, kE =
                ' 0.4, E = 210000 with unit factors 1 and 1000 give √(235/177.5·0.4) = 0.728.
                epsilon_w = Math.Sqrt(235 * MPa_units / (Profile.fy20 * kfy(Temperature, False)) * (Profile.E * kE(Temperature) / (210 * GPa_units)))
                '	Shear resistance of webs
                lambda_w = hw / (86.4 * Profile.tw * epsilon_w)
                '	For the contribution of the web to the shear resistance, the factor	x	should be obtained as follows:-
                If lambda_w < 0.83 / eta_shear Then
                    ' Below λw = 1.08 both end-post types give the same χw; they differ only from
                    ' 1.08 up.
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        chi_w = eta_shear
                    Else
                        chi_w = eta_shear
                    End If
                Else
                    If lambda_w >= (0.83 / eta_shear) And lambda_w < 1.08 Then
                        If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                            chi_w = 0.83 / lambda_w
                        Else
                            chi_w = 0.83 / lambda_w
                        End If
                    Else
                        ' E.g. hw = 500, tw = 6, ε = 0.728 give λw = 1.325. χw is then 1.37/2.025
                        ' = 0.677 with a rigid end post and 0.83/1.325 = 0.626 otherwise.
                        If lambda_w >= 1.08 Then
                            If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                                chi_w = 1.37 / (0.7 + lambda_w)
                            Else
                                chi_w = 0.83 / lambda_w
                            End If
                        End If
                    End If
                End If
                ' Results are in N, as the division by 1000 for kN in CriticalTemperature shows.
                VbwRd = chi_w * Profile.fy20 * kfy(Temperature, False) * hw * Profile.tw / (Math.Sqrt(3) * gamaMfi)

                Dim VbCRd As Double = eta_shear * Profile.fy20 * kfy(Temperature, False) * hw * Profile.tw / (Math.Sqrt(3) * gamaMfi)

                ' Caps the web term at its χw = η value and returns the smaller of the two.
                If VbwRd <= VbCRd Then
                    Vrd.Vrd = VbwRd
                Else
                    Vrd.Vrd = VbCRd
                End If
            Else 'VERSION: EC3_1_2 / this option is disabled in the settings
                'large majority of the profiles with aditional stiffeners or web slenderness hw/tw
                Vrd.Vrd = kfy(Temperature, False) * Profile.Av(MajorAxis, eta_shear) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
            End If
        Else 'Minor axis / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / / MINOR AXIS
            ' The minor axis always uses the shear area Av, whatever ShearEC3_1_5 is.
            Vrd.Vrd = kfy(Temperature, False) * Profile.Av(MajorAxis, eta_shear) * Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        End If
        Return Vrd
    End Function

    Public Function CriticalTemperature(ByVal MajorAxis As Boolean, ByVal Ved As Double, ByVal eta_shear As Double, ByVal ShearEC3_1_5 As Boolean, ByVal ShearEC3_1_5_Stiffeners As StiffenersShearEnum) As DevolverResultadosS
        'initialize variables
        CriticalTemperature.tc = 0
        CriticalTemperature.u0 = 0
        CriticalTemperature.message = ""
        CriticalTemperature.Vrd = 0
        Dim Vrd_dStruct As DevolverResultadosS
        Dim _Vrd As Double = Ved
        Dim message As String
        ' Resistance at 20 °C; it is also the denominator of u0.
        Vrd_dStruct = Vrd(MajorAxis, 20, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
        ' Equal shear passes; only a strictly larger Ved raises error 1003.
        If _Vrd > Vrd_dStruct.Vrd Then
            'the message returning error
            message = T.T("The design shear is higher than the design resistance shear for time t=0 (=" & FormatarNum(Vrd(MajorAxis, 20, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd / 1000, 3) & " kN)")
            message = message & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
            message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
            Err.Raise(1003, Description:=message)
        End If
        Dim Temperature As Double
        ' Linear scan at 0.01 °C, up to about 117 900 Vrd evaluations. The check above guarantees
        ' the 20 °C step passes, so a found tc is at least 20. If Ved is never exceeded below 1199
        ' °C, tc stays 0.
        For Temperature = 20 To 1199 Step 0.01
            If Ved > Vrd(MajorAxis, Temperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd Then
                ' Last temperature that still held.
                CriticalTemperature.tc = Temperature - 0.01
                Exit For
            End If
        Next
        ' Utilisation at ambient temperature; e.g. Ved = 150 kN against Vrd = 300 kN gives 0.5.
        CriticalTemperature.u0 = Ved / Vrd_dStruct.Vrd
        Return CriticalTemperature
    End Function




#End Region

#Region "AISC"

#End Region

#Region "ARSAC"


#End Region

End Class
