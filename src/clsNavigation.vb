''' <summary>
''' Where the user is in the program: which analysis was chosen on the main menu and which
''' exposure / fire screens belong to this run. The global instance is mdlGlobal.Navigation.
''' </summary>
Public Class clsNavigation
    ''' <summary>Only the web of the section is heated (the report text says which part).</summary>
    Public OnlyWeb As Boolean
    ''' <summary>Words for the heated part in the result sentences ("web has" / "flanges have").</summary>
    Public OnlyWebText As String = ""
    Public HasLocalizedFire As Boolean
    Public HasThermalOnly As Boolean
    Public HasCompartmentOnly As Boolean
    Public ExposicaoOutroSolido As Boolean
    Public HasK1 As Boolean
    Public isProfileI As Boolean

    ''' <summary>Caption of the analysis option chosen on the main menu.</summary>
    Public Mechanical As String = ""
    ''' <summary>The mechanical analysis form whose calcularintermedio the exposure screens call back.</summary>
    Public MechanicalForm As Object
End Class
