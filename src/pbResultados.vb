''' <summary>
''' Progress window shown by the heating routines of _Curvas while they step the temperatures.
''' The routines set ProgressBar1 (Minimum, Maximum, Value) and close the window when done.
''' </summary>
Public Class pbResultados

End Class
