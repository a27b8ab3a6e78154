' Builds an RTF report in the shared string value and then shows Resultados_FO. Each relatorio
' variant first assigns value a fresh RTF header, which discards any earlier report, and then
' appends sections by calling r_ procedures. Because those procedures only append, their call
' order is the order of paragraphs in the report. The full variant picks one load-case section
' from the first option flag that is set, and one fire-curve results section from the Curvas
' options. The shorter variants drop the fire sections or fix the load case.
Partial Module mdlReport
    ''' <summary>
    ''' Only this variant clears showGraph, appends r_grafico and disposes its dialog through Using;
    ''' the others show the default Resultados_FO instance.
    ''' </summary>
    Public Sub relatorio()
        showGraph = False
        ' This is an assignment, not an append, so it resets the report; font 0 is Arial and font
        ' 1 is Symbol, and later text can select either one by index.
        value = "{\rtf1\f0\fs22{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset2 Symbol;}}"

        r_cabeçalho()
        r_temperatura()

        r_perfil()

        ' The flags are tested in this order and only the first true one writes a section: opçãoB
        ' wins over every numbered option, and with none set the time-temperature curves are
        ' written instead.
        If opçãoB Then
            r_flexãoEsfTransverso()
        ElseIf opção1 Then
            r_tracção()
        ElseIf opção2 Then
            r_compressão()
        ElseIf opção3 Then
            r_esforçoTransverso()
        ElseIf opção4 Then
            r_flexãoEixoForte()
        ElseIf opção5 Then
            r_flexãoEixoFraco()
        ElseIf opção6 Then
            r_flexãoComposta()
        ElseIf opção10 Then
            r_flexãoTracção()
        Else
            r_tempoTemperatura()        'Curvas Temperatura-tempo
        End If

        r_cExposição()

        If protecção Then r_protecção()

        ' restart is passed to whichever fire-curve results procedure runs below; it stays True
        ' unless a combined check has already written its results here.
        Dim restart As Boolean
        restart = True 'caso haja uma flexão composta deixa de serr necessária a analise de varias curvas tempo-temperatura
        ' In a single-line If, every colon-joined statement is conditional, so restart becomes
        ' False only when the combined results are actually written.
        If opção6 And RM_BendingCompression.RadioButton7.Checked Then r_resFlexãoComposta() : restart = False
        ' opção10b takes the biaxial path whether or not opção10 is set; the uniaxial path needs
        ' opção10 without opção10b.
        If opção10 And Not opção10b Then
            If CS_BendingAxial.RadioButton3.Checked Then r_resFlexãoTracção() : restart = False 'uniaxial check
        ElseIf opção10b Then
            If CS_BiAxialBending.RadioButton3.Checked Then r_resFlexãoTracção() : restart = False 'biaxial check
        End If

        Dim resul As Boolean
        resul = True
        ' resul is always True, so each test only asks whether that option is checked; Option4,
        ' Option5 and Option6 are tried in turn, and only when none is checked does normal choose
        ' between r_resNormal and r_resOutras.
        If resul = Curvas.Option4.Checked Then
            If utilizador Then
                r_pUtilizador()
            Else
                r_pCompartimento()
                r_pIncêndio()
            End If
            r_resParametrica(restart)
        ElseIf resul = Curvas.Option5.Checked Then
            r_resUtilizador(restart)
        ElseIf resul = Curvas.Option6.Checked Then
            If _FogoLocalizado.QfuncT = True Then
                r_flUtilizador()
            Else
                r_flIncêndio()
            End If
            ' The ceiling comparison is written only when fl_NumSeparated is 1: for example
            ' fl_Lf(fl_CurSeparated)=2.5 with fl_H=3 gives r_flnAtingeTecto, while equal or larger
            ' values go to r_flAtingeTecto.
            If fl_NumSeparated = 1 Then
                If fl_Lf(fl_CurSeparated) < fl_H Then
                    r_flnAtingeTecto()
                Else
                    r_flAtingeTecto()
                End If
            End If
            r_resFogoLocalizado(restart)
        ElseIf normal Then
            r_resNormal(restart)
        Else
            r_resOutras(restart)
        End If
        r_grafico()

        ' Using disposes the newly created form once the modal dialog closes.
        Using form As Resultados_FO = New Resultados_FO()
            form.ShowDialog()
        End Using

    End Sub
    ''' <summary>
    ''' Same sequence as relatorio but without the graph section, leaving showGraph as it was, and
    ''' showing the default form instance.
    ''' </summary>
    Public Sub relatorio1()

        value = "{\rtf\f0\fs22{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset2 Symbol;}}"

        r_cabeçalho()
        r_temperatura()

        r_perfil()

        If opçãoB Then
            r_flexãoEsfTransverso()
        ElseIf opção1 Then
            r_tracção()
        ElseIf opção2 Then
            r_compressão()
        ElseIf opção3 Then
            r_esforçoTransverso()
        ElseIf opção4 Then
            r_flexãoEixoForte()
        ElseIf opção5 Then
            r_flexãoEixoFraco()
        ElseIf opção6 Then
            r_flexãoComposta()
        ElseIf opção10 Then
            r_flexãoTracção()
        Else
            r_tempoTemperatura()        'Curvas Temperatura-tempo
        End If

        r_cExposição()

        If protecção Then r_protecção()

        Dim restart As Boolean
        restart = True 'caso haja uma flexão composta deixa de serr necessária a analise de varias curvas tempo-temperatura
        If opção6 And RM_BendingCompression.RadioButton7.Checked Then r_resFlexãoComposta() : restart = False
        If opção10 And Not opção10b Then
            If CS_BendingAxial.RadioButton3.Checked Then r_resFlexãoTracção() : restart = False 'uniaxial check
        ElseIf opção10b Then
            If CS_BiAxialBending.RadioButton3.Checked Then r_resFlexãoTracção() : restart = False 'biaxial check
        End If

        Dim resul As Boolean
        resul = True
        If resul = Curvas.Option4.Checked Then
            If utilizador Then
                r_pUtilizador()
            Else
                r_pCompartimento()
                r_pIncêndio()
            End If
            r_resParametrica(restart)
        ElseIf resul = Curvas.Option5.Checked Then
            r_resUtilizador(restart)
        ElseIf resul = Curvas.Option6.Checked Then
            If _FogoLocalizado.QfuncT = True Then
                r_flUtilizador()
            Else
                r_flIncêndio()
            End If
            If fl_NumSeparated = 1 Then
                If fl_Lf(fl_CurSeparated) < fl_H Then
                    r_flnAtingeTecto()
                Else
                    r_flAtingeTecto()
                End If
            End If
            r_resFogoLocalizado(restart)
        ElseIf normal Then
            r_resNormal(restart)
        Else
            r_resOutras(restart)
        End If

        Resultados_FO.ShowDialog()
    End Sub
    ''' <summary>
    ''' Shortened report that writes the input sections, exposure and optional protection, with no
    ''' results.
    ''' </summary>
    Public Sub relatorio2()
        value = "{\rtf\f0\fs22{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset2 Symbol;}}"

        r_cabeçalho()
        r_temperatura()

        r_perfil()

        If opçãoB Then
            r_flexãoEsfTransverso()
        ElseIf opção1 Then
            r_tracção()
        ElseIf opção2 Then
            r_compressão()
        ElseIf opção3 Then
            r_esforçoTransverso()
        ElseIf opção4 Then
            r_flexãoEixoForte()
        ElseIf opção5 Then
            r_flexãoEixoFraco()
        ElseIf opção6 Then
            r_flexãoComposta()
        ElseIf opção10 Then
            r_flexãoTracção()
        Else
            r_tempoTemperatura()        'Curvas Temperatura-tempo
        End If

        r_cExposição()

        If protecção Then r_protecção()

        Resultados_FO.ShowDialog()

    End Sub
    ''' <summary>
    ''' Writes r_resultados before the exposure section and leaves out protection.
    ''' </summary>
    Public Sub relatorio3()
        value = "{\rtf\f0\fs22{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset2 Symbol;}}"

        r_cabeçalho()
        r_temperatura()

        r_perfil()

        If opçãoB Then
            r_flexãoEsfTransverso()
        ElseIf opção1 Then
            r_tracção()
        ElseIf opção2 Then
            r_compressão()
        ElseIf opção3 Then
            r_esforçoTransverso()
        ElseIf opção4 Then
            r_flexãoEixoForte()
        ElseIf opção5 Then
            r_flexãoEixoFraco()
        ElseIf opção6 Then
            r_flexãoComposta()
        ElseIf opção10 Then
            r_flexãoTracção()
        Else
            r_tempoTemperatura()        'Curvas Temperatura-tempo
        End If

        r_resultados()
        r_cExposição()

        Resultados_FO.ShowDialog()

    End Sub
    Public Sub relatorio4()
        value = "{\rtf\f0\fs22{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset2 Symbol;}}"

        r_cabeçalho()
        r_temperatura()

        r_perfil()

        If opçãoB Then
            r_flexãoEsfTransverso()
        ElseIf opção1 Then
            r_tracção()
        ElseIf opção2 Then
            r_compressão()
        ElseIf opção3 Then
            r_esforçoTransverso()
        ElseIf opção4 Then
            r_flexãoEixoForte()
        ElseIf opção5 Then
            r_flexãoEixoFraco()
        ElseIf opção6 Then
            r_flexãoComposta()
        ElseIf opção10 Then
            r_flexãoTracção()
        Else
            r_tempoTemperatura()        'Curvas Temperatura-tempo
        End If

        ' When calctemp is set, only the input sections are written.
        If Not calctemp Then
            r_resultados()
        End If

        ' Closes the group opened by the RTF header.
        value &= "}"

        Resultados_FO.ShowDialog()
    End Sub
    ''' <summary>
    ''' Combined-bending report that ignores the option flags.
    ''' </summary>
    Public Sub relatorio5()
        value = "{\rtf\f0\fs22{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset2 Symbol;}}"

        r_cabeçalho()
        r_temperatura()
        r_perfil()
        r_flexãoComposta()

        r_resFlexãoComposta()
        value &= "}"

        Resultados_FO.ShowDialog()
    End Sub

    ''' <summary>
    ''' Bending-with-tension report that ignores the option flags.
    ''' </summary>
    Public Sub relatorio6()
        value = "{\rtf\f0\fs22{\fonttbl{\f0\fnil\fcharset0 Arial;}{\f1\fnil\fcharset2 Symbol;}}"

        r_cabeçalho()
        r_temperatura()
        r_perfil()
        r_flexãoTracção()

        r_resFlexãoTracção()
        value &= "}"

        Resultados_FO.ShowDialog()
    End Sub

    ''' <summary>
    ''' Appends the RESULTS heading, then copies label texts from the Results form, each one in its
    ''' own paragraph.
    ''' </summary>
    Public Sub r_resFlexãoTracção(Optional ByVal EscreveLinhaResultados As Boolean = True)
        value &= T.T("\par\par {\b\ul RESULTS}")
        With Results
            value &= "\par\par " & .lb_GeralCriticalTemperature.Text()
            value &= "\par\par " & .Label1.Text()
            value &= "\par " & .lb_kyApoioEsqValidateMsg.Text()
            value &= "\par " & .lb_kyApoioEsqValor.Text()

            ' Label5 is included only when its Tag equals the string "True".
            If .Label5.Tag = "True" Then
                value &= "\par\par " & .Label5.Text()
            End If
        End With
    End Sub
    Public Sub r_resFlexãoComposta()
        value &= T.T("\par\par {\b\ul RESULTS}")

        With Results
            ' txtkfy supplies RTF markup rather than a label's plain text, and it is inserted
            ' as-is on the same paragraph as the critical temperature.
            value &= "\par\par " & .lb_GeralCriticalTemperature.Text() & "  " & .txtkfy.RTFText

            value &= "\par\par{\b " & .lb_kyElementoTitulo.Text & "}"
            value &= "\par " & .lb_kyElementoValidateMsg.Text()
            value &= "\par " & .lb_kyElementoValor.Text()

            ' A non-empty right-support value means two supports are reported, each with title,
            ' message and value; otherwise only the left support's title and message are written,
            ' without its value.
            If CBool(.lb_kyApoioDirValor.Text <> "") Then
                value &= "\par\par{\b " & .lb_kyApoioEsqTitulo.Text() & "}"
                value &= "\par " & .lb_kyApoioEsqValidateMsg.Text
                value &= "\par " & .lb_kyApoioEsqValor.Text
                value &= "\par\par{\b " & .lb_kyApoioDirTitulo.Text() & "}"
                value &= "\par " & .lb_kyApoioDirValidateMsg.Text()
                value &= "\par " & .lb_kyApoioDirValor.Text()
            Else
                value &= "\par\par{\b " & .lb_kyApoioEsqTitulo.Text() & "}"
                value &= "\par " & .lb_kyApoioEsqValidateMsg.Text()

            End If
        End With
    End Sub

    ''' <summary>
    ''' Picks the method sentence from kfy_calc and the steel type: carbon steel with 0 gives the
    ''' table wording and with 1 the expression wording; any other kfy_calc, or any non-carbon
    ''' steel, gives the Annex C wording, for example kfy_calc=1 with a non-carbon type.
    ''' </summary>
    Public Sub r_temperatura()
        If kfy_calc = 0 And profile.ActualTipoAco = clsSection.enumTiposAco.Carbono Then
            value &= T.T("\par\par Temperature evaluated using interpolation on the table 3.1 from EN 1993-1-2.")
        ElseIf kfy_calc = 1 And profile.ActualTipoAco = clsSection.enumTiposAco.Carbono Then
            value &= T.T("\par\par Temperature evaluated using the expression (4.22) from EN 1993-1-2.")
        Else
            value &= T.T("\par\par Temperature evaluated using Annex C from EN 1993-1-2.")
        End If
    End Sub

End Module
