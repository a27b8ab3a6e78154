''' <summary>
''' Opened by InitialMenu (Customize handler, wired to no menu item): only New and ShowDialog
''' are used.
''' </summary>
Public Class xlCamadas
End Class
