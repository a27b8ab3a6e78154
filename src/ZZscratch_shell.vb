' TEMPORARY (owner: shell helper) - delete when the real type exists
Public Class clsNavigation
End Class
