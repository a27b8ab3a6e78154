Partial Module mdlReport

    Public Sub r_resFogoLocalizado(Optional ByVal EscreveLinhaResultados As Boolean = True)
        ' The heading is added only when EscreveLinhaResultados is True, which is the default;
        ' passing False appends just the result lines.
        If EscreveLinhaResultados Then value = value & T.T("\par\par {\b\ul RESULTS}")
        With resFogoLocalizado
            ' Every value below is read back from label text, so the form must be refreshed first
            ' or stale captions would be copied as they are.
            .Actualizar(True)
            ' When opção7_1 or opção8_1 is set, the factor lines are skipped, and further down
            ' Label30 takes the place of the GroupBox3 block.
            If Not opção7_1 And Not opção8_1 Then
                value &= "\par\par " & .Label23.Text & " [A\dn3\fs15 " & .Label2.Text & "\up0\fs18 /V] = " & .Label11.Text & " m\up5\fs10 -1\dn0\fs18 "
                If opção3a Then value = value & " " & .Label40.Text
                ' The k sh line appears only when protecção and defMassividade are both False.
                If Not protecção And Not defMassividade Then value &= "\par " & .Label22.Text & " k\dn3\fs15 sh\up0\fs18  [A\dn3\fs15 m\up0\fs18 /V] = " & .Label19.Text & " m\up5\fs10 -1\dn0\fs18 "
            End If
            ' A single separated group uses the form's ready-made labels; with several groups,
            ' each one is read from the fl_ arrays, indexed from 1 to fl_NumSeparated.
            If _FogoLocalizado.fl_NumSeparated = 1 Then
                value &= "\par\par {\b " & .GroupBox4.Text & "}"
                value = value & "\par " & .Label38.Text
                value = value & "\par " & .Label39.Text
            Else
                Dim I As Integer
                For I = 1 To _FogoLocalizado.fl_NumSeparated
                    value = value & "\par\par {\b " & .GroupBox4.Text & " " & I & "}"
                    _FogoLocalizado.fl_CurSeparated = I
                    ' A zero ceiling-reach time selects the text saying the flame does not impact
                    ' the ceiling; otherwise the reach time and Lh are added. Each time is divided
                    ' by 60 for minutes, e.g. a stored 750 becomes 12.5 before FormatarNum is
                    ' called with 2 decimals.
                    If _FogoLocalizado.fl_Lf_H_t(_FogoLocalizado.fl_CurSeparated) = 0 Then
                        value &= "\par " & T.T("Maximum length, Lf: ") & FormatarNum(_FogoLocalizado.fl_Lf(_FogoLocalizado.fl_CurSeparated), 2) & T.T(" m at ") & FormatarNum((_FogoLocalizado.fl_Lf_t(_FogoLocalizado.fl_CurSeparated) / 60), 2) & T.T(" min")
                        value &= "\par " & T.T("The flame doesn't impact the ceiling of the compartment.")
                    Else
                        value &= "\par " & T.T("Maximum length without ceiling, Lf: ") & FormatarNum(_FogoLocalizado.fl_Lf(I), 2) & T.T(" m at ") & FormatarNum((_FogoLocalizado.fl_Lf_t(I) / 60), 2) & T.T(" min")
                        value &= "\par " & T.T("Time to reach the ceiling of the compartment: ") & FormatarNum((_FogoLocalizado.fl_Lf_H_t(I) / 60), 2) & T.T(" min")
                        value &= "\par " & T.T("Maximum horizontal length, Lh: ") & FormatarNum(_FogoLocalizado.fl_Lhmax(I), 2) & T.T(" m at ") & FormatarNum((_FogoLocalizado.fl_Lhmax_t(I) / 60), 2) & T.T(" min")
                    End If
                Next
            End If

            value &= "\par\par {\b " & .GroupBox2.Text & "}"
            value &= "\par " & .Label29.Text & " " & .Label12.Text
            value &= "\par " & .Label5.Text & " " & .Label14.Text
            ' Tag is compared as text, so only the value "True" adds the Label3 line.
            If .Label3.Tag = "True" Then value &= "\par " & .Label3.Text

            If opção7_1 Or opção8_1 Then
                value &= "\par\par " & .Label30.Text
            Else
                value &= "\par\par {\b " & .GroupBox3.Text & "}"
                value &= "\par " & .Label4.Text & " " & .Label13.Text
                ' Label25 and Label26 go on the same line after a slash, but only when Label25's
                ' Tag is "True".
                If .Label25.Tag = "True" Then value &= " / " & .Label25.Text & " " & .Label26.Text
                value &= "\par " & .Label7.Text & " " & .Label45.Text
                ' \f1 switches to font 1 for each q symbol and \f0 switches back, so that only the
                ' symbol changes font.
                If espCalcular_allFire Then
                    value &= "\par\f1 q\dn3\f0\fs15 max\up0\fs18  < \f1 q\dn3\f0\fs15 cr\up0\fs18  " & .Label36.Text
                Else
                    value &= "\par " & .Label9.Text
                End If
            End If
            ' For opção9_1 or opção9_2, a non-empty Label15 is turned into one paragraph by
            ' replacing its CRLF breaks with spaces; opção9_3 writes it as its own paragraph, then
            ' M fi,Ed, lblMomSignal and M fi,Rd.
            If (opção9_2 Or opção9_1) And .Label15.Text <> "" Then value &= "\par " & Replace(.Label15.Text, vbCrLf, " ")
            If opção9_3 Then
                value &= "\par\par " & .Label15.Text
                value &= "\par M\dn3\fs15 fi,Ed\up0\fs18  = " & .lblMomfiEd.Text & " " & .lblMomSignal.Text & "  M\dn3\fs15 fi,Rd\up0\fs18  = " & .lblMomfiRd.Text
            End If
        End With
    End Sub

    ''' <summary>
    ''' Follows the same layout as r_resFogoLocalizado without the flame-length groups. The captions
    ''' sit in other labels on resUtilizador, e.g. Label24 and Label28 for the factors and Label8 in
    ''' place of the GroupBox3 block.
    ''' </summary>
    Public Sub r_resUtilizador(Optional ByVal EscreveLinhaResultados As Boolean = True)
        If EscreveLinhaResultados Then value = value & T.T("\par\par {\b\ul RESULTS}")
        With resUtilizador
            .Actualizar(True)
            If Not opção7_1 And Not opção8_1 Then
                value &= "\par\par " & .Label24.Text & " [A\dn3\fs15 " & .Label2.Text & "\up0\fs18 /V] = " & .Label11.Text & " m\up5\fs10 -1\dn0\fs18 "
                If opção3a Then value = value & " " & .Label6.Text
                If Not protecção And Not defMassividade Then value &= "\par " & .Label28.Text & " k\dn3\fs15 sh\up0\fs18  [A\dn3\fs15 m\up0\fs18 /V] = " & .Label22.Text & " m\up5\fs10 -1\dn0\fs18 "
            End If
            value &= "\par\par {\b " & .GroupBox2.Text & "}"
            value &= "\par " & .Label3.Text & " " & .Label12.Text
            value &= "\par " & .Label5.Text & " " & .Label14.Text

            If opção7_1 Or opção8_1 Then
                value &= "\par\par " & .Label8.Text
            Else
                value &= "\par\par {\b " & .GroupBox3.Text & "}"
                value &= "\par " & .Label4.Text & " " & .Label13.Text
                If .Label26.Tag = "True" Then value &= " / " & .Label26.Text & " " & .Label27.Text
                value &= "\par " & .Label7.Text & " " & .Label38.Text
                If espCalcular_allFire Then
                    value &= "\par\f1 q\dn3\f0\fs15 max\up0\fs18  < \f1 q\dn3\f0\fs15 cr\up0\fs18  " & .Label36.Text
                Else
                    value &= "\par " & .Label9.Text
                End If
            End If
            If (opção9_2 Or opção9_1) And .Label15.Text <> "" Then value &= "\par " & Replace(.Label15.Text, vbCrLf, " ")
            If opção9_3 Then
                value &= "\par\par " & .Label15.Text
                value &= "\par M\dn3\fs15 fi,Ed\up0\fs18  = " & .lblMomfiEd.Text & " " & .lblMomSignal.Text & "  M\dn3\fs15 fi,Rd\up0\fs18  = " & .lblMomfiRd.Text
            End If

        End With
    End Sub

    ''' <summary>
    ''' Writes the form's Text as a bold title and has no opção7_1/opção8_1 or opção9 branches. The
    ''' Label25/Label26 pair always follows the slash, while the k sh line still depends on
    ''' protecção and defMassividade.
    ''' </summary>
    Public Sub r_resOutras(Optional ByVal EscreveLinhaResultados As Boolean = True)
        If EscreveLinhaResultados Then value = value & T.T("\par\par {\b\ul RESULTS}")
        With resOutras
            .Actualizar(True)
            value = value & "\par\par {\b " & .Text & "}"
            value &= "\par\par " & .Label23.Text & " [A\dn3\fs15 " & .Label2.Text & "\up0\fs18 /V] = " & .Label11.Text & " m\up5\fs10 -1\dn0\fs18 "
            If opção3a Then value = value & " " & .Label29.Text
            If Not protecção And Not defMassividade Then value &= "\par " & .Label22.Text & " k\dn3\fs15 sh\up0\fs18  [A\dn3\fs15 m\up0\fs18 /V] = " & .Label19.Text & " m\up5\fs10 -1\dn0\fs18 "
            value &= "\par\par {\b " & .GroupBox2.Text & "}"
            value &= "\par " & .Label3.Text & " " & .Label12.Text
            value &= "\par " & .Label5.Text & " " & .Label14.Text
            value &= "\par\par {\b " & .GroupBox1.Text & "}"
            value &= "\par " & .Label4.Text & " " & .Label13.Text & " / " & .Label25.Text & " " & .Label26.Text
            value &= "\par " & .Label7.Text & " " & .Label15.Text
            ' Here the q max < q cr line is chosen by espCalcular, not espCalcular_allFire, and
            ' Label31 is written before Label36.
            If espCalcular Then
                value &= "\par\f1 q\dn3\f0\fs15 max\up0\fs18  < \f1 q\dn3\f0\fs15 cr\up0\fs18  " & .Label31.Text & " " & .Label36.Text
            Else
                value &= "\par " & .Label9.Text
            End If
        End With
    End Sub


    Public Sub r_resNormal(Optional ByVal EscreveLinhaResultados As Boolean = True)
        If EscreveLinhaResultados Then value = value & T.T("\par\par {\b\ul RESULTS}")
        ' When protecção is set, the Curvas caption comes first, followed by RadioButton1's text
        ' if calcTempoAtraso is True and RadioButton2's text otherwise.
        If protecção Then
            value = value & "\par\par " & Curvas.Label5.Text
            If calcTempoAtraso Then value = value & " " & Curvas.RadioButton1.Text Else value = value & " " & Curvas.RadioButton2.Text
        End If

        With resNormal
            .Actualizar(True)
            value = value & "\par\par {\b " & .Text & "}"
            If opção7_1 Or opção8_1 Then
                value &= "\par\par " & .Label3.Text
            Else
                value = value & "\par\par " & .Label16.Text & " [A\dn3\fs15 " & .Label2.Text & "\up0\fs18 /V] = " & .Label5.Text & " m\up5\fs10 -1\dn0\fs18 "
                If opção3a Then value = value & " " & .Label20.Text
                If Not protecção And Not defMassividade Then value &= "\par " & .Label11.Text & " k\dn3\fs15 sh\up0\fs18  [A\dn3\fs15 m\up0\fs18 /V] = " & .Label10.Text & " m\up5\fs10 -1\dn0\fs18 "
                If calcTempoAtraso Then
                    ' Remove cuts the caption at the character just before its last "(", which
                    ' drops the bracketed tail and the space ahead of it; e.g. "t = 42 min (x)"
                    ' keeps "t = 42 min". The caption must contain "(" at index 1 or later. tv is
                    ' then written with 0 decimals.
                    value &= "\par\par " & .Label3.Text.Remove(.Label3.Text.LastIndexOf("(") - 1)
                    value &= T.T(", considering a delay time")
                    value &= ", t\dn3\fs15 v\up0\fs18  = " & FormatarNum(tv, 0) & " min."
                Else
                    value &= "\par\par " & .Label3.Text
                End If
                ' Label15 and Label17 are each written when their Tag is "True" or whenever
                ' espCalcular is set, with line breaks flattened to spaces.
                If .Label15.Tag = "True" Or espCalcular Then value &= "\par " & Replace(.Label15.Text, vbCrLf, " ")
                If .Label17.Tag = "True" Or espCalcular Then value = value & "\par " & Replace(.Label17.Text, vbCrLf, " ")
                If opção9_3 Then
                    value &= "\par M\dn3\fs15 fi,Ed\up0\fs18  = " & .lblMomfiEd.Text & " " & .lblMomSignal.Text & "  M\dn3\fs15 fi,Rd\up0\fs18  = " & .lblMomfiRd.Text
                End If
            End If
        End With
    End Sub


End Module
