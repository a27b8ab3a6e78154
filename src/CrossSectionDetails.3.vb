' Checks the form with HasInvalidValue; if it finds a problem, a warning box is shown and False is
' returned, otherwise True, leaving the shared message field empty either way.
Partial Public Class CrossSectionDetails
    Inherits System.Windows.Forms.Form

    Private Function CheckValues() As Boolean

        message = ""

        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If

        Return True
    End Function
End Class
