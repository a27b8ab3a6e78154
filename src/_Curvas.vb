''' <summary>
''' Simulates, one second per step, how a steel member heats in a fire, either bare or behind a
''' protective layer, and fills the shared arrays x_tempo, y_aço and y_curva with the time series
''' for plotting. The temperatura-type functions run for a given time and return a final or peak
''' temperature. The tempo-type functions run until a limiting temperature is passed and return the
''' time in seconds. tempoprot and fl_tempoprot can also raise esp_prot until that time exceeds
''' espTempoResist. Each run first derives massividade (and, for bare members, ksh_mass through
''' calc_ksh) from calc_supexp and the profile, then steps the steel with tetagaz or fl_densfluxo
''' and calorespecif, while the protected runs re-read the layer's properties through
''' calc_revestimento.
''' </summary>
Module _Curvas
    ''' <summary>
    ''' Series of the last run, paired by index: x_tempo in minutes (step seconds / 60), and y_aço
    ''' and y_curva are the two temperature curves that run writes. Every calculation ReDims them to
    ''' 0..21601 before stepping and trims them with ReDim Preserve to the last index it used, so a
    ''' run can store at most 21602 points.
    ''' </summary>
    Public x_tempo(21601) As Double      'tempo
    Public y_aço(21601) As Double
    Public y_curva(21601) As Double
    ''' <summary>
    ''' Running maxima of y_aço and y_curva and the minute at which each was first reached; each run
    ''' updates them for every stored point, including the final one written after its loop.
    ''' </summary>
    Public TmaxAço As Double ' temperatura maxima do aço
    Public TmaxComp As Double ' temperatura maxima do fogo
    Public tempoMaxComp As Double
    Public tempoMaxAço As Double

    ''' <summary>
    ''' Set True by the time-search functions when a run ends without a recorded crossing of the
    ''' limit, for example at 360 minutes, on cooling or when the gas curve returns 0; cleared at
    ''' the start of temposprot, fl_temposprot, tempoprot and fl_tempoprot.
    ''' </summary>
    Public notTmax As Boolean

    ''' <summary>
    ''' Bare-member heating over timemax seconds under the tetagaz curve with an explicit one-second
    ''' step scaled by ksh_mass; returns the steel temperature after the last step, or the stored
    ''' peak when that peak reached 1200.
    ''' </summary>
    Public Function temperaturasprot(ByVal timemax As Double) As Double
        Dim indice As Long
        ' espessura is the time step in seconds, so the step index equals elapsed seconds and
        ' x_tempo is indice / 60.
        Dim espessura As Double = 1
        indice = 0

        ' Maxima start at 0, so the first stored point always sets them.
        TmaxAço = 0
        TmaxComp = 0
        'calcular supertexp
        supexp = calc_supexp()
        Dim k_sombra As Double
        ' A user-entered massividade (Combo1 index 13 with defMassividade) takes precedence; Val
        ' gives 0 for non-numeric text, which the clamp below raises to 10. Otherwise massividade
        ' = supexp / Aorig × 1000, e.g. supexp 1.2 and Aorig 6 give 200.
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        ' massividade has a lower bound of 10; a computed 7 becomes 10.
        If massividade < 10 Then massividade = 10
        ' exp_frac is the m factor passed to calc_ksh: 0.9 normally, 1 when Option5 or Option6 is
        ' checked, which tetagaz maps to tetauserdef and tetafogolocal.
        Dim exp_frac As Double = 0.9
        If Curvas.Option6.Checked Or Curvas.Option5.Checked Then
            exp_frac = 1
        End If
        ' calc_ksh divides by the global massividade, so it must run after massividade is settled;
        ' ksh_mass then multiplies the heat flux in every step.
        k_sombra = calc_ksh(exp_frac)
        ksh_mass = k_sombra * massividade
        'considerar o fator de sombra para os perfis I em contacto térmico com a placa
        If opção3 Then
            Dim tipo_O As String = T.T("Other")
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" _
            Or ((perfil = tipo_O) And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                    ksh_mass = k_sombra * massividade
                End If
            End If
        End If
        Dim TetaC, TetaA As Double
        Dim Cp_aco, Fluxo As Double
        TetaA = 20
        ' The bar counts simulated seconds from 0 to timemax.
        pbResultados.ProgressBar1.Minimum = 0
        pbResultados.ProgressBar1.Maximum = timemax
        pbResultados.ProgressBar1.Value = 0
        pbResultados.Show()
        pbResultados.BringToFront()
        ' Fresh arrays for this run; values from any previous run are discarded.
        ReDim x_tempo(21601)
        ReDim y_aço(21601)
        ReDim y_curva(21601)

        ' Each iteration stores the state at the start of the second, then TetaA += ksh_mass / (cp
        ' × 7850) × net flux × step. Example: ksh_mass 200, cp 440 and a flux of 50000 raise the
        ' steel about 2.9 degrees in one step. timemax above 21602 would index past the arrays.
        For indice = 0 To timemax - 1 Step espessura
            x_tempo(indice) = indice / 60
            y_aço(indice) = TetaA
            y_curva(indice) = tetagaz(indice)
            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If
            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = x_tempo(indice)
            End If
            pbResultados.ProgressBar1.Value = CInt(indice)
            '***************************************************************************************************
            TetaC = tetagaz(indice)
            ' densfluxo uses the global alfaconv for convection and the current steel temperature
            ' TetaA; cp is also taken at TetaA, before the update.
            Fluxo = densfluxo(alfaconv, TetaC, TetaA)
            Cp_aco = calorespecif(TetaA)
            TetaA = TetaA + ksh_mass / (Cp_aco * 7850) * Fluxo * espessura
            ' A gas temperature of 0 marks the end of the curve (tetauserdef past its last point,
            ' or no curve option checked); the step is still applied before leaving.
            If tetagaz(indice) = 0 Then Exit For
        Next
        ' A completed For leaves indice at timemax (one past the last stored point); an early exit
        ' leaves it at the exit index, whose stored value is then overwritten. Example: timemax =
        ' 3 stores indices 0..2 in the loop and the final state at index 3 (0.05 minutes).
        ReDim Preserve x_tempo(indice)
        ReDim Preserve y_aço(indice)
        ReDim Preserve y_curva(indice)
        x_tempo(indice) = indice / 60
        y_aço(indice) = TetaA
        y_curva(indice) = tetagaz(indice)
        If y_curva(indice) > TmaxComp Then
            TmaxComp = y_curva(indice)
            tempoMaxComp = x_tempo(indice)
        End If
        If y_aço(indice) > TmaxAço Then
            TmaxAço = y_aço(indice)
            tempoMaxAço = x_tempo(indice)
        End If
        pbResultados.Close()
        ' The peak replaces the final value only when it reached 1200; a run that peaks at 1250
        ' and ends at 1100 returns 1250.
        If TmaxAço >= 1200 Then TetaA = TmaxAço
        Return TetaA
    End Function
    ''' <summary>
    ''' Local-fire counterpart of temperaturasprot: two temperatures are stepped with fl_densfluxo,
    ''' TetaA with the fixed factor 10000 and TetaA_aux with ksh_mass. The function returns
    ''' TetaA_aux after timemax seconds, or the stored peak when that reached 1200.
    ''' </summary>
    Public Function fl_temperaturasprot(ByVal timemax As Double) As Double
        Dim TetaA_aux As Double
        Dim indice As Long
        Dim espessura As Double = 1
        Dim k_sombra, TetaA, dTa As Double
        Dim tempos As Double = 0
        ' thick carries the previous TetaA_aux; it is what y_aço stores and where Cp_aco is
        ' evaluated.
        Dim thick As Double = 20
        indice = 0
        TmaxAço = 0
        TmaxComp = 0
        'calcular supertexp
        supexp = calc_supexp()
        Dim Cp_aco, Fluxo As Double
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        If massividade < 10 Then massividade = 10
        ' The m factor is fixed at 1 here, unlike the 0.9/1 choice in temperaturasprot.
        k_sombra = calc_ksh(1)
        ksh_mass = k_sombra * massividade
        If opção3 Then
            Dim tipo_O = T.T("Other")
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or ((perfil = tipo_O) And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                    ksh_mass = k_sombra * massividade
                End If
            End If
        End If

        TetaA_aux = 20
        TetaA = 20
        dTa = 20
        ' tempos counts seconds from 1, and each point is stored at (tempos - 1) / 60 minutes, so
        ' the first is at minute 0.
        tempos = espessura

        ReDim x_tempo(21601)
        ReDim y_aço(21601)
        ReDim y_curva(21601)
        pbResultados.ProgressBar1.Minimum = 0
        pbResultados.ProgressBar1.Maximum = timemax
        pbResultados.ProgressBar1.Value = 0
        pbResultados.Show()
        pbResultados.BringToFront()
        ' Runs timemax iterations (tempos 1..timemax) plus one final point, so timemax may be at
        ' most 21601 for the arrays.
        While tempos <= timemax
            Cp_aco = calorespecif(thick)
            ' dTa keeps TetaA from before its update and becomes the y_curva point; TetaA then
            ' advances with 10000 / (cp(TetaA) × 7850) times fl_densfluxo at TetaA.
            dTa = TetaA
            Fluxo = fl_densfluxo(TetaA, tempos)
            TetaA = TetaA + 10000 / (calorespecif(TetaA) * 7850) * Fluxo * espessura
            ' Fluxo is recomputed for TetaA_aux at the same time; the TetaA_aux update below uses
            ' it with ksh_mass and Cp_aco, taken at thick, i.e. the previous TetaA_aux.
            Fluxo = fl_densfluxo(TetaA_aux, tempos)
            x_tempo(indice) = (tempos - espessura) / 60
            y_aço(indice) = thick
            y_curva(indice) = dTa
            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If
            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = x_tempo(indice)
            End If
            indice = indice + 1
            pbResultados.ProgressBar1.Value = tempos
            TetaA_aux = TetaA_aux + ksh_mass / (Cp_aco * 7850) * Fluxo * espessura
            thick = TetaA_aux
            tempos = tempos + espessura
        End While
        ' The loop leaves indice one past the last stored point; the state after the final step
        ' (thick, dTa) is written there.
        ReDim Preserve x_tempo(indice)
        ReDim Preserve y_aço(indice)
        ReDim Preserve y_curva(indice)
        x_tempo(indice) = (tempos - espessura) / 60
        y_aço(indice) = thick
        y_curva(indice) = dTa

        If y_curva(indice) > TmaxComp Then
            TmaxComp = y_curva(indice)
            tempoMaxComp = x_tempo(indice)
        End If
        If y_aço(indice) > TmaxAço Then
            TmaxAço = y_aço(indice)
            tempoMaxAço = x_tempo(indice)
        End If
        pbResultados.Close()
        If TmaxAço >= 1200 Then TetaA_aux = TmaxAço
        Return TetaA_aux
    End Function
    ''' <summary>
    ''' Protected-member heating over timemax seconds under tetagaz: the steel follows the gas
    ''' through a layer described by densprot, condtprot, caloreprot, teorHumidade and esp_prot.
    ''' Returns the final steel temperature, or the stored peak when it reached 1200; ksh_mass is
    ''' not used.
    ''' </summary>
    Public Function temperaturaprot(ByVal timemax As Double) As Double
        Dim tv_aux As Double
        Dim calting As Boolean
        Dim indice As Long
        Dim espessura As Double = 1
        Dim i As Short
        Dim thick As Double
        Dim tempos As Double
        Dim TetaA As Double = 20 'temperatura do aco
        indice = 0
        TmaxAço = 20
        'calcular supertexp
        supexp = calc_supexp()
        Dim TetaC, TetaA_aux, tv_aux_aux As Double
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        If massividade < 10 Then massividade = 10

        'considerar o fator de sombra para os perfis I em contacto térmico com a placa
        If opção3 Then
            Dim tipo_O = T.T("Other")
            ' Same massividade override as in temperaturasprot, but skipped when
            ' cExposiçãoIH.Option5 is checked, and no ksh is recomputed because the protected step
            ' uses massividade directly.
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or ((perfil = tipo_O) And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If Not cExposiçãoIH.Option5.Checked And cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                End If
            End If
        End If

        thick = 20
        tempos = espessura

        pbResultados.ProgressBar1.Minimum = 0
        pbResultados.ProgressBar1.Maximum = timemax
        pbResultados.ProgressBar1.Value = 0
        pbResultados.Show()
        pbResultados.BringToFront()
        indice = 0

        'Leitura Dados (densidade, cond. termica e cal. especifico)
        If revInterpol Then
            For i = 0 To revTemp.GetLength(1) - 1
                If revTemp(0, i) > 100 Then Exit For
            Next
            '*************************
            If i <> 0 Then
                Try
                    ' Linear interpolation from column i back to 100: columns at 20 and 200
                    ' holding v0 and v1 give v1 - (v1 - v0) × 100 / 180.
                    densprot = revTemp(1, i) - (revTemp(1, i) - revTemp(1, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    condtprot = revTemp(2, i) - (revTemp(2, i) - revTemp(2, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    caloreprot = revTemp(3, i) - (revTemp(3, i) - revTemp(3, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    teorHumidade = revTemp(4, i) - (revTemp(4, i) - revTemp(4, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))

                Catch ex As Exception
                    ' On failure the message is set and the run returns the starting 20 without
                    ' stepping.
                    message = T.T("The thermal properties of the protection material are not defined for ") & FormatarNum(100, 1) & T.T("ºC! Cannot continue.")
                    Return thick
                End Try

            Else
                densprot = revTemp(1, 0)
                condtprot = revTemp(2, 0)
                caloreprot = revTemp(3, 0)
                teorHumidade = revTemp(4, 0)
            End If
        End If
        ' tv_aux_aux = teorHumidade × densprot / (5 × condtprot); tv is that times esp_prot² × 60
        ' while stepping and is reset without the × 60 after the loop.
        tv_aux_aux = teorHumidade * densprot / (5 * condtprot)
        tv = tv_aux_aux * esp_prot ^ 2 * 60
        ' calting latches at the first positive increment; until then negative increments are
        ' clamped to 0, so the steel cannot fall below its start early in the fire.
        calting = False
        ' TetaC is the gas temperature at the end of the current step and TetaA_aux the one at its
        ' start; both shift forward by one second per iteration.
        TetaC = tetagaz(tempos)
        TetaA_aux = tetagaz(tempos - espessura)
        ReDim x_tempo(21601)
        ReDim y_aço(21601)
        ReDim y_curva(21601)

        While tempos <= timemax
            ' While the steel is at or above 100, tv is positive and calcTempoAtraso is set, the
            ' steel temperature is held and tv drops by one step per iteration; e.g. tv = 90 holds
            ' it for 90 steps.
            If TetaA >= 100 And tv > 0 And calcTempoAtraso Then
                tv_aux = 0
                tv = tv - espessura
            Else
                ' Increment = condtprot / esp_prot × massividade / (cp × 7850) / (1 + fiprot / 3)
                ' × (TetaC - TetaA) × step, minus (e^(fiprot / 10) - 1) × the gas rise over the
                ' step (TetaC - TetaA_aux). A larger fiprot damps the first term and enlarges the
                ' subtracted one.
                tv_aux = condtprot / esp_prot / (calorespecif(TetaA) * 7850) * massividade * (1 / (1 + (fiprot(densprot, esp_prot, TetaA) / 3))) * (TetaC - TetaA) * espessura _
                        - (Math.Exp(fiprot(densprot, esp_prot, TetaA) / 10) - 1) * (TetaC - TetaA_aux)
                If tv_aux < 0 And Not calting Then
                    tv_aux = 0
                ElseIf Not calting Then
                    calting = True
                End If
            End If

            ' The Try ends the loop once indice passes 21601, the arrays' upper bound, so a long
            ' timemax is cut off there.
            Try
                x_tempo(indice) = (tempos - espessura) / 60
            Catch ex As Exception
                Exit While
            End Try
            y_aço(indice) = TetaA
            y_curva(indice) = TetaA_aux
            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If
            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = x_tempo(indice)
            End If
            indice += 1
            pbResultados.ProgressBar1.Value = tempos
            ' thick accumulates the steel temperature and is floored at 20.
            thick = thick + tv_aux
            If thick < 20 Then
                thick = 20
                y_aço(indice) = 20
            End If
            TetaA = thick
            tempos = tempos + espessura
            TetaA_aux = TetaC
            TetaC = tetagaz(tempos)
            ' A gas value of 0 ends the curve; timemax is ByVal, so setting it here only affects
            ' this call.
            If TetaC = 0 Then
                timemax = tempos
                Exit While
            End If
            ' calc_revestimento re-reads the layer properties at the mean of steel and gas
            ' temperature for the next step.
            If revInterpol Then calc_revestimento((TetaA + TetaC) / 2)
        End While
        ReDim Preserve x_tempo(indice)
        ReDim Preserve y_aço(indice)
        ReDim Preserve y_curva(indice)
        x_tempo(indice) = (tempos - espessura) / 60
        y_aço(indice) = TetaA
        y_curva(indice) = TetaA_aux

        If y_curva(indice) > TmaxComp Then
            TmaxComp = y_curva(indice)
            tempoMaxComp = x_tempo(indice)
        End If
        If y_aço(indice) > TmaxAço Then
            TmaxAço = y_aço(indice)
            tempoMaxAço = x_tempo(indice)
        End If

        ' tv is left as tv_aux_aux × esp_prot², without the × 60 used during stepping.
        tv = tv_aux_aux * esp_prot ^ 2
        pbResultados.Close()
        If TmaxAço >= 1200 Then thick = TmaxAço
        Return thick
    End Function
    ''' <summary>
    ''' Protected counterpart for the local fire: thick is the exposed-side temperature, advanced
    ''' with fl_densfluxo and the factor 10000, and the steel TetaA_aux follows it through the layer
    ''' with the same increment formula as temperaturaprot. Returns TetaA_aux after timemax seconds,
    ''' or the stored peak when that reached 1200.
    ''' </summary>
    Public Function fl_temperaturaprot(ByVal timemax As Double) As Double
        Dim tv_aux, TetaA_aux As Double
        Dim calting As Boolean
        Dim indice As Long
        Dim espessura As Double = 1
        Dim i As Short
        Dim thick, thick_aux, tetaNext As Double
        Dim TetaA As Double = 20 'temperatura do aco
        indice = 0
        'calcular supertexp
        supexp = calc_supexp()
        Dim tv_aux_aux As Double
        Dim Cp_aco As Double
        Dim fluxoC As Double 'fluxo de calor devido à convecção
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        If massividade < 10 Then massividade = 10

        'considerar o fator de sombra para os perfis I em contacto térmico com a placa
        If opção3 Then
            Dim tipo_O = T.T("Other")
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or ((perfil = tipo_O) And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If Not cExposiçãoIH.Option5.Checked And cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                End If
            End If
        End If

        TetaA_aux = 20
        thick = 20
        thick_aux = 20
        ' tetaNext counts elapsed seconds from 1 and is passed to fl_densfluxo as the time.
        tetaNext = espessura
        pbResultados.ProgressBar1.Minimum = 0
        pbResultados.ProgressBar1.Maximum = timemax
        pbResultados.ProgressBar1.Value = 0
        pbResultados.Show()
        pbResultados.BringToFront()
        indice = 0

        'Leitura Dados (densidade, cond. termica e cal. especifico)
        If revInterpol Then
            For i = 0 To revTemp.GetLength(1) - 1
                If revTemp(0, i) > 100 Then Exit For
            Next
            '*************************
            If i <> 0 Then
                Try
                    densprot = revTemp(1, i) - (revTemp(1, i) - revTemp(1, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    condtprot = revTemp(2, i) - (revTemp(2, i) - revTemp(2, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    caloreprot = revTemp(3, i) - (revTemp(3, i) - revTemp(3, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    teorHumidade = revTemp(4, i) - (revTemp(4, i) - revTemp(4, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))

                Catch ex As Exception
                    message = T.T("The thermal properties of the protection material are not defined for ") & FormatarNum(0, 1) & T.T("ºC! Cannot continue.")
                    Return TetaA_aux
                End Try
            Else
                densprot = revTemp(1, 0)
                condtprot = revTemp(2, 0)
                caloreprot = revTemp(3, 0)
                teorHumidade = revTemp(4, 0)
            End If
        End If
        tv_aux_aux = teorHumidade * densprot / (5 * condtprot)
        tv = tv_aux_aux * esp_prot ^ 2 * 60
        calting = False
        ReDim x_tempo(21601)
        ReDim y_aço(21601)
        ReDim y_curva(21601)

        ' Each iteration: thick_aux keeps the previous exposed-side value, thick is advanced, and
        ' the steel increment uses thick as the gas value and thick - thick_aux as its rise.
        While tetaNext <= timemax
            thick_aux = thick
            fluxoC = fl_densfluxo(thick, tetaNext)
            thick = thick + 10000 / (calorespecif(thick) * 7850) * fluxoC * espessura
            If TetaA >= 100 And tv > 0 And calcTempoAtraso Then
                tv_aux = 0
                tv = tv - espessura
            Else

                Cp_aco = calorespecif(TetaA)
                tv_aux = condtprot * massividade / (esp_prot * calorespecif(TetaA) * 7850 * (1 + fiprot(densprot, esp_prot, TetaA) / 3)) * (thick - TetaA) * espessura _
                        - (Math.Exp(fiprot(densprot, esp_prot, TetaA) / 10) - 1) * (thick - thick_aux)
                If tv_aux < 0 And Not calting Then
                    tv_aux = 0
                ElseIf Not calting Then
                    calting = True
                End If
            End If

            x_tempo(indice) = (tetaNext - espessura) / 60
            y_aço(indice) = TetaA
            y_curva(indice) = thick_aux
            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If
            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = x_tempo(indice)
            End If
            indice += 1
            pbResultados.ProgressBar1.Value = tetaNext
            ' Here the floor at 20 is applied to TetaA_aux before the increment is added, unlike
            ' temperaturaprot, which floors after adding.
            If TetaA_aux < 20 Then
                TetaA_aux = 20
                y_aço(indice) = 20
            End If
            TetaA_aux = TetaA_aux + tv_aux
            TetaA = TetaA_aux
            tetaNext = tetaNext + espessura

            ' Properties for the next step are read at the mean of the steel and the previous
            ' exposed-side temperature.
            If revInterpol Then calc_revestimento((TetaA + thick_aux) / 2)
        End While
        ReDim Preserve x_tempo(indice)
        ReDim Preserve y_aço(indice)
        ReDim Preserve y_curva(indice)
        x_tempo(indice) = (tetaNext - espessura) / 60
        y_aço(indice) = TetaA
        y_curva(indice) = thick_aux

        If y_curva(indice) > TmaxComp Then
            TmaxComp = y_curva(indice)
            tempoMaxComp = x_tempo(indice)
        End If
        If y_aço(indice) > TmaxAço Then
            TmaxAço = y_aço(indice)
            tempoMaxAço = x_tempo(indice)
        End If

        tv = tv_aux_aux * esp_prot ^ 2
        pbResultados.Close()
        If TmaxAço >= 1200 Then TetaA_aux = TmaxAço
        Return TetaA_aux
    End Function
    ''' <summary>
    ''' Bare-member search: steps the steel under tetagaz until it passes tempmax and returns the
    ''' start of that step in seconds, or 0 when no crossing is recorded; notTmax reports some of
    ''' those cases. The curve up to at least 120 minutes is still recorded for plotting.
    ''' </summary>
    Public Function temposprot(ByVal tempmax As Double) As Double
        Dim tempos_crit As Double
        Dim tempaux2 As Boolean
        Dim indice As Long
        Dim espessura As Double = 1
        Dim tempos As Double = espessura
        Dim TetaA As Double = 20
        Dim thick As Double
        Dim TetaC, TetaA_aux As Double
        thick = 20
        indice = 0
        notTmax = False
        supexp = calc_supexp()
        Dim k_sombra As Double
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        If massividade < 10 Then massividade = 10
        Dim exp_frac As Double = 0.9
        If Curvas.Option6.Checked Or Curvas.Option5.Checked Then
            exp_frac = 1
        End If
        k_sombra = calc_ksh(exp_frac)
        ksh_mass = k_sombra * massividade

        ' Verificar se não tem perfil com valor de massividade diferente
        If opção3 Then
            Dim tipo_O As String = T.T("Other")
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or (perfil = tipo_O And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                    ksh_mass = k_sombra * massividade
                End If
            End If
        End If

        pbResultados.ProgressBar1.Minimum = 0
        ' Progress is in minutes from 0 to 360, matching the 360-minute end of the search.
        pbResultados.ProgressBar1.Maximum = 360
        pbResultados.ProgressBar1.Value = 0
        pbResultados.Show()
        pbResultados.BringToFront()
        '****************************************************************************************

        TetaC = tetagaz(tempos)
        TetaA_aux = tetagaz(tempos - espessura)
        tempaux2 = False

        ReDim x_tempo(21601)
        ReDim y_aço(21601)
        ReDim y_curva(21601)
        ' The loop condition alone never ends the search before 120 minutes, because a crossing
        ' there raises tempmax to thick + 1.
        While thick <= tempmax
            x_tempo(indice) = (tempos - espessura) / 60
            y_aço(indice) = TetaA
            y_curva(indice) = TetaA_aux
            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If
            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = x_tempo(indice)
            End If
            indice = indice + 1
            ' Same explicit step as temperaturasprot, with cp and the flux taken at the steel
            ' value TetaA from before the step.
            thick = thick + ksh_mass / 7850 * (densfluxo(alfaconv, TetaC, TetaA) / calorespecif(TetaA)) * espessura
            ' Without opção8_1: from 120 minutes on, the first step whose new value exceeds
            ' tempmax sets tempos_crit, and the search ends on that, at 360 minutes, or when the
            ' steel cools (thick < TetaA), the last two setting notTmax. Example: crossing in
            ' minute 15 with tempmax 500 and thick 503 gives tempos_crit 900 and tempmax 504, and
            ' the run continues to minute 120, where it stops.
            If Not opção8_1 Then
                If x_tempo(indice - 1) >= 120 Then
                    If thick > tempmax And Not tempaux2 Then
                        tempaux2 = True
                        tempos_crit = x_tempo(indice - 1) * 60
                    End If
                    If tempaux2 Or x_tempo(indice - 1) >= 360 Or thick - TetaA < 0 Then
                        If Not tempaux2 Then notTmax = True
                        Exit While
                    End If
                Else
                    If thick > tempmax Then
                        tempmax = thick + 1
                        If Not tempaux2 Then
                            tempaux2 = True
                            tempos_crit = x_tempo(indice - 1) * 60
                        End If
                    End If
                End If
            Else
                ' With opção8_1, before 120 minutes the test uses TetaA_aux, the gas temperature
                ' at the start of the step, not the steel; after 120 minutes cooling does not end
                ' the search and notTmax is not set there.
                If x_tempo(indice - 1) >= 120 Then
                    If thick >= tempmax And Not tempaux2 Then
                        tempaux2 = True
                        tempos_crit = x_tempo(indice - 1) * 60
                    End If
                    If tempaux2 Or x_tempo(indice - 1) >= 360 Then
                        Exit While
                    End If
                Else
                    If TetaA_aux >= tempmax Then
                        tempmax = thick + 1
                        If Not tempaux2 Then
                            tempaux2 = True
                            tempos_crit = x_tempo(indice - 1) * 60
                        End If
                    End If
                End If
            End If

            pbResultados.ProgressBar1.Value = CInt(x_tempo(indice - 1))
            TetaA = thick
            tempos = tempos + espessura
            TetaA_aux = TetaC
            TetaC = tetagaz(tempos)
            ' A gas value of 0 ends the search; notTmax marks it when no crossing was found.
            If TetaC = 0 Then
                If Not tempaux2 Then notTmax = True
                Exit While
            End If

        End While
        ReDim Preserve x_tempo(indice)
        ReDim Preserve y_aço(indice)
        ReDim Preserve y_curva(indice)
        x_tempo(indice) = (tempos - espessura) / 60
        y_aço(indice) = TetaA
        y_curva(indice) = TetaA_aux

        If y_aço(indice) > TmaxAço Then
            TmaxAço = y_aço(indice)
            tempoMaxAço = x_tempo(indice)
        End If
        If y_curva(indice) > TmaxComp Then
            TmaxComp = y_curva(indice)
            tempoMaxComp = x_tempo(indice)
        End If

        pbResultados.Close()
        If Navigation.HasCompartmentOnly Then
            Return tempos_crit
        Else
            Return tempos_crit
        End If
    End Function
    ''' <summary>
    ''' Local-fire counterpart of temposprot: TetaC, the exposed-side temperature, is advanced with
    ''' fl_densfluxo and the factor 10000, and the steel with ksh_mass; returns the crossing time in
    ''' seconds or 0.
    ''' </summary>
    Public Function fl_temposprot(ByVal tempmax As Double) As Double
        Dim tempos_crit As Double
        Dim tempaux2 As Boolean
        Dim indice As Long
        Dim espessura As Double = 1
        Dim k_sombra, TetaC, thick As Double
        Dim tempos As Double = 0
        Dim TetaA As Double = 20 'temperatura do aço
        thick = 20
        indice = 0
        notTmax = False
        'calcular supertexp
        supexp = calc_supexp()
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        If massividade < 10 Then massividade = 10

        k_sombra = calc_ksh(1)
        ksh_mass = k_sombra * massividade

        ' Verificar se não tem perfil com valor de massividade diferente
        If opção3 Then
            Dim tipo_O = T.T("Other")
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or (perfil = tipo_O And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                    ksh_mass = k_sombra * massividade

                End If
            End If
        End If

        TetaC = 20
        tempos = 1
        tempaux2 = False
        ReDim x_tempo(21601)
        ReDim y_aço(21601)
        ReDim y_curva(21601)

        pbResultados.ProgressBar1.Minimum = 0
        pbResultados.ProgressBar1.Maximum = 360
        pbResultados.ProgressBar1.Value = 0
        pbResultados.Show()
        pbResultados.BringToFront()

        ' The test here is strict, where temposprot uses <=, so a steel value exactly at tempmax
        ' ends this loop.
        While thick < tempmax
            x_tempo(indice) = (tempos - espessura) / 60
            y_aço(indice) = TetaA
            y_curva(indice) = TetaC
            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If
            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = (tempos - espessura) / 60
            End If
            indice = indice + 1

            Dim calorespaco As Double = calorespecif(TetaA)
            Dim FluxovalC As Double = fl_densfluxo(TetaC, tempos)
            ' TetaC uses cp at TetaC; the steel step uses ksh_mass with cp and the flux at the
            ' previous steel value TetaA.
            TetaC = TetaC + 10000 / (calorespecif(TetaC) * 7850) * FluxovalC * espessura
            thick = thick + ksh_mass / 7850 * (fl_densfluxo(TetaA, tempos) / calorespecif(TetaA)) * espessura

            If Not opção8_1 Then
                If x_tempo(indice - 1) >= 120 Then
                    If thick > tempmax And Not tempaux2 Then
                        tempaux2 = True
                        tempos_crit = x_tempo(indice - 1) * 60
                    End If
                    If tempaux2 Or x_tempo(indice - 1) >= 360 Or thick - TetaA < 0 Then
                        If Not tempaux2 Then notTmax = True
                        Exit While
                    End If

                Else
                    If thick > tempmax Then
                        tempmax = thick + 1
                        If Not tempaux2 Then
                            tempaux2 = True
                            ' Before 120 minutes tempos_crit is tempos, the end of the step, while
                            ' after 120 minutes it is the start of the step (x × 60).
                            tempos_crit = tempos
                        End If
                    End If
                End If
            Else
                If x_tempo(indice - 1) >= 120 Then
                    If thick > tempmax And Not tempaux2 Then
                        tempaux2 = True
                        tempos_crit = x_tempo(indice - 1) * 60
                    End If
                    If tempaux2 Or x_tempo(indice - 1) >= 360 Then
                        Exit While
                    End If
                Else
                    ' With opção8_1, before 120 minutes the crossing test uses the exposed-side
                    ' TetaC instead of the steel.
                    If TetaC > tempmax Then
                        tempmax = thick + 1
                        If Not tempaux2 Then
                            tempaux2 = True
                            tempos_crit = tempos
                        End If
                    End If
                End If
            End If

            pbResultados.ProgressBar1.Value = CInt(x_tempo(indice))
            TetaA = thick
            tempos = tempos + espessura
        End While

        ReDim Preserve x_tempo(indice)
        ReDim Preserve y_aço(indice)
        ReDim Preserve y_curva(indice)
        x_tempo(indice) = (tempos - espessura) / 60
        y_aço(indice) = TetaA
        y_curva(indice) = TetaC
        If y_aço(indice) > TmaxAço Then
            TmaxAço = y_aço(indice)
            tempoMaxAço = x_tempo(indice)
        End If
        If y_curva(indice) > TmaxComp Then
            TmaxComp = y_curva(indice)
            tempoMaxComp = x_tempo(indice)
        End If

        pbResultados.Close()
        Return tempos_crit
    End Function
    ''' <summary>
    ''' Protected-member search. Without espCalcular it steps the protected steel under tetagaz
    ''' until it passes tempmax and returns that time in seconds, or the time at which the stored
    ''' steel maximum was last raised when no crossing occurs. With espCalcular it first checks the
    ''' bare member with temposprot; if that fails espTempoResist, it raises esp_prot in steps of
    ''' 0.001 until the crossing time exceeds espTempoResist, leaving the found thickness in
    ''' esp_prot.
    ''' </summary>
    Public Function tempoprot(ByVal tempmax As Double) As Double
        Dim tempaux As Double
        Dim tv_aux As Double
        Dim tempaux2 As Boolean
        Dim indice As Long
        Dim espessura As Double = 1
        Dim i As Short
        Dim thick As Double
        Dim tempos As Double = espessura
        Dim TetaC As Double = 20
        Dim TetaA, TetaA_aux As Double
        thick = 20
        indice = 0
        notTmax = False
        ' With espCalcular_allFire the target time espTempoResist is the last time of the user
        ' curve (minutes × 60) for Option5, else 14400 seconds.
        If espCalcular_allFire Then
            If Curvas.Option5.Checked Then
                espTempoResist = mTemperatura(0, (mTemperatura.GetLength(1) - 1)) * 60
            Else
                espTempoResist = 14400
            End If
        End If
        Dim aux As Double
        ' esp_prot is zeroed before calc_supexp, so its bare-member branches apply to the check
        ' below.
        If espCalcular Then esp_prot = 0
        supexp = calc_supexp()
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        If massividade < 10 Then massividade = 10

        'considerar o fator de sombra para os perfis I em contacto térmico com a placa
        If opção3 Then
            Dim tipo_O = T.T("Other")
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or ((perfil = tipo_O) And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If Not cExposiçãoIH.Option5.Checked And cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                End If
            End If
        End If

        'Leitura Dados (densidade, cond. termica e cal. especifico)
        If revInterpol Then
            For i = 0 To revTemp.GetLength(1) - 1
                If revTemp(0, i) > 100 Then Exit For
            Next

            If i <> 0 Then
                Try
                    densprot = revTemp(1, i) - (revTemp(1, i) - revTemp(1, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    condtprot = revTemp(2, i) - (revTemp(2, i) - revTemp(2, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    caloreprot = revTemp(3, i) - (revTemp(3, i) - revTemp(3, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    teorHumidade = revTemp(4, i) - (revTemp(4, i) - revTemp(4, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))

                Catch ex As Exception
                    message = T.T("The thermal properties of the protection material are not defined for ") & FormatarNum(tempmax, 1) & T.T("ºC! Cannot continue.")
                    Return tempaux
                End Try
            Else
                densprot = revTemp(1, 0)
                condtprot = revTemp(2, 0)
                caloreprot = revTemp(3, 0)
                teorHumidade = revTemp(4, 0)
            End If
        End If
        ' aux plays the part of tv_aux_aux in temperaturaprot and is reused for every thickness
        ' tried.
        aux = teorHumidade * densprot / (5 * condtprot)
        tv = aux * esp_prot ^ 2 * 60

        tempos = espessura
        tempaux2 = False

        If espCalcular Then
            ' temposprot runs the bare member to the same tempmax; if it already lasts beyond
            ' espTempoResist, or never reaches tempmax, no thickness is searched and its time is
            ' returned.
            Dim tempos_crit As Double = temposprot(tempmax)
            'verificar se perfil resiste ao fogo
            If tempos_crit > espTempoResist Or notTmax Then
                Return tempos_crit
            Else
                'verificar espessura adequada
                'incrementa a espessura de protecção
                If opção8 Or calctempo Then tempo_critico = 0
                ' esp_prot = -1 makes calc_supexp take its branches for a non-zero esp_prot, so
                ' massividade is recomputed for a protected member before esp_prot is set back to
                ' 0.
                esp_prot = -1
                'calcular supertexp
                supexp = calc_supexp()
                If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
                    massividade = Val(Form10.Text2.Text)
                Else
                    massividade = supexp / profile.Aorig * 1000
                End If
                If massividade < 10 Then massividade = 10

                esp_prot = 0

                ReDim x_tempo(21601)
                ReDim y_aço(21601)
                ReDim y_curva(21601)
                ' Each pass adds 0.001 to esp_prot and reruns the protected simulation from 20
                ' degrees; passes repeat while tempos (the crossing time, when one was found) is
                ' within espTempoResist. Example: crossings at 1800 s for 0.010 and 3700 s for
                ' 0.011 with espTempoResist 3600 stop at esp_prot = 0.011.
                While tempos <= espTempoResist
                    esp_prot = esp_prot + 0.001
                    ' Past 0.1 the search ends with tempaux as the last pass left it.
                    If esp_prot > 0.1 Then ' se a espessura for maior que 100 mm e não arranjou espessura para o perfil resistir ao fogo no tempo de exposição 
                        message = T.T("The thickness is greater than 100 mm!")
                        pbResultados.Close()
                        Return tempaux
                    End If
                    thick = 20
                    TetaC = 20
                    tempos = 1
                    indice = 0
                    tempaux2 = False
                    TmaxComp = 0
                    TmaxAço = 0
                    ' In this search TetaA and TetaA_aux hold the gas temperatures at the end and
                    ' start of the step and TetaC the steel, the reverse of temperaturaprot;
                    ' tempmax is reset to CTemperature for each thickness because an earlier pass
                    ' may have raised it.
                    TetaA = tetagaz(tempos)
                    TetaA_aux = tetagaz(tempos - espessura)
                    tempmax = CTemperature
                    tv = aux * esp_prot ^ 2 * 60
                    Dim init As Boolean = True

                    ' Before 120 minutes a crossing raises tempmax so the pass continues; from 120
                    ' minutes the pass ends on a crossing before espTempoResist, on reaching
                    ' espTempoResist or at 360 minutes, setting notTmax when no crossing was
                    ' recorded.
                    While thick < tempmax
                        x_tempo(indice) = (tempos - espessura) / 60
                        y_aço(indice) = TetaC
                        y_curva(indice) = TetaA_aux
                        If y_curva(indice) > TmaxComp Then
                            TmaxComp = y_curva(indice)
                            tempoMaxComp = x_tempo(indice)
                        End If
                        If y_aço(indice) > TmaxAço Then
                            TmaxAço = y_aço(indice)
                            tempoMaxAço = x_tempo(indice)
                            ' With espCalcular_allFire, tempaux tracks the start time of the step
                            ' where the steel maximum was last raised.
                            If espCalcular_allFire Then
                                tempaux = tempos - espessura
                            End If
                        End If
                        indice = indice + 1
                        ' Same hold as in temperaturaprot, done by keeping thick at the current
                        ' steel value.
                        If TetaC >= 100 And tv > 0 And calcTempoAtraso Then
                            thick = TetaC
                            tv = tv - espessura
                        Else

                            tv_aux = condtprot / esp_prot / (calorespecif(TetaC) * 7850) * massividade * (1 / (1 + (fiprot(densprot, esp_prot, TetaC) / 3))) * (TetaA - TetaC) * espessura _
                                    - (Math.Exp(fiprot(densprot, esp_prot, TetaC) / 10) - 1) * (TetaA - TetaA_aux)
                            ' init plays the part of calting and is restarted for each thickness.
                            If tv_aux < 0 And init Then
                                tv_aux = 0
                            ElseIf init Then
                                init = False
                            End If

                            thick = thick + tv_aux
                            If x_tempo(indice - 1) >= 120 Then
                                If thick > tempmax And Not tempaux2 And Not x_tempo(indice - 1) >= espTempoResist / 60 Then
                                    tempaux2 = True
                                    tempaux = x_tempo(indice - 1) * 60
                                End If
                                If x_tempo(indice - 1) >= espTempoResist / 60 Or tempaux2 Or x_tempo(indice - 1) >= 360 Then
                                    If Not tempaux2 Then notTmax = True
                                    Exit While
                                End If

                            Else
                                If thick > tempmax Then
                                    tempmax = thick + 1
                                    If Not tempaux2 Then
                                        tempaux2 = True
                                        tempaux = x_tempo(indice - 1) * 60
                                    End If
                                End If
                            End If

                        End If
                        TetaC = thick
                        tempos = tempos + espessura
                        TetaA_aux = TetaA
                        TetaA = tetagaz(tempos)
                        If revInterpol Then calc_revestimento((TetaC + TetaA) / 2)

                    End While
                    ' Only a pass that recorded a crossing moves tempos to that time; otherwise
                    ' tempos keeps the step it stopped at, which after an espTempoResist stop lies
                    ' beyond espTempoResist and ends the search.
                    If tempaux2 Then
                        tempos = tempaux
                    End If
                End While

                ' indice is stepped back to the last stored point, since this branch writes no
                ' extra point after its loop.
                indice = indice - 1
                ReDim Preserve x_tempo(indice)
                ReDim Preserve y_aço(indice)
                ReDim Preserve y_curva(indice)
                If y_aço(indice) > TmaxAço Then
                    TmaxAço = y_aço(indice)
                    tempoMaxAço = (tempos - espessura) / 60
                    If espCalcular_allFire Then
                        tempaux = tempos - espessura
                    End If
                End If

                If y_curva(indice) > TmaxComp Then
                    TmaxComp = y_curva(indice)
                    tempoMaxComp = x_tempo(indice)
                End If
                tv = aux * esp_prot ^ 2

            End If
        Else
            pbResultados.ProgressBar1.Minimum = 0
            pbResultados.ProgressBar1.Maximum = 360
            pbResultados.ProgressBar1.Value = 0
            pbResultados.Show()
            pbResultados.BringToFront()
            Dim TetaACal_calTmax, TetaC_calTmax_2 As Double
            Dim calTmax As Boolean

            ' TetaACal_calTmax and TetaC_calTmax_2 are the gas temperatures at the end and start
            ' of the step, and TetaC is the steel.
            TetaACal_calTmax = tetagaz(tempos)
            TetaC_calTmax_2 = tetagaz(tempos - espessura)

            ReDim x_tempo(21601)
            ReDim y_aço(21601)
            ReDim y_curva(21601)

            calTmax = False
            While thick <= tempmax
                x_tempo(indice) = (tempos - espessura) / 60
                y_aço(indice) = TetaC
                y_curva(indice) = TetaC_calTmax_2
                If y_curva(indice) > TmaxComp Then
                    TmaxComp = y_curva(indice)
                    tempoMaxComp = x_tempo(indice)
                End If
                If y_aço(indice) > TmaxAço Then
                    TmaxAço = y_aço(indice)
                    tempoMaxAço = x_tempo(indice)
                    ' tempaux follows each new steel maximum until a crossing is found (or always
                    ' with opção8_1), so a run that never passes tempmax returns the time of its
                    ' highest stored steel value.
                    If opção8_1 Or Not tempaux2 Then
                        tempaux = tempos - espessura
                    End If
                End If

                indice = indice + 1
                If TetaC >= 100 And tv > 0 And calcTempoAtraso Then
                    thick = TetaC
                    tv = tv - espessura
                Else
                    tv_aux = condtprot / esp_prot / (calorespecif(TetaC) * 7850) * massividade * (1 / (1 + (fiprot(densprot, esp_prot, TetaC) / 3))) * (TetaACal_calTmax - TetaC) * espessura _
                            - (Math.Exp(fiprot(densprot, esp_prot, TetaC) / 10) - 1) * (TetaACal_calTmax - TetaC_calTmax_2)
                    If tv_aux < 0 And Not calTmax Then
                        tv_aux = 0
                    ElseIf Not calTmax Then
                        calTmax = True
                    End If

                    thick = thick + tv_aux
                    If x_tempo(indice - 1) >= 120 Then
                        If thick > tempmax And Not tempaux2 Then
                            tempaux2 = True
                            tempaux = x_tempo(indice - 1) * 60
                        End If
                        ' From 120 minutes: stops on a crossing, at 360 minutes, or when the new
                        ' steel value is below the previous one; the last two set notTmax if
                        ' nothing crossed.
                        If tempaux2 Or x_tempo(indice - 1) >= 360 Or thick - TetaC < 0 Then
                            If Not tempaux2 Then notTmax = True
                            Exit While
                        End If

                    Else
                        If thick > tempmax Then
                            ' Before 120 minutes the limit is raised to thick + 5 here, where the
                            ' bare searches use + 1.
                            tempmax = thick + 5
                            If Not tempaux2 Then
                                tempaux2 = True
                                tempaux = x_tempo(indice - 1) * 60
                            End If
                        End If
                    End If

                End If

                pbResultados.ProgressBar1.Value = CInt(x_tempo(indice))

                TetaC = thick
                tempos = tempos + espessura
                TetaC_calTmax_2 = TetaACal_calTmax
                TetaACal_calTmax = tetagaz(tempos)
                If TetaACal_calTmax = 0 Then
                    If Not tempaux2 Then notTmax = True
                    Exit While
                End If

                ' This argument is the midpoint of gas and steel, the same as their mean.
                If revInterpol Then calc_revestimento(TetaACal_calTmax + (TetaC - TetaACal_calTmax) * 0.5)

            End While
            ReDim Preserve x_tempo(indice)
            ReDim Preserve y_aço(indice)
            ReDim Preserve y_curva(indice)
            x_tempo(indice) = (tempos - espessura) / 60
            y_aço(indice) = TetaC
            y_curva(indice) = TetaC_calTmax_2
            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = x_tempo(indice)
            End If
            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If

            tv = aux * esp_prot ^ 2
            pbResultados.Close()
        End If
        Return tempaux

    End Function
    ''' <summary>
    ''' Local-fire counterpart of tempoprot: TetaA, the exposed-side temperature, is advanced with
    ''' fl_densfluxo and the factor 10000, TetaAtcpa keeps its previous value, and the protected
    ''' steel TetaC follows through the layer. The bare check uses fl_temposprot, and the thickness
    ''' search runs while tempos &lt; espTempoResist, so a crossing exactly at espTempoResist ends
    ''' it.
    ''' </summary>
    Public Function fl_tempoprot(ByVal tempmax As Double) As Double
        Dim tempaux As Double
        Dim tv_aux As Double
        Dim tempaux2 As Boolean
        Dim indice As Long
        Dim espessura As Double = 1
        Dim i As Short
        Dim TetaAtcpa, thick As Double
        Dim tempos As Double = espessura
        Dim TetaC As Double = 20
        Dim calting As Boolean
        Dim aux As Double
        Dim tv_nulo As Double
        thick = 20
        indice = 0
        notTmax = False
        If espCalcular_allFire Then
            If Curvas.Option5.Checked Then
                espTempoResist = mTemperatura(0, (mTemperatura.GetLength(1) - 1)) * 60
            Else
                espTempoResist = 14400
            End If
        End If

        If espCalcular Then esp_prot = 0
        'calcular supertexp
        supexp = calc_supexp()
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            massividade = Val(Form10.Text2.Text)
        Else
            massividade = supexp / profile.Aorig * 1000
        End If
        If massividade < 10 Then massividade = 10

        'considerar o fator de sombra para os perfis I em contacto térmico com a placa
        If opção3 Then
            Dim tipo_O = T.T("Other")
            If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or ((perfil = tipo_O) And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked))) Then
                If Not cExposiçãoIH.Option5.Checked And cExposiçãoIH.RadioButton1.Checked Then
                    If CS_Shear.RadioButton1.Checked Then
                        massividade = 2 / profile.tw * 1000
                    Else
                        massividade = 2 / profile.tf * 1000
                    End If
                    If massividade < 10 Then massividade = 10
                End If
            End If
        End If
        'Leitura Dados (densidade, cond. termica e cal. especifico)
        If revInterpol Then
            For i = 0 To revTemp.GetLength(1) - 1
                If revTemp(0, i) > 100 Then Exit For
            Next

            If i <> 0 Then
                Try
                    densprot = revTemp(1, i) - (revTemp(1, i) - revTemp(1, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    condtprot = revTemp(2, i) - (revTemp(2, i) - revTemp(2, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    caloreprot = revTemp(3, i) - (revTemp(3, i) - revTemp(3, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                    teorHumidade = revTemp(4, i) - (revTemp(4, i) - revTemp(4, (i - 1))) * (revTemp(0, i) - 100) / (revTemp(0, i) - revTemp(0, (i - 1)))
                Catch ex As Exception
                    message = T.T("The thermal properties of the protection material are not defined for ") & FormatarNum(tempmax, 1) & T.T("ºC! Cannot continue.")
                    Return tempaux
                End Try
            Else
                densprot = revTemp(1, 0)
                condtprot = revTemp(2, 0)
                caloreprot = revTemp(3, 0)
                teorHumidade = revTemp(4, 0)
            End If
        End If

        aux = teorHumidade * densprot / (5 * condtprot)
        tv = aux * esp_prot ^ 2 * 60

        '*****************************************************************
        Dim TetaA As Double = 20
        Dim Cp_aco As Double
        TetaA = 20
        TetaAtcpa = 20
        tempos = espessura
        tempaux2 = False

        If espCalcular Then
            Dim tempos_crit As Double = fl_temposprot(tempmax)
            If tempos_crit > espTempoResist Or notTmax Then
                Return tempos_crit
            Else
                'verificar espessura adequada
                'incrementa a espessura de protecção
                If opção8 Or calctempo Then tempo_critico = 0
                esp_prot = -1
                'calcular supertexp
                supexp = calc_supexp()
                If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
                    massividade = Val(Form10.Text2.Text)
                Else
                    massividade = supexp / profile.Aorig * 1000
                End If
                If massividade < 10 Then massividade = 10
                esp_prot = 0
                ReDim x_tempo(21601)
                ReDim y_aço(21601)
                ReDim y_curva(21601)

                While tempos < espTempoResist
                    esp_prot = esp_prot + 0.001
                    If esp_prot > 0.1 Then ' se a espessura for maior que 100 mm e não arranjou espessura para o perfil resistir ao fogo no tempo de exposição 
                        message = T.T("The thickness is greater than 100 mm!")
                        pbResultados.Close()
                        Return tempaux
                    End If
                    thick = 20
                    TetaC = 20
                    tempos = 1
                    indice = 0
                    tempaux2 = False
                    TmaxComp = 0
                    TmaxAço = 0
                    tempmax = CTemperature
                    Dim flux_aux As Double
                    tv = aux * esp_prot ^ 2 * 60
                    Dim init As Boolean = True

                    While thick < tempmax
                        x_tempo(indice) = (tempos - espessura) / 60
                        y_aço(indice) = TetaC
                        y_curva(indice) = TetaA
                        If y_curva(indice) > TmaxComp Then
                            TmaxComp = y_curva(indice)
                            tempoMaxComp = x_tempo(indice)
                        End If
                        If y_aço(indice) > TmaxAço Then
                            TmaxAço = y_aço(indice)
                            tempoMaxAço = x_tempo(indice)
                            If espCalcular_allFire Then
                                tempaux = tempos - espessura
                            End If
                        End If
                        indice = indice + 1
                        Cp_aco = calorespecif(TetaC)
                        ' TetaAtcpa holds the exposed value from before this step's update, so the
                        ' increment can subtract (e^(fiprot / 10) - 1) × its rise.
                        TetaAtcpa = TetaA
                        flux_aux = fl_densfluxo(TetaA, tempos)
                        TetaA = TetaA + 10000 / (calorespecif(TetaA) * 7850) * flux_aux * espessura
                        If TetaC >= 100 And tv > 0 And calcTempoAtraso Then
                            thick = TetaC
                            tv = tv - espessura
                        Else
                            Dim R1, R2 As Double
                            R1 = (1 / (1 + (fiprot(densprot, esp_prot, TetaC) / 3)))
                            R2 = (Math.Exp(fiprot(densprot, esp_prot, TetaC) / 10) - 1)
                            tv_aux = condtprot * massividade / (esp_prot * calorespecif(TetaC) * 7850 * (1 + fiprot(densprot, esp_prot, TetaC) / 3)) * (TetaA - TetaC) * espessura _
                                - (Math.Exp(fiprot(densprot, esp_prot, TetaC) / 10) - 1) * (TetaA - TetaAtcpa)
                            If tv_aux < 0 And init Then
                                tv_aux = 0
                            ElseIf init Then
                                init = False
                            End If

                            If Not tv_aux > 0 Then
                                tv_nulo = 0
                            End If

                            thick = thick + tv_aux

                            If x_tempo(indice - 1) >= 120 Then
                                If thick > tempmax And Not tempaux2 And Not x_tempo(indice - 1) >= espTempoResist / 60 Then
                                    tempaux2 = True
                                    tempaux = x_tempo(indice - 1) * 60
                                End If
                                If x_tempo(indice - 1) >= espTempoResist / 60 Or tempaux2 Or x_tempo(indice - 1) >= 360 Then
                                    If Not tempaux2 Then notTmax = True
                                    Exit While
                                End If

                            Else
                                If thick > tempmax Then
                                    tempmax = thick + 1
                                    If Not tempaux2 Then
                                        tempaux2 = True
                                        tempaux = x_tempo(indice - 1) * 60
                                    End If
                                End If
                            End If
                        End If

                        TetaC = thick
                        tempos = tempos + espessura
                        If revInterpol Then calc_revestimento((TetaC + TetaA) / 2)

                    End While
                    If tempaux2 Then
                        tempos = tempaux
                    End If
                End While

                indice = indice - 1
                ReDim Preserve x_tempo(indice)
                ReDim Preserve y_aço(indice)
                ReDim Preserve y_curva(indice)
                If y_aço(indice) > TmaxAço Then
                    TmaxAço = y_aço(indice)
                    tempoMaxAço = x_tempo(indice)
                    If espCalcular_allFire Then
                        tempaux = tempos - espessura
                    End If
                End If
                If y_curva(indice) > TmaxComp Then
                    TmaxComp = y_curva(indice)
                    tempoMaxComp = x_tempo(indice)
                End If

                tv = aux * esp_prot ^ 2
            End If
        Else
            Dim flux_aux As Double
            pbResultados.ProgressBar1.Minimum = 0
            pbResultados.ProgressBar1.Maximum = 360
            pbResultados.ProgressBar1.Value = 0
            pbResultados.Show()
            pbResultados.BringToFront()
            ReDim x_tempo(21601)
            ReDim y_aço(21601)
            ReDim y_curva(21601)
            calting = False

            ' Same stop rules as tempoprot's non-search branch, except that the limit is raised to
            ' thick + 1 before 120 minutes.
            While thick <= tempmax
                x_tempo(indice) = (tempos - espessura) / 60
                y_aço(indice) = TetaC
                y_curva(indice) = TetaA
                If y_curva(indice) > TmaxComp Then
                    TmaxComp = y_curva(indice)
                    tempoMaxComp = x_tempo(indice)
                End If
                If y_aço(indice) > TmaxAço Then
                    TmaxAço = y_aço(indice)
                    tempoMaxAço = x_tempo(indice)
                    If opção8_1 Or Not tempaux2 Then
                        tempaux = tempos - espessura
                    End If
                End If
                indice = indice + 1

                Cp_aco = calorespecif(TetaC)
                TetaAtcpa = TetaA
                flux_aux = fl_densfluxo(TetaA, tempos)
                TetaA = TetaA + 10000 / (calorespecif(TetaA) * 7850) * flux_aux * espessura
                If TetaC >= 100 And tv > 0 And calcTempoAtraso Then
                    thick = TetaC
                    tv = tv - espessura
                Else
                    tv_aux = condtprot * massividade / (esp_prot * calorespecif(TetaC) * 7850 * (1 + fiprot(densprot, esp_prot, TetaC) / 3)) * (TetaA - TetaC) * espessura _
                            - (Math.Exp(fiprot(densprot, esp_prot, TetaC) / 10) - 1) * (TetaA - TetaAtcpa)
                    If tv_aux < 0 And Not calting Then
                        tv_aux = 0
                    ElseIf Not calting Then
                        calting = True
                    End If
                    thick = thick + tv_aux
                    If x_tempo(indice - 1) >= 120 Then
                        If thick > tempmax And Not tempaux2 Then
                            tempaux2 = True
                            tempaux = x_tempo(indice - 1) * 60
                        End If
                        If tempaux2 Or x_tempo(indice - 1) >= 360 Or thick - TetaC < 0 Then
                            If Not tempaux2 Then notTmax = True
                            Exit While
                        End If
                    Else
                        If thick > tempmax Then
                            tempmax = thick + 1
                            If Not tempaux2 Then
                                tempaux2 = True
                                tempaux = x_tempo(indice - 1) * 60
                            End If
                        End If
                    End If
                End If
                pbResultados.ProgressBar1.Value = CInt(x_tempo(indice))
                TetaC = thick
                tempos = tempos + espessura
                ' An exposed value of exactly 0 ends the run, setting notTmax when nothing
                ' crossed.
                If TetaA = 0 Then
                    If Not tempaux2 Then notTmax = True
                    Exit While
                End If
                If revInterpol Then
                    calc_revestimento((TetaC + TetaA) / 2)
                End If

            End While
            ReDim Preserve x_tempo(indice)
            ReDim Preserve y_aço(indice)
            ReDim Preserve y_curva(indice)
            x_tempo(indice) = (tempos - espessura) / 60
            y_aço(indice) = TetaC
            y_curva(indice) = TetaA

            If y_aço(indice) > TmaxAço Then
                TmaxAço = y_aço(indice)
                tempoMaxAço = (tempos - espessura) / 60
            End If

            If y_curva(indice) > TmaxComp Then
                TmaxComp = y_curva(indice)
                tempoMaxComp = x_tempo(indice)
            End If
            tv = aux * esp_prot ^ 2

            pbResultados.Close()

        End If
        Return tempaux
    End Function

    ''' <summary>
    ''' Sets densprot, condtprot, caloreprot and teorHumidade for the given temperature from the
    ''' pair of revTemp columns that brackets it, each value through interpol with the two column
    ''' temperatures, the target and the two values. A temperature bracketed by no pair falls
    ''' through to the last column, whose values are used unchanged; e.g. with columns at 20, 100
    ''' and 400, 450 gives the 400 column.
    ''' </summary>
    Public Sub calc_revestimento(ByVal temperatura As Double)
        Dim i As Long
        For i = 0 To revTemp.GetLength(1)
            If revTemp.GetLength(1) > i + 1 Then
                If temperatura >= revTemp(0, i) And temperatura <= revTemp(0, i + 1) Then
                    Try
                        densprot = interpol(revTemp(0, i), temperatura, revTemp(0, i + 1), revTemp(1, i), revTemp(1, i + 1))
                        condtprot = interpol(revTemp(0, i), temperatura, revTemp(0, i + 1), revTemp(2, i), revTemp(2, i + 1))
                        caloreprot = interpol(revTemp(0, i), temperatura, revTemp(0, i + 1), revTemp(3, i), revTemp(3, i + 1))
                        teorHumidade = interpol(revTemp(0, i), temperatura, revTemp(0, i + 1), revTemp(4, i), revTemp(4, i + 1))
                    Catch ex As Exception
                        ' A failure only sets message; the sub still exits, and the properties
                        ' keep whatever was assigned before it.
                        message = T.T("The thermal properties of the protection material are not defined for ") & FormatarNum(temperatura, 1) & T.T("ºC! Cannot continue.")
                    End Try
                    Exit Sub
                End If
            Else
                densprot = revTemp(1, i)
                condtprot = revTemp(2, i)
                caloreprot = revTemp(3, i)
                teorHumidade = revTemp(4, i)
                Exit Sub
            End If
        Next

    End Sub
    ''' <summary>
    ''' Gas temperature in degrees for a time in seconds, chosen by the Curvas options; with none of
    ''' Option1, 3, 4, 5 or 6 checked the function returns 0, which the calculations treat as the
    ''' end of the curve.
    ''' </summary>
    Public Function tetagaz(ByVal tempos As Double) As Double

        If Curvas.Option1.Checked Then
            tetagaz = tetaiso(tempos)
        ElseIf Curvas.Option3.Checked Then
            tetagaz = tetafogohid(tempos)
        ElseIf Curvas.Option4.Checked Then
            tetagaz = p_tetagaz(tempos)
        ElseIf Curvas.Option5.Checked Then
            tetagaz = tetauserdef(tempos)
        ElseIf Curvas.Option6.Checked Then
            tetagaz = tetafogolocal(tempos)
        End If
    End Function
    'Calculo de fluxos incidentes
    Public Function densfluxo(ByVal alfaconv As Double, ByVal tetagaz As Double, ByVal tetaaco As Double) As Double
        ' Net flux: convection alfaconv × (gas - steel) plus radiation 5.67e-8 (Stefan–Boltzmann)
        ' × 0.7 for Carbono, else 0.4, × the difference of fourth powers in kelvin (+273). Here
        ' tetagaz is the parameter, not the function. Example: gas 500, steel 20 and alfaconv 25
        ' give 12000 + about 13900.
        If profile.ActualTipoAco = clsSection.enumTiposAco.Carbono Then
            Return alfaconv * (tetagaz - tetaaco) + 0.0000000567 * 0.7 * ((tetagaz + 273) ^ 4 - (tetaaco + 273) ^ 4)
        Else
            Return alfaconv * (tetagaz - tetaaco) + 0.0000000567 * 0.4 * ((tetagaz + 273) ^ 4 - (tetaaco + 273) ^ 4)
        End If

    End Function
    'cálculo do fluxo incidente para fogo localizado
    Public Function fl_densfluxo(ByVal temperatura As Double, ByVal tempo As Double) As Double
        ' Net flux into a member at temperatura at time tempo from the localized fires: each fire
        ' whose fl_Lf is at least fl_H adds a term from the ratio fl_y, the sum is capped at
        ' 100000, and convective (alfaconv) and radiative (0.7 × 5.67e-8, ambient 20 = 293 K)
        ' losses are subtracted. fl_CurSeparated is left at fl_NumSeparated, which tetafogolocal
        ' reads, and fl_Qh, fl_Qd, fl_Lh, fl_zl and fl_y are left from the last contributing fire.
        Dim dens As Double = 0
        Dim n As Integer
        Dim fl_Dc As Double

        For n = 1 To fl_NumSeparated
            fl_CurSeparated = n
            If fl_Lf(fl_CurSeparated) >= fl_H Then
                fl_Q(fl_CurSeparated) = calc_Q(tempo)

                ' Until fl_MaxAreaFlag latches, the area follows fl_Q: with QfuncT as fl_Q ×
                ' fl_Afi / fl_Qmax, capped at fl_Afi, otherwise fl_Q / (fl_RHRf × 1000), capped at
                ' fl_Qmax(1) / (fl_RHRf × 1000); once capped, the flag keeps the area fixed for
                ' later calls.
                If Not fl_MaxAreaFlag(fl_CurSeparated) Then
                    If QfuncT Then
                        fl_Area(fl_CurSeparated) = fl_Q(fl_CurSeparated) / (fl_Qmax(fl_CurSeparated) / fl_Afi(fl_CurSeparated))
                        If fl_Area(fl_CurSeparated) >= fl_Afi(fl_CurSeparated) Then
                            fl_Area(fl_CurSeparated) = fl_Afi(fl_CurSeparated)
                            fl_MaxAreaFlag(fl_CurSeparated) = True
                        End If
                    Else
                        fl_Area(fl_CurSeparated) = fl_Q(fl_CurSeparated) / (fl_RHRf * 1000)
                        If fl_Area(fl_CurSeparated) >= fl_Qmax(1) / (fl_RHRf * 1000) Then
                            fl_Area(fl_CurSeparated) = fl_Qmax(1) / (fl_RHRf * 1000)
                            fl_MaxAreaFlag(fl_CurSeparated) = True
                        End If
                    End If
                End If
                If fl_Area(fl_CurSeparated) > 0 Then
                    ' fl_Dc is the diameter of a circle of that area, √(4A / π); area 3.14 gives
                    ' 2. A zero area falls back to 1 so that fl_Qd stays finite.
                    fl_Dc = Math.Sqrt(4 * fl_Area(fl_CurSeparated) / Math.PI)
                Else
                    fl_Dc = 0
                End If
                If fl_Dc = 0 Then fl_Dc = 1

                fl_Qh = fl_Q(fl_CurSeparated) / (1110000 * fl_H ^ (5 / 2))
                fl_Qd = fl_Q(fl_CurSeparated) / (1110000 * fl_Dc ^ (5 / 2))
                fl_Lh = 2.9 * fl_H * fl_Qh ^ (0.33) - fl_H
                If fl_Qd < 1 Then
                    fl_zl = 2.4 * fl_Dc * (fl_Qd ^ (2 / 5) - fl_Qd ^ (2 / 3))
                Else
                    fl_zl = 2.4 * fl_Dc * (1 - fl_Qd ^ (2 / 5))
                End If
                fl_y = (fl_r(fl_CurSeparated) + fl_H + fl_zl) / (fl_Lh + fl_H + fl_zl)
                ' Contribution: 100000 up to fl_y = 0.3, then 136300 - 121000 × fl_y below 1 (0.5
                ' gives 75800; both give 100000 at 0.3), then 15000 × fl_y^-3.7 (15000 at 1).
                Select Case fl_y
                    Case Is <= 0.3
                        dens = dens + 100000
                    Case Is < 1
                        dens = dens + 136300 - 121000 * fl_y
                    Case Else
                        dens = dens + 15000 * fl_y ^ (-3.7)
                End Select
            End If
        Next
        ' The first time the total exceeds 100000, dlgHTot is shown, fl_HFlag and fl_HFlagContinue
        ' are set and message is cleared; on later excesses the result is 0 when fl_HFlagContinue
        ' is False, otherwise the total is capped at 100000.
        If dens > 100000 Then
            If Not fl_HFlag Then
                fl_HFlag = True
                dlgHTot.Text = title
                dlgHTot.ShowDialog()
                fl_HFlagContinue = True

                message = ""
            Else
                If Not fl_HFlagContinue Then
                    Return 0
                End If
            End If
            dens = 100000
        End If
        ' At temperatura = 20 both losses vanish and the result equals dens.
        Return dens - alfaconv * (temperatura - 20) - 0.0000000567 * 0.7 * ((temperatura + 273) ^ 4 - 293 ^ 4)

    End Function
    ' Calor específico
    Public Function calorespecif(ByRef tempcaloresp As Double) As Double
        ' Specific heat versus temperature: a single cubic for non-Carbono steel; for Carbono, a
        ' cubic below 600, 666 + 13002 / (738 - T) up to 735, 545 + 17820 / (T - 731) up to 900,
        ' and 650 above. Carbono at 20 gives about 439.8 and at 700 about 1008.2; non-Carbono at
        ' 20 gives about 455.5. Every heating step divides by this value times 7850.
        Dim tetaAx As Double
        If Not profile.ActualTipoAco = clsSection.enumTiposAco.Carbono Then
            Return (450 + 0.28 * tempcaloresp - 0.000291 * tempcaloresp ^ 2 + 0.000000134 * tempcaloresp ^ 3)
        Else
            tetaAx = tempcaloresp
            If tetaAx < 600 Then
                Return (425 + 0.773 * tempcaloresp - 0.00169 * tempcaloresp ^ 2 + 0.00000222 * tempcaloresp ^ 3)
            ElseIf tetaAx < 735 Then
                Return (666 + 13002 / (738 - tempcaloresp))
            ElseIf tetaAx < 900 Then
                Return (545 + 17820 / (tempcaloresp - 731))
            Else
                Return 650
            End If
        End If
    End Function
    ''' <summary>
    ''' Gas temperature at time t for fire fl_CurSeparated: fl_Qc = 0.8 × fl_Q, the area updated as
    ''' in fl_densfluxo, then 20 + 0.25 × fl_Qc^(2/3) × (fl_z - fl_z0)^(-5/3), capped at 900; no
    ''' heat release gives 20. When fl_z0 would exceed fl_z it is set to fl_z, the power becomes
    ''' infinite and the 900 cap applies.
    ''' </summary>
    Public Function tetafogolocal(ByVal t As Double) As Double
        Dim tetal As Double
        fl_Q(fl_CurSeparated) = calc_Q(t)
        fl_Qc = 0.8 * fl_Q(fl_CurSeparated)
        If Not fl_MaxAreaFlag(fl_CurSeparated) Then
            If QfuncT Then
                fl_Area(fl_CurSeparated) = fl_Q(fl_CurSeparated) / (fl_Qmax(fl_CurSeparated) / fl_Afi(fl_CurSeparated))
                If fl_Area(fl_CurSeparated) >= fl_Afi(fl_CurSeparated) Then
                    fl_Area(fl_CurSeparated) = fl_Afi(fl_CurSeparated)
                    fl_MaxAreaFlag(fl_CurSeparated) = True
                End If
            Else
                fl_Area(fl_CurSeparated) = fl_Q(fl_CurSeparated) / (fl_RHRf * 1000)
                If fl_Area(fl_CurSeparated) >= fl_Qmax(1) / (fl_RHRf * 1000) Then
                    fl_Area(fl_CurSeparated) = fl_Qmax(1) / (fl_RHRf * 1000)
                    fl_MaxAreaFlag(fl_CurSeparated) = True
                End If
            End If
        End If
        If fl_Q(fl_CurSeparated) > 0 Then
            Dim fl_Dc As Double = Math.Sqrt(4 * fl_Area(fl_CurSeparated) / Math.PI)
            fl_z0 = -1.02 * fl_Dc + 0.00524 * fl_Q(fl_CurSeparated) ^ 0.4
            If fl_z - fl_z0 < 0 Then fl_z0 = fl_z
            tetal = 20 + 0.25 * fl_Qc ^ (2 / 3) * (fl_z - fl_z0) ^ (-5 / 3)
            If tetal = Double.NaN Then
                tetal = 20
            End If

        Else
            tetal = 20
        End If

        If tetal > 900 Then tetal = 900
        Return tetal
    End Function

    ''' <summary>
    ''' Gas temperature from mTemperatura (row 0 minutes, row 1 degrees), interpolated within the
    ''' bracketing pair. Past the last point, before the first, or with fewer than two points it
    ''' returns 0, which ends the runs. Example: points (0, 20) and (10, 500) at 300 s give 500 -
    ''' 480 × 5 / 10 = 260.
    ''' </summary>
    Public Function tetauserdef(ByVal tempos As Double) As Double
        Dim tunits As Double
        Dim indice As Long = 0
        tunits = tempos / 60
        Dim tetaANext As Double
        For indice = 0 To mTemperatura.GetLength(1)
            If mTemperatura.GetLength(1) > indice + 1 Then
                If tunits >= mTemperatura(0, indice) And tunits <= mTemperatura(0, indice + 1) Then

                    tetaANext = mTemperatura(1, indice + 1) - (mTemperatura(1, indice + 1) - mTemperatura(1, indice)) * (mTemperatura(0, indice + 1) - tunits) / (mTemperatura(0, indice + 1) - mTemperatura(0, indice))
                    Exit For
                End If
            Else
                Return 0
            End If
        Next
        Return tetaANext

    End Function
    ' Curva Normalizada Celulósica
    Public Function tetaiso(ByRef tempsiso As Double) As Double
        ' Seconds are converted to minutes; 0 s gives 20 and 60 s gives 20 + 345 × log10(9) ≈ 349.
        Return 20 + (345 * Math.Log10(8 * (tempsiso / 60) + 1))
    End Function
    ' Curva de Fogo Exterior
    Public Function tetafogoext(ByRef tempsef As Double) As Double
        ' 0 s gives 20, and the value tends to 680 for long times.
        Return 20 + 660 * (1 - 0.687 * Math.Exp(-0.32 * (tempsef / 60)) - 0.313 * Math.Exp(-3.8 * (tempsef / 60)))
    End Function
    ' Curva de Hidrocarbonetos
    Public Function tetafogohid(ByRef tempshf As Double) As Double
        ' 0 s gives 20, and the value tends to 1100; at 60 s it gives about 743.
        Return 20 + 1080 * (1 - 0.325 * Math.Exp(-0.167 * (tempshf / 60)) - 0.675 * Math.Exp(-2.5 * (tempshf / 60)))
    End Function
    'Calcula o fi entre os mats de protecção e o aço
    Public Function fiprot(ByRef densidprot As Double, ByRef espessprot As Double, ByRef teta_aco As Double) As Double
        ' caloreprot × densidprot × espessprot × massividade / (cp(teta_aco) × 7850), reading the
        ' globals caloreprot and massividade, so calc_revestimento and the massividade choice feed
        ' it. Example: 1000 × 300 × 0.02 × 200 / (440 × 7850) ≈ 0.35.
        Return caloreprot * densidprot * espessprot * massividade / (calorespecif(teta_aco) * 7850)
    End Function
    ''' <summary>
    ''' Factor applied to massividade for bare members: 1 when My.Settings.UserKsh = 1, for CHS, SHS
    ''' and RHS, and for the literal names "Outro"/"Other" unless RadioButton1 is checked. Otherwise
    ''' it is m × (a sum of b and h) / A / massividade × 1000, chosen by
    ''' cExposiçãoIH.Option1/Option2 and opção5/opção3, so massividade must be set first. Example: m
    ''' = 0.9, 2(b + h) / A × 1000 = 150 and massividade 200 give 0.675. With neither option checked
    ''' ksh stays 0, and the bare steel then never heats.
    ''' </summary>
    Public Function calc_ksh(ByVal m As Double) As Double
        Dim ksh As Double

        If My.Settings.UserKsh = 1 Then
            Return 1
        End If
        If perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Then
            ksh = 1
        ElseIf perfil = "Outro" Or perfil = "Other" Then
            If OtherProfile.RadioButton1.Checked Then
                If cExposiçãoIH.Option1.Checked Then
                    ksh = m * ((2 * (profile.b + profile.h)) / profile.A) / massividade * 1000
                ElseIf cExposiçãoIH.Option2.Checked Then
                    If opção5 Or (opção3 And CS_Shear.RadioButton2.Checked) Then
                        ksh = m * ((2 * profile.b + profile.h) / profile.A) / massividade * 1000
                    Else
                        ksh = m * ((2 * profile.h + profile.b) / profile.A) / massividade * 1000
                    End If
                End If
            Else
                ksh = 1
            End If

            ' For these profiles, opção7 or opção8 with a user massividade forces 1.
            If (opção7 Or opção8) And defMassividade Then ksh = 1

        ElseIf perfil = "L" Then
            ' L profiles ignore m: (√(b² + h²) + b + h) / A / massividade × 1000.
            ksh = ((Math.Sqrt(profile.b ^ 2 + profile.h ^ 2) + profile.b + profile.h) / profile.A) / massividade * 1000
        Else
            If cExposiçãoIH.Option1.Checked Then
                ksh = m * ((2 * (profile.b + profile.h)) / profile.A) / massividade * 1000
            ElseIf cExposiçãoIH.Option2.Checked Then
                If opção5 Or (opção3 And CS_Shear.RadioButton2.Checked) Then
                    ksh = m * ((2 * profile.b + profile.h) / profile.A) / massividade * 1000
                Else
                    ksh = m * ((2 * profile.h + profile.b) / profile.A) / massividade * 1000
                End If
            End If
        End If
        Return ksh

    End Function
    ''' <summary>
    ''' Returns the value the callers divide by Aorig × 1000 to get massividade, chosen by profile
    ''' type, the exposure forms' options and whether esp_prot is non-zero: either profile.P or a
    ''' sum of b, h and other section members. The esp_prot tests make the result differ before and
    ''' after a protection thickness is set, which tempoprot relies on by setting esp_prot to -1.
    ''' </summary>
    Public Function calc_supexp() As Double
        Dim tipo_O = T.T("Other")
        ' CHS or Other with RadioButton3: 4 × b when cExposiçãoC.Option5 is checked and esp_prot
        ' is non-zero, else P.
        If perfil = "CHS" Or (perfil = tipo_O And OtherProfile.RadioButton3.Checked) Then
            If cExposiçãoC.Option5.Checked And esp_prot <> 0 Then
                Return 4 * profile.b
            Else
                Return profile.P
            End If
        ElseIf perfil = "RHS" Or perfil = "SHS" Or (perfil = tipo_O And OtherProfile.RadioButton2.Checked) Then
            If cExposiçãoSR.Option1.Checked Then
                Return profile.P
            Else
                If opção5 Then
                    Return 2 * profile.b + profile.h
                Else
                    Return 2 * profile.h + profile.b
                End If
            End If
        ElseIf perfil = "L" Then
            If cExposiçãoL.Option5.Checked And esp_prot <> 0 Then
                Return 2 * (profile.b + profile.h)
            Else
                Return profile.P
            End If

        ElseIf perfil = tipo_O And OtherProfile.RadioButton4.Checked Then
            If cExposiçãoSR.Option1.Checked Then
                Return 2 * profile.b + 2 * profile.h
            Else
                Return profile.b + 2 * profile.h
            End If
        ElseIf perfil = tipo_O And OtherProfile.RadioButton5.Checked Then
            If cExposiçãoC.Option5.Checked And esp_prot <> 0 Then
                Return 4 * profile.b
            Else
                Return Math.PI * profile.h
            End If
        ElseIf perfil = tipo_O And OtherProfile.RadioButton6.Checked Then
            If cExposiçãoIH.Option1.Checked Then
                If cExposiçãoIH.Option5.Checked And esp_prot <> 0 Then
                    Return profile.b1 + profile.b2 + 2 * profile.h
                Else
                    Return profile.P
                End If
            ElseIf opção5 Or (opção3 And CS_Shear.RadioButton2.Checked) Then
                If cExposiçãoIH.Option5.Checked And esp_prot <> 0 Then
                    Return 2 * profile.b + profile.h
                Else
                    Return profile.P - profile.b1
                End If
            Else
                If cExposiçãoIH.Option5.Checked And esp_prot <> 0 Then
                    Return 2 * profile.h + profile.b2
                Else
                    Return profile.P - profile.b1
                End If
            End If
        Else
            ' Default branch for the remaining profiles: cExposiçãoIH.Option1 selects the
            ' four-sided values; otherwise opção5, or opção3 with CS_Shear.RadioButton2, selects
            ' between the two three-sided sets.
            If cExposiçãoIH.Option1.Checked Then
                If cExposiçãoIH.Option5.Checked And esp_prot <> 0 Then
                    Return 2 * (profile.b + profile.h)
                Else
                    Return profile.P
                End If
            ElseIf opção5 Or (opção3 And CS_Shear.RadioButton2.Checked) Then
                If cExposiçãoIH.Option5.Checked And esp_prot <> 0 Then
                    Return 2 * profile.b + profile.h
                Else

                    If perfil = "IPN" Then
                        Return profile.P / 2 + profile.b
                    Else
                        ' Example with b 0.2, r 0.018, tw 0.0085, tf 0.0135 and d 0.134: 0.6 -
                        ' 0.036 - 0.0085 + 0.027 + 0.0565 + 0.134 ≈ 0.773.
                        Return 3 * profile.b - 2 * profile.r - profile.tw + 2 * profile.tf +
                               Math.PI * profile.r + profile.d
                    End If
                End If
            Else
                If cExposiçãoIH.Option5.Checked And esp_prot <> 0 Then
                    Return 2 * profile.h + profile.b
                Else
                    If perfil = "IPN" Then
                        Return profile.P - profile.b
                    Else
                        ' With the same example numbers: 0.6 - 0.072 - 0.017 + 0.054 + 0.1131 +
                        ' 0.268 ≈ 0.946.
                        Return 3 * profile.b - 4 * profile.r - 2 * profile.tw + 4 * profile.tf +
                        2 * Math.PI * profile.r + 2 * profile.d
                    End If

                End If
            End If
        End If

    End Function

End Module
