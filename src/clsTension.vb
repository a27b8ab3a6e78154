''' <summary>
''' Turns an axial load into a critical temperature for a section. The constructor computes the
''' section first, then uses interpolation when kfy_calc is 0 and the expression otherwise.
''' CriticalTemperature forms the ratio u0, raises error 1000 when u0 exceeds kfy at 20, and passes
''' u0 to tempcrit. Nrd gives the design resistance at one temperature.
''' </summary>
Public Class clsTension

    Inherits clsGeneric

    Sub New(ByVal TheProfile As clsSection)
        Profile = TheProfile
        Profile.Calculate()
        If kfy_calc = 0 Then
            HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.Interpolation
        Else
            HowToEvaluateCriticalTemperature = clsGeneric.HowToEvaluateCriticalTemperatureEnum.[Expression]
        End If
    End Sub


    Public Function CriticalTemperature(ByVal Ned) As Double

        Dim temperaturas_res As Double = 0

        ' For example, Ned 500000 with gamaMfi 1, A 5000 and fy20 200 gives u0 = 0.5.
        u0 = Ned * gamaMfi / (Profile.A * Profile.fy20)

        If u0 > kfy(20, False) Then
            Dim strsg As String = T.T("The axial load is higher than the resistance axial load for time t=0 (=", New String() {}) & Nrd(20) / 1000 & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!", New String() {})
            strsg &= vbCr & T.T("Select another profile or take another yield strength.", New String() {})
            Err.Raise(1000, , strsg)
        End If
        temperaturas_res = tempcrit(u0, False)
        Return temperaturas_res
    End Function
    Public Function Nrd(ByRef Temperature As Double) As Double
        Nrd = Profile.A * kfy(Temperature, False) * Profile.fy20 / gamaMfi
    End Function
End Class
