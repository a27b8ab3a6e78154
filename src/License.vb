''' <summary>
''' Shows the licence agreement, read-only. The agreement text is not in the sources: txtLicense
''' is an empty placeholder.
''' </summary>
Public Class License
End Class
