Imports System.Text
Imports System.IO

Module _Parametrica
#Region "Parametrica Modulo"

    ''' <summary>
    ''' Lining of one surface. Layer 1 is the one exposed to the fire. An empty Material2 means a
    ''' single layer. Thickness in m, density in kg/m³, conductivity in W/(m.K), specific heat in
    ''' J/(kg.K).
    ''' </summary>
    Public Structure p_CamadaTipo
        Public Material1 As String
        Public S1 As Double
        Public Densidade1 As Double
        Public condTermica1 As Double
        Public calorEspec1 As Double
        Public Material2 As String
        Public S2 As Double
        Public Densidade2 As Double
        Public condTermica2 As Double
        Public calorEspec2 As Double
    End Structure

    ''' <summary>
    ''' Up to three openings of one wall, heights h and widths b in m. An unused opening is 0.
    ''' </summary>
    Public Structure p_AberturaTipo
        Public h1 As Double
        Public b1 As Double
        Public h2 As Double
        Public b2 As Double
        Public h3 As Double
        Public b3 As Double
    End Structure

    ''' <summary>
    ''' 1 floor, 2 ceiling, 3 to 6 walls 1 to 4.
    ''' </summary>
    Public p_Camadas(6) As p_CamadaTipo
    ''' <summary>
    ''' Walls 1 to 4, the surfaces of p_Camadas(3) to p_Camadas(6). Walls 1 and 3 are as long as
    ''' p_largura, walls 2 and 4 as p_comprimento.
    ''' </summary>
    Public p_Aberturas(4) As p_AberturaTipo
    Public p_aberturas_num As Integer

    ''' <summary>
    ''' Compartment dimensions in m.
    ''' </summary>
    Public p_largura, p_comprimento, p_altura As Double

    ''' <summary>
    ''' t_lim and t_max in hours. They are equal for a fuel controlled fire.
    ''' </summary>
    Public p_tlim, p_tmax As Double

    ''' <summary>
    ''' b in J/(m².s^½.K), A_t and A_f in m², O in m^½, q_f,d (floor) and q_t,d (total area) in
    ''' MJ/m².
    ''' </summary>
    Public p_b, p_areat, p_O As Double
    Public p_areaf, p_qfd, p_qtd As Double

    Public p_calc As Boolean = False

    Public p_SaveAsCurva_Changes As Boolean = True
    Public p_SaveAsUser_Changes As Boolean = True

    ''' <summary>
    ''' Heating phase of Annex A (A.1), t* in hours.
    ''' </summary>
    Public Function p_TetaAquecimento(ByVal tstar As Double) As Double
        Return 20 + 1325 * (1 - 0.324 * Math.Exp(-0.2 * tstar) - 0.204 * Math.Exp(-1.7 * tstar) - 0.472 * Math.Exp(-19 * tstar))
    End Function

    ''' <summary>
    ''' Γ = (O/b)² / (0.04/1160)² (A.2a).
    ''' </summary>
    Public Function p_Gama(ByVal O As Double, ByVal b As Double) As Double
        Return (O / b) ^ 2 / (0.04 / 1160) ^ 2
    End Function

    ''' <summary>
    ''' t_max = max(0.2e-3 q_t,d / O ; t_lim), in hours (A.7).
    ''' </summary>
    Public Function p_CalcTmax(ByVal O As Double, ByVal qtd As Double, ByVal tlim As Double) As Double
        Return Math.Max(0.0002 * qtd / O, tlim)
    End Function

    ''' <summary>
    ''' Gas temperature of the parametric fire at t hours, heating (A.1) and cooling (A.11).
    ''' </summary>
    Public Function p_TetaG(ByVal t As Double, ByVal O As Double, ByVal b As Double, ByVal qtd As Double, ByVal tlim As Double) As Double
        Dim Gama As Double = p_Gama(O, b)
        Dim tmax As Double = p_CalcTmax(O, qtd, tlim)
        Dim GamaAquec As Double = Gama
        ' Fuel controlled fire: the heating runs with Γ_lim, from O_lim = 0.1e-3 q_t,d / t_lim
        ' (A.8 to A.10).
        Dim Combustivel As Boolean = (tmax = tlim)
        If Combustivel Then
            Dim Olim As Double = 0.0001 * qtd / tlim
            GamaAquec = p_Gama(Olim, b)
            If O > 0.04 And qtd < 75 And b < 1160 Then
                GamaAquec = GamaAquec * (1 + ((O - 0.04) / 0.04) * ((qtd - 75) / 75) * ((1160 - b) / 1160))
            End If
        End If

        If t <= tmax Then Return p_TetaAquecimento(t * GamaAquec)

        ' Cooling: t* = t Γ, t*max = 0.2e-3 q_t,d / O Γ (A.12), x = 1 or t_lim Γ / t*max.
        Dim TetaMax As Double = p_TetaAquecimento(tmax * GamaAquec)
        Dim tstar As Double = t * Gama
        Dim tstarmax As Double = 0.0002 * qtd / O * Gama
        Dim x As Double = 1.0
        If Combustivel Then x = tlim * Gama / tstarmax
        Dim teta As Double
        If tstarmax <= 0.5 Then
            teta = TetaMax - 625 * (tstar - tstarmax * x)
        ElseIf tstarmax < 2 Then
            teta = TetaMax - 250 * (3 - tstarmax) * (tstar - tstarmax * x)
        Else
            teta = TetaMax - 250 * (tstar - tstarmax * x)
        End If
        ' The gas goes no lower than the ambient 20 ºC.
        If teta < 20 Then teta = 20
        Return teta
    End Function

    ''' <summary>
    ''' Gas temperature at tempos seconds from the module's parameters, for tetagaz.
    ''' </summary>
    Public Function p_tetagaz(ByVal tempos As Double) As Double
        Return p_TetaG(tempos / 3600, p_O, p_b, p_qtd, p_tlim)
    End Function

    ''' <summary>
    ''' b = √(ρ c λ) of one layer.
    ''' </summary>
    Public Function p_bMaterial(ByVal Densidade As Double, ByVal condTermica As Double, ByVal calorEspec As Double) As Double
        Return Math.Sqrt(Densidade * calorEspec * condTermica)
    End Function

    ''' <summary>
    ''' b of a lining of one or two layers (A.3): if b1 &lt; b2, b = b1; otherwise, with s_lim =
    ''' √(3600 t_max λ1 / (c1 ρ1)), b = b1 when s1 &gt; s_lim, else (s1/s_lim) b1 + (1 - s1/s_lim) b2.
    ''' tmax in hours.
    ''' </summary>
    Public Function p_bCamada(ByVal c As p_CamadaTipo, ByVal tmax As Double) As Double
        Dim b1 As Double = p_bMaterial(c.Densidade1, c.condTermica1, c.calorEspec1)
        If c.Material2 Is Nothing OrElse c.Material2 = "" Then Return b1
        Dim b2 As Double = p_bMaterial(c.Densidade2, c.condTermica2, c.calorEspec2)
        If b1 < b2 Then Return b1
        Dim slim As Double = Math.Sqrt(3600 * tmax * c.condTermica1 / (c.calorEspec1 * c.Densidade1))
        If c.S1 > slim Then Return b1
        Return (c.S1 / slim) * b1 + (1 - c.S1 / slim) * b2
    End Function

    ''' <summary>
    ''' Area of the openings of wall i (1 to 4), m².
    ''' </summary>
    Public Function p_AreaAberturas(ByVal i As Integer) As Double
        With p_Aberturas(i)
            Return .h1 * .b1 + .h2 * .b2 + .h3 * .b3
        End With
    End Function

    ''' <summary>
    ''' A_v, the total area of the vertical openings, m².
    ''' </summary>
    Public Function p_AreaAberturas() As Double
        Dim Av As Double = 0
        For i As Integer = 1 To 4
            Av += p_AreaAberturas(i)
        Next
        Return Av
    End Function

    ''' <summary>
    ''' h_eq, the weighted average of the opening heights, m.
    ''' </summary>
    Public Function p_AlturaEquivalente() As Double
        Dim Av As Double = p_AreaAberturas()
        If Av = 0 Then Return 0
        Dim soma As Double = 0
        For i As Integer = 1 To 4
            With p_Aberturas(i)
                soma += .h1 * .b1 * .h1 + .h2 * .b2 * .h2 + .h3 * .b3 * .h3
            End With
        Next
        Return soma / Av
    End Function

    ''' <summary>
    ''' A_t, floor, ceiling and walls with their openings, m².
    ''' </summary>
    Public Function p_AreaTotal() As Double
        Return 2 * p_largura * p_comprimento + 2 * (p_largura + p_comprimento) * p_altura
    End Function

    ''' <summary>
    ''' O = A_v √h_eq / A_t, m^½.
    ''' </summary>
    Public Function p_FactorAbertura() As Double
        Return p_AreaAberturas() * Math.Sqrt(p_AlturaEquivalente()) / p_AreaTotal()
    End Function

    ''' <summary>
    ''' Area of surface j (1 floor, 2 ceiling, 3 to 6 walls 1 to 4) without its openings, m².
    ''' </summary>
    Public Function p_AreaSuperficie(ByVal j As Integer) As Double
        Select Case j
            Case 1, 2
                Return p_largura * p_comprimento
            Case 3, 5
                Return p_largura * p_altura - p_AreaAberturas(j - 2)
            Case Else
                Return p_comprimento * p_altura - p_AreaAberturas(j - 2)
        End Select
    End Function

    ''' <summary>
    ''' b of the enclosure, Σ b_j A_j / (A_t - A_v) (A.4), tmax in hours.
    ''' </summary>
    Public Function p_bEnvolvente(ByVal tmax As Double) As Double
        Dim soma As Double = 0
        For j As Integer = 1 To 6
            soma += p_bCamada(p_Camadas(j), tmax) * p_AreaSuperficie(j)
        Next
        Return soma / (p_AreaTotal() - p_AreaAberturas())
    End Function

    ''' <summary>
    ''' From the compartment (dimensions, openings, linings), p_qfd and p_tlim, sets p_areaf,
    ''' p_areat, p_O, p_qtd, p_tmax and p_b.
    ''' </summary>
    Public Sub p_CalcCompartimento()
        p_areaf = p_largura * p_comprimento
        p_areat = p_AreaTotal()
        p_O = p_FactorAbertura()
        p_qtd = p_qfd * p_areaf / p_areat
        If p_O > 0 Then
            p_tmax = p_CalcTmax(p_O, p_qtd, p_tlim)
        Else
            p_tmax = p_tlim
        End If
        p_b = p_bEnvolvente(p_tmax)
    End Sub

    ''' <summary>
    ''' From the typed p_areaf, p_areat, p_O, p_b, p_qfd and p_tlim, sets p_qtd and p_tmax.
    ''' </summary>
    Public Sub p_CalcUtilizador()
        p_qtd = p_qfd * p_areaf / p_areat
        p_tmax = p_CalcTmax(p_O, p_qtd, p_tlim)
    End Sub

    ''' <summary>
    ''' Checks the limits of Annex A. Returns "" when the parameters are within them, or the
    ''' message.
    ''' </summary>
    Public Function p_VerificarLimites() As String
        If p_areaf > 500 Then
            Return T.T("The parametric curve applies to compartments up to 500 m² of floor area (EN 1991-1-2, Annex A)!") & vbCrLf & "Af = " & FormatarNum(p_areaf, 2) & " m²"
        End If
        If p_O < 0.02 Or p_O > 0.2 Then
            Return T.T("The opening factor must be between 0.02 and 0.20 m^½ (EN 1991-1-2, Annex A)!") & vbCrLf & "O = " & FormatarNum(p_O, 4) & " m^½"
        End If
        If p_b < 100 Or p_b > 2200 Then
            Return T.T("The thermal absorptivity b must be between 100 and 2200 J/m²s^½K (EN 1991-1-2, Annex A)!") & vbCrLf & "b = " & FormatarNum(p_b, 1) & " J/m²s^½K"
        End If
        If p_qtd < 50 Or p_qtd > 1000 Then
            Return T.T("The design fire load density related to the total area must be between 50 and 1000 MJ/m² (EN 1991-1-2, Annex A)!") & vbCrLf & "qt,d = " & FormatarNum(p_qtd, 1) & " MJ/m²"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Heats the steel under the parametric curve as Curvas asks (temperature at a time or time to
    ''' a temperature, protected or not). Returns False, after a message, when it cannot go on.
    ''' </summary>
    Public Function p_Aquecimento() As Boolean
        ' Convection coefficient of Annex A, 35 W/m²K.
        alfaconv = 35.0
        message = ""
        If Not protecção And (opção7 Or calctemp) Then CTemperature = temperaturasprot(tempo_critico)
        If Not protecção And (opção8 Or calctempo) Then tempo_critico = temposprot(CTemperature)
        If protecção And (opção7 Or calctemp) Then CTemperature = temperaturaprot(tempo_critico)
        If protecção And (opção8 Or calctempo) Then tempo_critico = tempoprot(CTemperature)

        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Return False
        End If
        If (opção7 Or calctemp) And CTemperature >= 1200 And Not opção7_1 Then
            message = T.T("The steel temperature is higher than 1200ºC! ") & vbCr & T.T("Choose another profile or protect the profile.")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Calculate of pIncêndio and pUtilizador: heats the steel, hides the screen Frm and shows
    ''' resParametrica.
    ''' </summary>
    Public Sub p_Calcular(ByVal Frm As Form)
        If Not p_Aquecimento() Then Exit Sub
        Frm.Hide()
        p_calc = True
        Curvas.CalcMechanicResponse(clsTeste.enumMechanicResponseType.Parametric)
        p_calc = False
    End Sub

    ''' <summary>
    ''' Writes the compartment route. The line order must match pCompartimento.Open. An empty
    ''' Filename writes nothing but still clears the change flag and returns True.
    ''' </summary>
    Function p_SaveAsCurva(ByVal Filename As String) As Boolean
        Try
            If (Filename <> "") Then
                Using sw As New StreamWriter(Filename, False, System.Text.Encoding.Default)
                    sw.WriteLine("#parametric curve 1.0")
                    With pCompartimento
                        sw.WriteLine(.TextBox1.Text & vbTab & .TextBox2.Text & vbTab & .TextBox3.Text)
                        Dim contagem() As String = {"", .Label23.Text, .Label25.Text, .Label27.Text, .Label29.Text}
                        For i As Integer = 1 To 4
                            With p_Aberturas(i)
                                sw.WriteLine(contagem(i) & vbTab & Str(.h1).Trim & vbTab & Str(.b1).Trim & vbTab & Str(.h2).Trim & vbTab & Str(.b2).Trim & vbTab & Str(.h3).Trim & vbTab & Str(.b3).Trim)
                            End With
                        Next
                    End With
                    With pCamadas
                        For fila As Integer = 1 To 12
                            sw.WriteLine(.Material(fila).Text & vbTab & .Propriedade(fila, 1).Text & vbTab & .Propriedade(fila, 2).Text & vbTab & .Propriedade(fila, 3).Text & vbTab & .Propriedade(fila, 4).Text)
                        Next
                    End With
                    With pIncêndio
                        sw.WriteLine(mdlGlobal.Bool2Num(.RadioButton3.Checked) & vbTab & mdlGlobal.Bool2Num(.RadioButton4.Checked) & vbTab & .TextBox13.Text)
                        sw.WriteLine(.ComboBox1.SelectedIndex & vbTab & .ComboBox2.Text & vbTab & .TextBox11.Text & vbTab & .TextBox12.Text & vbTab & .ComboBox3.SelectedIndex)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox1.Checked) & vbTab & .TextBox1.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox2.Checked) & vbTab & .TextBox2.Text & vbTab & mdlGlobal.Bool2Num(.RadioButton1.Checked) & vbTab & mdlGlobal.Bool2Num(.RadioButton2.Checked))
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox3.Checked) & vbTab & .TextBox3.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox4.Checked) & vbTab & .TextBox4.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox5.Checked) & vbTab & .TextBox5.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox6.Checked) & vbTab & .TextBox6.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox7.Checked) & vbTab & .TextBox7.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox8.Checked) & vbTab & .TextBox8.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox9.Checked) & vbTab & .TextBox9.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox10.Checked) & vbTab & .TextBox10.Text)
                    End With
                    sw.Close()
                End Using
            End If
            p_SaveAsCurva_Changes = False
            Return True
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Writes the parameters typed in pUtilizador. The line order must match pUtilizador.Open.
    ''' </summary>
    Function p_SaveAsUser(ByVal Filename As String) As Boolean
        Try
            If (Filename <> "") Then
                Using sw As New StreamWriter(Filename, False, System.Text.Encoding.Default)
                    sw.WriteLine("#parametric curve userdefined 1.0")
                    With pUtilizador
                        sw.WriteLine(.TextBox1.Text & vbTab & .TextBox2.Text & vbTab & .TextBox3.Text & vbTab & .TextBox4.Text & vbTab & .TextBox5.Text & vbTab & .TextBox6.Text)
                    End With
                    sw.Close()
                End Using
            End If
            p_SaveAsUser_Changes = False
            Return True
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Return False
    End Function

#End Region

End Module
