''' <summary>
''' Opened by InitialMenu (AdicionarMaterialDeRevestimento handler, wired to no menu item): only
''' New and ShowDialog are used.
''' </summary>
Public Class xlRevestimento
End Class
