''' <summary>
''' Expands text: each literal \n becomes a line break and each %i becomes argument i.
''' ConvertAndCopy reverses the break step, normalising breaks to CRLF and copying them to the
''' clipboard as \n.
''' </summary>
Public Class clsTranslation
    Public Function T(ByVal txt As String, ByVal ParamArray Arg() As String) As String
        txt = Replace(txt, "\n", vbCrLf)
        If Arg.Length > 0 Then
            For i As Integer = 0 To Arg.Length - 1
                txt = Replace(txt, "%" & i, Arg(i))
            Next
        End If
        Return txt
    End Function
    Public Sub ConvertAndCopy(ByVal txt As String)
        txt = Replace(Replace(txt, vbCrLf, vbCr), vbCr, vbCrLf)
        Clipboard.SetText(Replace(txt, vbCrLf, "\n"))
    End Sub
End Class
