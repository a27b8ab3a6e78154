''' <summary>
''' Runs a fixed steel-section check at form load: it configures a clsSection, opens the "HE 260 A"
''' profile from a data folder, calculates and classifies it, wraps it in a clsCrossSection and
''' reports the critical temperature under compression.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sect As New clsSection

        With sect
            .ActualTipoAco = clsSection.enumTiposAco.Carbono
            .UserDefined = False
            .fy20 = 235.0
            .E = 210000.0
        End With
        sect.Open("HE 260 A", "C:\data")
        sect.Calculate()
        sect.classeMz()
        sect.Class4_Properties(sect.SectionClass)
        Dim xs = New clsCrossSection(sect)
        Dim tc As Double
        ' Any exception from the temperature calculation is shown and ends the handler before the
        ' result message.
        Try
            tc = xs.CriticalTemperature(clsCrossSection.AxialForceEnum.Compression, 300000.0, 5.5 * 10 ^ 7, 3 * 10 ^ 6, 1.5 * 10 ^ 5,
                                         2 * 10 ^ 5, True).tc
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, title)
            Return
        End Try

        MsgBox("A temperatura critica é" & tc & vbCrLf & " ºC")
    End Sub
End Class
