' TEMPORARY (owner: details helper) - delete when the real types exist
Public Enum DrawSectionType
    Gross
End Enum
Public Class Condition
End Class
