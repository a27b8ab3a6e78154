''' <summary>
''' Reduction factors of steel at the temperature the user types: carbon steel (kfy, kE) and the
''' stainless grades for each product form (kfySSCold/Hot1/Hot2/Sections, kESS).
''' </summary>
Public Class ReductionFactors
    Private ReadOnly StainlessGrades As String() = {"Grade 1.4301", "Grade 1.4401/1.4404", "Grade 1.4571", "Grade 1.4003", "Grade 1.4462"}

    Private Sub ReductionFactors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Calculate()
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Calculate()
    End Sub

    ''' <summary>
    ''' The factor functions read the global profile's steel, so each grade is set on it in turn
    ''' and the user's steel is put back afterwards.
    ''' </summary>
    Private Sub Calculate()
        dgvFactors.Rows.Clear()
        Dim txt As String = Replace(Trim(txtTemperature.Text), ",", ".")
        If Not IsNumeric(txt) OrElse Val(txt) < 20 OrElse Val(txt) > 1200 Then
            MsgBox(T.T("Please enter a temperature between 20 and 1200 ºC."), vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim temperature As Double = Val(txt)

        Dim keepType As clsSection.enumTiposAco = profile.ActualTipoAco
        Dim keepSteel As String = profile.selected_steel
        Try
            profile.ActualTipoAco = clsSection.enumTiposAco.Carbono
            dgvFactors.Rows.Add(T.T("Carbon steel"), "", FormatarNum(kfy(temperature), 3), FormatarNum(kE(temperature), 3))

            For Each grade As String In StainlessGrades
                profile.selected_steel = grade
                dgvFactors.Rows.Add(T.T("Stainless steel ") & grade, T.T("Cold rolled strip"), FormatarNum(kfySSCold(temperature), 3), FormatarNum(kESS(temperature), 3))
                dgvFactors.Rows.Add("", T.T("Hot rolled strip"), FormatarNum(kfySSHot1(temperature), 3), FormatarNum(kESS(temperature), 3))
                dgvFactors.Rows.Add("", T.T("Hot rolled plate"), FormatarNum(kfySSHot2(temperature), 3), FormatarNum(kESS(temperature), 3))
                dgvFactors.Rows.Add("", T.T("Bars, rods and sections"), FormatarNum(kfySSSections(temperature), 3), FormatarNum(kESS(temperature), 3))
            Next
        Finally
            profile.ActualTipoAco = keepType
            profile.selected_steel = keepSteel
        End Try
    End Sub
End Class
