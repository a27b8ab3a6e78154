''' <summary>
''' Declares the mechanical response kinds; LocalizedFire shares Localized's value, so the two
''' compare equal.
''' </summary>
Public Class clsTeste

    Public Enum enumMechanicResponseType
        Normal
        Parametric
        Localized
        LocalizedFire = Localized
    End Enum
End Class
