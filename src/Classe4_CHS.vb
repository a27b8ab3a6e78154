''' <summary>
''' The notice that a class 4 circular hollow section is taken at the critical temperature of 350 ºC (OK), or that
''' the calculation stops (Cancel).
''' </summary>
Public Class Classe4_CHS
End Class
