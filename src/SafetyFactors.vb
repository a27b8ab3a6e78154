''' <summary>
''' Partial safety factors kept in My.Settings: γM0, γM1 and γM,fi for carbon steel, γM0 and γM,fi
''' for stainless steel. OK saves them; the callers then read txtGamaM0CarbonSteel and
''' txtGamaMfiCarbonSteel.
''' </summary>
Public Class SafetyFactors
    ''' <summary>
    ''' VisibleChanged also fires on hiding; the boxes are reloaded from My.Settings only on
    ''' showing, so unsaved edits are dropped the next time the form opens.
    ''' </summary>
    Private Sub SafetyFactors_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        With My.Settings
            txtGamaM0CarbonSteel.Text = .UserGamaM0
            txtGamaM1CarbonSteel.Text = .UserGamaM1
            txtGamaMfiCarbonSteel.Text = .UserGamaMfi
            txtGamaM0StainlessSteel.Text = .UserGamaM0SS
            txtGamaMfiStainlessSteel.Text = .UserGamaMfiSS
        End With
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Each box is trimmed and its comma made a point, e.g. "1,1" becomes "1.1". The first box
        ' that is not a positive number gets focus, and nothing is saved.
        For Each txt As TextBox In New TextBox() {txtGamaM0CarbonSteel, txtGamaM1CarbonSteel, txtGamaMfiCarbonSteel, txtGamaM0StainlessSteel, txtGamaMfiStainlessSteel}
            txt.Text = Replace(Trim(txt.Text), ",", ".")
            If Not IsNumeric(txt.Text) OrElse Val(txt.Text) <= 0 Then
                MsgBox(T.T("Please enter a positive number!"), vbExclamation, Me.Text)
                txt.Focus()
                Exit Sub
            End If
        Next
        With My.Settings
            .UserGamaM0 = txtGamaM0CarbonSteel.Text
            .UserGamaM1 = txtGamaM1CarbonSteel.Text
            .UserGamaMfi = txtGamaMfiCarbonSteel.Text
            .UserGamaM0SS = txtGamaM0StainlessSteel.Text
            .UserGamaMfiSS = txtGamaMfiStainlessSteel.Text
        End With
        ' Save persists the values across runs; DialogResult OK tells a ShowDialog caller that
        ' they were accepted.
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
