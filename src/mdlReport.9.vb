Partial Module mdlReport

    Public Sub r_pIncêndio()

        With pIncêndio

            value = value & T.T("\par\par\par {\b\ul FIRE}")

            ' When RadioButton3 is checked, only the single value typed in TextBox13 is written.
            ' Otherwise the routine writes the two combo selections, TextBox11, the ten factor
            ' boxes under three group-box captions, and finally the figure shown in Label77.
            If (.RadioButton3.Checked) Then
                value = value & "\par\par " & .Label72.Text & " q\dn3\fs15 f,d\up0\fs18  = " & .TextBox13.Text & " " & .Label82.Text
            Else
                value = value & "\par\par " & .Label10.Text & ": " & .ComboBox1.Text
                value = value & "\par " & .Label31.Text & ": " & .ComboBox2.Text & T.T(" minutes")
                value = value & "\par " & .Label32.Text & ": " & .TextBox11.Text & " MJ/m²"
                value = value & "\par\par {\b " & .GroupBox1.Text & "}"
                ' Each factor line prints a checkbox caption with its TextBox value whether or not
                ' the checkbox is checked. \f1 switches font for the symbol letter, and \f0
                ' switches back before the subscript.
                value = value & "\par " & .CheckBox1.Text & ": \f1 d\dn3\f0\fs15 n1\up0\fs18  = " & .TextBox1.Text
                value = value & "\par " & .CheckBox2.Text & " \f1 d\dn3\f0\fs15 n2\up0\fs18  = " & .TextBox2.Text
                value = value & "\par\par {\b " & .GroupBox2.Text & "}"
                value = value & "\par " & .CheckBox3.Text & ": \f1 d\dn3\f0\fs15 n3\up0\fs18  = " & .TextBox3.Text
                value = value & "\par " & .CheckBox4.Text & ": \f1 d\dn3\f0\fs15 n4\up0\fs18  = " & .TextBox4.Text
                value = value & "\par " & .CheckBox5.Text & ": \f1 d\dn3\f0\fs15 n5\up0\fs18  = " & .TextBox5.Text
                value = value & "\par\par {\b " & .GroupBox3.Text & "}"
                value = value & "\par " & .CheckBox6.Text & ": \f1 d\dn3\f0\fs15 n6\up0\fs18  = " & .TextBox6.Text
                value = value & "\par " & .CheckBox7.Text & ": \f1 d\dn3\f0\fs15 n7\up0\fs18  = " & .TextBox7.Text
                value = value & "\par " & .CheckBox8.Text & ": \f1 d\dn3\f0\fs15 n8\up0\fs18  = " & .TextBox8.Text
                value = value & "\par " & .CheckBox9.Text & ": \f1 d\dn3\f0\fs15 n9\up0\fs18  = " & .TextBox9.Text
                value = value & "\par " & .CheckBox10.Text & ": \f1 d\dn3\f0\fs15 n10\up0\fs18  = " & .TextBox10.Text
                value = value & "\par\par " & .Label72.Text & " q\dn3\fs15 f,d\up0\fs18  = " & .Label77.Text
            End If

        End With

        ' These values come from the module variables p_tlim, p_comprimento, p_largura, p_areat,
        ' p_b and p_O, not from pUtilizador's text boxes as in r_pUtilizador. Only the captions
        ' and unit labels are taken from that form.
        With pUtilizador
            ' Str puts a leading space before non-negative numbers, which Trim removes, and it
            ' always uses a period as the decimal separator. For example, p_tlim = 0.5 writes
            ' "30".
            value = value & "\par " & .Label1.Text & " t\dn3\fs15 lim\up0\fs18  = " & Str(p_tlim * 60).Trim & " " & .Label17.Text
            ' A_f is written as the product of the two stored dimensions. For example, 4 and 5
            ' give "20".
            value = value & "\par " & .Label2.Text & " A\dn3\fs15 f\up0\fs18  = " & Str(p_comprimento * p_largura).Trim & " " & .Label19.Text
            value = value & "\par " & .Label3.Text & " A\dn3\fs15 t\up0\fs18  = " & Str(p_areat).Trim & " " & .Label18.Text
            value = value & "\par " & .Label4.Text & " b = " & FormatarNum(p_b) & " " & .Label20.Text
            value = value & "\par " & .Label5.Text & " O = " & FormatarNum(p_O, 4) & " " & .Label21.Text
        End With

    End Sub

    Public Sub r_flIncêndio()

        With fl_Incêndio

            value = value & T.T("\par\par {\b\ul LOCALISED FIRE}")
            ' This makes the same direct-or-breakdown choice as r_pIncêndio, with an extra kW/m²
            ' line taken from TextBox16.
            If (.RadioButton3.Checked) Then
                value = value & "\par\par " & .Label72.Text & " q\dn3\fs15 f,d\up0\fs18  = " & .TextBox13.Text & " " & .Label82.Text
            Else
                value = value & "\par\par " & .Label10.Text & ": " & .ComboBox1.Text
                value = value & "\par " & .Label31.Text & ": " & .ComboBox2.Text & T.T(" seconds")
                value = value & "\par " & .Label35.Text & ": " & .TextBox16.Text & " kW/m²"
                value = value & "\par " & .Label32.Text & ": " & .TextBox11.Text & " MJ/m²"
                value = value & "\par\par {\b " & .GroupBox1.Text & "}"
                value = value & "\par " & .CheckBox1.Text & ": \f1 d\dn3\f0\fs15 n1\up0\fs18  = " & .TextBox1.Text
                value = value & "\par " & .CheckBox2.Text & " \f1 d\dn3\f0\fs15 n2\up0\fs18  = " & .TextBox2.Text
                value = value & "\par\par {\b " & .GroupBox2.Text & "}"
                value = value & "\par " & .CheckBox3.Text & ": \f1 d\dn3\f0\fs15 n3\up0\fs18  = " & .TextBox3.Text
                value = value & "\par " & .CheckBox4.Text & ": \f1 d\dn3\f0\fs15 n4\up0\fs18  = " & .TextBox4.Text
                value = value & "\par " & .CheckBox5.Text & ": \f1 d\dn3\f0\fs15 n5\up0\fs18  = " & .TextBox5.Text
                value = value & "\par\par {\b " & .GroupBox3.Text & "}"
                value = value & "\par " & .CheckBox6.Text & ": \f1 d\dn3\f0\fs15 n6\up0\fs18  = " & .TextBox6.Text
                value = value & "\par " & .CheckBox7.Text & ": \f1 d\dn3\f0\fs15 n7\up0\fs18  = " & .TextBox7.Text
                value = value & "\par " & .CheckBox8.Text & ": \f1 d\dn3\f0\fs15 n8\up0\fs18  = " & .TextBox8.Text
                value = value & "\par " & .CheckBox9.Text & ": \f1 d\dn3\f0\fs15 n9\up0\fs18  = " & .TextBox9.Text
                value = value & "\par " & .CheckBox10.Text & ": \f1 d\dn3\f0\fs15 n10\up0\fs18  = " & .TextBox10.Text
                value = value & "\par\par " & .Label72.Text & " q\dn3\fs15 f,d\up0\fs18  = " & .Label77.Text
            End If

            ' fl_H is concatenated with its default string conversion, not passed through
            ' FormatarNum.
            value = value & "\par " & .Label107.Text & " " & .Label98.Text & " " & fl_H & " " & .Label103.Text
            ' RadioButton5 decides whether the fire size is reported as an area from TextBox17 or
            ' as a diameter from TextBox21. Exactly one of the two lines is written.
            If (.RadioButton5.Checked) Then
                value = value & "\par " & .Label45.Text & " A\dn3\fs15 fi\up0\fs18  = " & .TextBox17.Text & " " & .Label97.Text
            Else
                value = value & "\par " & .Label88.Text & " D = " & .TextBox21.Text & " " & .Label90.Text
            End If
            ' The h_eq and A_v lines appear only when RadioButton7 is checked.
            If (.RadioButton7.Checked) Then
                value = value & "\par " & .Label108.Text & " h\dn3\fs15 eq\up0\fs18  = " & .TextBox20.Text & " " & .Label84.Text
                value = value & "\par " & .Label101.Text & " A\dn3\fs15 v\up0\fs18  = " & .TextBox18.Text & " " & .Label87.Text
            End If

        End With

    End Sub

    Public Sub r_pUtilizador()

        With pUtilizador
            value = value & T.T("\par\par {\b\ul PARAMETRIC FIRE CURVE}")

            ' Unlike the parameter lines at the end of r_pIncêndio, these print the text boxes
            ' exactly as typed, including q_f,d from TextBox6.
            value = value & "\par\par " & .Label1.Text & " t\dn3\fs15 lim\up0\fs18  = " & .TextBox1.Text & " " & .Label17.Text
            value = value & "\par " & .Label2.Text & " A\dn3\fs15 f\up0\fs18  = " & .TextBox3.Text & " " & .Label19.Text
            value = value & "\par " & .Label3.Text & " A\dn3\fs15 t\up0\fs18  = " & .TextBox2.Text & " " & .Label18.Text
            value = value & "\par " & .Label4.Text & " b = " & .TextBox4.Text & " " & .Label20.Text
            value = value & "\par " & .Label5.Text & " O = " & .TextBox5.Text & " " & .Label21.Text
            value = value & "\par " & .Label6.Text & " q\dn3\fs15 f,d\up0\fs18  = " & .TextBox6.Text & " " & .Label22.Text
        End With

    End Sub

    Public Sub r_flUtilizador()

        value = value & T.T("\par\par {\b\ul LOCALISED FIRE}")
        With fl_Utilizador2

            value = value & "\par\par " & .Label36.Text & " " & .Label35.Text & " " & fl_H & " " & .Label34.Text

            Dim curItem1 As String = ""
            ' The count line is written only for more than one fire. A value of 1, 0 or a negative
            ' number falls to the Else branch, which still reads index 1 of fl_Afi and fl_D.
            If fl_NumSeparated > 1 Then
                value = value & T.T("\par\par Number of separated localised fires: ") & fl_NumSeparated
            End If
            curItem1 = T.T("Flame ")
            If fl_NumSeparated > 1 Then
                ' The arrays are read from index 1 up to fl_NumSeparated, so each must hold at
                ' least that many entries. With 3 fires this writes "Flame 1:" through "Flame 3:",
                ' each followed by its area, diameter and ceiling section.
                For i = 1 To fl_NumSeparated
                    value = value & "\par\par " & curItem1 & i & ":"
                    value = value & "\par " & .RadioButton1.Text & " A\dn3\fs15 fi\up0\fs18  = " & FormatarNum(fl_Afi(i)) & " " & .Label30.Text
                    value = value & "\par " & .RadioButton2.Text & " D = " & FormatarNum(fl_D(i)) & " " & .Label3.Text
                    ' This must be set before the call below, because r_flAtingeTecto looks up
                    ' fl_r by fl_CurSeparated and takes no index argument.
                    fl_CurSeparated = i
                    If fl_ChamaAtingeTecto(i) Then
                        r_flAtingeTecto()
                    Else
                        r_flnAtingeTecto()
                    End If
                Next
            Else
                ' In the single-fire case only area and diameter are written, and no ceiling
                ' section is added here.
                value = value & "\par " & .RadioButton1.Text & " A\dn3\fs15 fi\up0\fs18  = " & FormatarNum(fl_Afi(1)) & " " & .Label30.Text
                value = value & "\par " & .RadioButton2.Text & " D = " & FormatarNum(fl_D(1)) & " " & .Label3.Text
            End If
        End With

    End Sub

    Public Sub r_flnAtingeTecto()

        value = value & T.T("\par\par {\b\ul Flame doesn't impact the ceiling of the compartment}")

        ' When reached from the loop in r_flUtilizador, fl_NumSeparated is above 1, so this takes
        ' the Else branch. The fl_z line is written only when fl_NumSeparated is exactly 1.
        If fl_NumSeparated = 1 Then

            With fl_nAtingeTecto
                value = value & "\par\par " & .Label1.Text & " " & fl_z & " " & .Label2.Text
            End With

        Else
            value = value & T.T("\par\par This localised fire wasn't considered in the calculations.")
        End If

    End Sub

    Public Sub r_flAtingeTecto()

        value = value & T.T("\par\par {\b Flame impacts the ceiling of the compartment}")

        With fl_AtingeTecto
            ' fl_r is indexed by fl_CurSeparated, so this writes the entry for whatever index was
            ' last stored there.
            value = value & "\par\par " & .Label1.Text & " " & fl_r(fl_CurSeparated) & " " & .Label2.Text
        End With

    End Sub

    ''' <summary>
    ''' Passing False leaves out the RESULTS heading; everything after it is written the same way.
    ''' </summary>
    Public Sub r_resParametrica(Optional ByVal EscreveLinhaResultados As Boolean = True)
        If EscreveLinhaResultados Then
            value = value & T.T("\par\par {\b\ul RESULTS}")
        End If

        With resParametrica

            ' This is called before any label is read, so every text written below is what the
            ' form's labels hold after the call.
            .Actualizar(True)

            ' When opção7_1 or opção8_1 is set, these section-factor lines are skipped, and
            ' further down Label8 replaces the whole GroupBox3 block.
            If Not (opção7_1 Or opção8_1) Then
                value = value & "\par\par " & .Label24.Text & " [A\dn3\fs15 " & .Label2.Text & "\up0\fs18 /V] = " & .Label11.Text & " m\up5\fs10 -1\dn0\fs18 "
                If opção3a Then
                    value = value & " " & .Label39.Text
                End If
                ' The k_sh line is written only when both protecção and defMassividade are False.
                If protecção = False And defMassividade = False Then
                    value = value & "\par " & .Label28.Text & " k\dn3\fs15 sh\up0\fs18  [A\dn3\fs15 m\up0\fs18 /V] = " & .Label22.Text & " m\up5\fs10 -1\dn0\fs18 "
                End If
            End If
            value = value & "\par\par {\b " & .GroupBox2.Text & "}"
            value = value & "\par " & .Label3.Text & " " & .Label12.Text
            value = value & "\par " & .Label5.Text & " " & .Label14.Text
            value = value & "\par " & .Label6.Text
            If opção7_1 Or opção8_1 Then
                value = value & "\par\par " & .Label8.Text
            Else
                value = value & "\par\par {\b " & .GroupBox3.Text & "}"
                value = value & "\par " & .Label4.Text & " " & .Label13.Text
                ' Label26 and Label27 are appended after a slash only when Label26's Tag compares
                ' equal to the string "True".
                If .Label26.Tag = "True" Then
                    value = value & " / " & .Label26.Text & " " & .Label27.Text
                End If
                value = value & "\par " & .Label7.Text & " " & .Label38.Text
                ' When espCalcular_allFire is set, Label9 is replaced by an inequality between
                ' q_max and q_cr followed by Label36.
                If espCalcular_allFire Then
                    value = value & "\par\f1 q\dn3\f0\fs15 max\up0\fs18  < \f1 q\dn3\f0\fs15 cr\up0\fs18  " & .Label36.Text
                Else
                    value = value & "\par " & .Label9.Text
                End If
            End If

            ' RTF readers ignore raw line breaks in text, so the breaks are replaced by spaces to
            ' keep the words on either side apart. The line is skipped when Label15 is empty.
            If (opção9_2 Or opção9_1) And .Label15.Text <> "" Then value = value & "\par " & Replace(.Label15.Text, vbNewLine, " ")

            ' With opção9_3, Label15 is written as it stands, followed on one line by M_fi,Ed, the
            ' sign label and M_fi,Rd.
            If (opção9_3) Then
                value = value & "\par\par " & .Label15.Text
                value = value & "\par M\dn3\fs15 fi,Ed\up0\fs18  = " & .lblMomfiEd.Text & " " & .lblMomSignal.Text & "  M\dn3\fs15 fi,Rd\up0\fs18  = " & .lblMomfiRd.Text
            End If

        End With
    End Sub

End Module
