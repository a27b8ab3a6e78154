' Builds a calculation report as RTF text by appending pieces to the shared module string value:
' the header, the results, a graph marker and the tension, compression and shear sections. Each
' routine reads the current state of the default form instances (Results, CS_Tension,
' RM_Compression, CS_Shear, InitialMenu, OtherProfile) and module-level computed values such as
' NEd, CTemperature and the buckling factors, so those calculations must already have run. The
' routines only append and never reset value, so the order in which the caller invokes them fixes
' the order of sections in the report. A label whose Tag is the string "True" is treated as a
' shown result and is copied into the report.
Imports Fidesc4.clsSection.enumTiposAco
Imports System
Imports Microsoft.VisualBasic


Partial Module mdlReport


#Region "GERAL"

    ''' <summary>
    ''' Appends the RESULTS block. opção7 or opção8 suppress it entirely, and opção6 hands the work
    ''' to r_resultadosFlexaoComposta instead.
    ''' </summary>
    Public Sub r_resultados()

        'DECLARAÇÃO DE VARIÁVEIS

        Dim objform As Results
        Dim s As String()

        ' Return before touching the form, so neither the heading nor any result line is written
        ' for these options.
        If opção7 = True Or opção8 = True Then
            Exit Sub
        End If

        If opção6 = True Then
            r_resultadosFlexaoComposta()
            Exit Sub
        End If

        ' Results is the form's default instance, so its labels hold whatever the last calculation
        ' displayed on it.
        objform = Results

        value = value & T.T("\par\par {\b\ul RESULTS}")

        If Not opção6 Then
            'Moment and axial strenght verification.

            If opção1 = True Then
                ' With opção1, only the critical temperature label text is written; otherwise the
                ' reduction factor is appended after it in parentheses.
                value = value & "\par\par " & objform.lb_GeralCriticalTemperature.Text
            Else
                ' Both branches print kfy(CTemperature, isClass4, False) to 3 decimals, and only
                ' the subscript of the label changes: 0.2p for class 4 sections when
                ' HowToCalculateCS is 0, and y otherwise.
                If isClass4 And My.Settings.HowToCalculateCS = 0 Then
                    s = {value, "\par\par ",
                             objform.lb_GeralCriticalTemperature.Text, " ",
                             T.T("(Reduction factor, k\dn3\fs15 0.2p,\f1 q\f0\up0\fs18 = "),
                             FormatarNum(kfy(CTemperature, isClass4, False), 3),
                             " )"}
                Else
                    s = {value, "\par\par ",
                             objform.lb_GeralCriticalTemperature.Text, " ",
                             T.T("(Reduction factor, k\dn3\fs15 y,\f1 q\f0\up0\fs18 = "),
                             FormatarNum(kfy(CTemperature, isClass4, False), 3),
                             " )"}
                End If
                ' The array begins with value itself, so concatenating it keeps the report so far
                ' and appends the new line.
                value = String.Concat(s)
            End If

            ' Label11 is written whenever it has text, unlike the labels that follow, which are
            ' gated by their Tag.
            If objform.Label11.Text <> "" Then
                value = value & "\par " & objform.Label11.Text
            End If

            ' Tag is compared with the string "True", so a label whose Tag is Nothing or holds any
            ' other text is left out of the report.
            If objform.hahaha.Tag = "True" Then
                value = value & "\par " & objform.hahaha.Text
            End If

            If objform.lblEncLat.Tag = "True" Then
                value = value & "\par " & objform.lblEncLat.Text
            End If

            If objform.lb_kyApoioEsqValidateMsg.Tag = "True" Then
                ' Line breaks inside this message are replaced by spaces so that it stays in one
                ' RTF paragraph.
                value = value & "\par " & Replace(objform.lb_kyApoioEsqValidateMsg.Text, vbNewLine, " ")
            End If

            If objform.gggg.Tag = "True" Then
                value = value & "\par " & objform.gggg.Text
            End If

            If objform.Label5.Tag = "True" Then

                ' Label5 and Label10 are written on one line, separated by a space.
                value = value & "\par " & objform.Label5.Text & " " &
                objform.Label10.Text
            End If

            If opção4 = True Then

                If Fidesc4.Results.lb_kyElementoValor.Tag = True Then
                    value = value & "\par " & objform.lb_kyElementoValor.Text
                End If
            End If

            ' The moment line is written only when opção9_2 is set and lblMom1 is tagged. opção4
            ' picks the y axis and otherwise z is used, while opçãoShear adds V to the resistance
            ' subscript, which gives four variants. For example, opção4 True with shear gives M
            ' y,fi,Ed = … M y,V,fi,Rd = ….
            If opção9_2 = True Then
                If objform.lblMom1.Tag = "True" Then

                    If opçãoShear = False Then
                        If opção4 = True Then
                            ' lblMomSignal sits between the design value and the resistance, so
                            ' the line reads as a comparison of the two.
                            s = {value,
                            "\par M\dn3\fs15 y,fi,Ed\up0\fs18=",
                            objform.lblMomfiEd.Text, " ",
                            objform.lblMomSignal.Text,
                             " M\dn3\fs15 y,fi,Rd\up0\fs18=",
                            objform.lblMomfiRd.Text,
                            ""}
                            value = String.Concat(s)

                        Else
                            s = {value,
                            "\par M\dn3\fs15 z,fi,Ed\up0\fs18=",
                            objform.lblMomfiEd.Text, " ",
                            objform.lblMomSignal.Text,
                             " M\dn3\fs15 z,fi,Rd\up0\fs18=",
                            objform.lblMomfiRd.Text,
                            ""}
                            value = String.Concat(s)
                        End If

                    Else
                        If opção4 = True Then
                            s = {value,
                            "\par M\dn3\fs15 y,fi,Ed\up0\fs18=",
                            objform.lblMomfiEd.Text, " ",
                            objform.lblMomSignal.Text,
                             " M\dn3\fs15 y,V,fi,Rd\up0\fs18=",
                            objform.lblMomfiRd.Text,
                            ""}
                            value = String.Concat(s)

                        Else
                            s = {value,
                            "\par M\dn3\fs15 z,fi,Ed\up0\fs18=",
                            objform.lblMomfiEd.Text, " ",
                            objform.lblMomSignal.Text,
                             " M\dn3\fs15 z,V,fi,Rd\up0\fs18=",
                            objform.lblMomfiRd.Text,
                            ""}
                            value = String.Concat(s)
                        End If


                    End If


                End If
            End If

        Else
            value = value & "\par\par " & objform.lb_CTElementoTitulo.Text

            value = value & "\par " & objform.lb_GeralCriticalTemperature.Text

            If objform.lblEncLat.Tag = "True" Then
                value = value & "\par " & objform.lblEncLat.Text
            End If

            If objform.lb_kyElementoValidateMsg.Tag = "True" Then
                value = value & "\par " & objform.lb_kyElementoValidateMsg.Text
            End If

            If objform.Label13.Tag = "True" Then

                value = value & "\par\par " & objform.Label13.Text

            Else
                value = value & "\par\par " & objform.lb_CTApoioEsqTitulo.Text
                value = value & "\par " & objform.lblCriticalTemperatureResult2.Text
            End If

            value = value & "\par\par " & objform.lb_CTValor.Text

        End If

        ' Only the local reference is cleared; the default form instance and its labels remain.
        objform = Nothing

    End Sub

    ''' <summary>
    ''' Uses the same RESULTS heading and exit rules as r_resultados, but the element and support
    ''' values come from RTFText, so they are inserted as RTF fragments rather than as plain label
    ''' text.
    ''' </summary>
    Public Sub r_resultadosFlexaoComposta()
        'DECLARAÇÃO DE VARIÁVEIS

        Dim objform As Results
        Dim s As String()

        If opção7 = True Or opção8 = True Then
            Exit Sub
        End If

        objform = Results

        value = value & T.T("\par\par {\b\ul RESULTS}")

        If Not opção6 Then
            ' The element result comes first, then the optional lateral restraint line and the
            ' Label5/Label10 line, in the same order as in r_resultados.
            value = value & "\par\par " & objform.cclb_CTElementoValor.RTFText

            If objform.lblEncLat.Tag = "True" Then
                value = value & "\par " & objform.lblEncLat.Text
            End If

            If objform.Label5.Tag = "True" Then

                value = value & "\par " & objform.Label5.Text & " " &
                objform.Label10.Text
            End If
            'DA TEMPERATURA CRÍTICA
        Else
            ' Titles are wrapped in {\b …} so that bold applies only inside the group.
            value = value & "\par\par{\b " & objform.lb_CTElementoTitulo.Text & "}"

            value = value & "\par " & objform.cclb_CTElementoValor.RTFText
            If objform.lblEncLat.Tag = "True" Then
                value = value & "\par " & objform.lblEncLat.Text
            End If

            ' A non-empty right support value means both supports are reported, left then right;
            ' otherwise only the left one is. The test looks only at the right value, so an empty
            ' right value also drops its title.
            If objform.cclb_CTApoioDirValor.RTFText <> "" Then

                value = value & "\par\par{\b " & objform.lb_CTApoioEsqTitulo.Text & "}"
                value = value & "\par " & objform.cclb_CTApoioEsqValor.RTFText
                value = value & "\par\par{\b " & objform.lb_CTApoioDirTitulo.Text & "}"
                value = value & "\par " & objform.cclb_CTApoioDirValor.RTFText
            Else
                value = value & "\par\par{\b " & objform.lb_CTApoioEsqTitulo.Text & "}"
                value = value & "\par " & objform.cclb_CTApoioEsqValor.RTFText
            End If

            value = value & "\par\par{\b " & objform.lb_CTValor.Text & "}"

        End If

        objform = Nothing

    End Sub

    ''' <summary>
    ''' Only writes the heading and raises the shared showGraph flag; the graph itself is not added
    ''' to value here.
    ''' </summary>
    Public Sub r_grafico()
        value = value & T.T("\par\par {\b\ul GRAPH}")
        showGraph = True
    End Sub

    Public Sub r_cabeçalho()

        ' RTF tab stops are given in twips, so these sit at 3000, 4250, 5500 and 6750 twips, 1250
        ' apart.
        value = value & T.T("\tx3000\tx4250\tx5500\tx6750")


        value = value & T.T("\fs22{\b FIDESC4 REPORT}")

        ' The project name is taken from TextBox2 of InitialMenu's default instance.
        value = value & "\par\par " & T.T("\fs18 Project name: ") & Fidesc4.InitialMenu.TextBox2.Text

        ' Gives today's date in day, month, year order; the / in a custom format string becomes
        ' the current culture's date separator.
        value = value & "\par " & T.T("Date: ") & Date.Today.ToString("dd/MM/yyyy") & "\par"

        ' Carbon steel uses UserGamaM0 and UserGamaMfi, and adds UserGamaM1 only when opçãoB and
        ' opção4 are both set. Any other steel type uses the SS settings and never prints the M1
        ' factor.
        If profile.ActualTipoAco = clsSection.enumTiposAco.Carbono Then
            value = value & "\f1 g\dn3\f0\fs15 M0\up0\fs18 " & " = " & My.Settings.UserGamaM0
            value = value & "\par\f1 g\dn3\f0\fs15 M,fi\up0\fs18 " & " = " & My.Settings.UserGamaMfi

            If opçãoB And opção4 Then
                value = value & "\par\f1 g\dn3\f0\fs15 M1\up0\fs18 " & " = " & My.Settings.UserGamaM1
            End If
        Else
            value = value & "\f1 g\dn3\f0\fs15 M0\up0\fs18 " & " = " & My.Settings.UserGamaM0SS
            value = value & "\par\f1 g\dn3\f0\fs15 M,fi\up0\fs18 " & " = " & My.Settings.UserGamaMfiSS

        End If

    End Sub

#End Region

#Region "TRACÇÃO"

    ''' <summary>
    ''' Writes the tension section from CS_Tension's radio buttons and the shared NEd or
    ''' CTemperature value.
    ''' </summary>
    Public Sub r_tracção()
        value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO TENSION}")

        value = value & "\par"

        Dim objform As CS_Tension = CS_Tension

        ' Select Case True runs the first Case whose control is checked. If neither is checked,
        ' only the heading and an empty paragraph are written.
        Select Case True

            Case objform.RadioButton1.Checked
                value = value & "\par " & objform.RadioButton1.Text & ": "
                ' In load mode, the design axial force is printed to 3 decimals in kN.
                value = value & "N\dn3\fs15 fi,Ed\up0\fs18 " & " = " & FormatarNum(NEd, 3) & " kN"

            Case objform.RadioButton4.Checked
                value = value & "\par " & objform.RadioButton4.Text & ": "
                ' In temperature mode, the critical temperature is printed to 1 decimal in ºC.
                value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18 " & " = " & FormatarNum(CTemperature, 1) & " ºC"
        End Select


        objform = Nothing

    End Sub

#End Region

#Region "Compression"

    ''' <summary>
    ''' Writes the compression section: the buckling lengths, the length ratios, the load or
    ''' temperature mode, then the buckling results for each axis whose lfiyc or lfizc is nonzero.
    ''' </summary>
    Public Sub r_compressão()

        Dim objform As RM_Compression = RM_Compression


        value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO COMPRESSION}")
        value = value & "\par"

        ' Val reads only the leading number of the text and gives 0 when the text does not start
        ' with one. For example, "3000 mm" prints 3000 and "" prints 0. It always expects a period
        ' as the decimal separator.
        value = value & "\par " & objform.GroupBox1.Text & " L\dn2\fs15 y\up0\fs18 = " & Val(objform.TextBox2.Text) & " mm; " &
        "L\dn2\fs15 z\up0\fs18" & " = " & Val(objform.TextBox4.Text) & " mm"


        ' Option4 reports only the y ratio and Option5 only the z ratio; any other state reports
        ' both, separated by "; ". The ratios are copied as typed, unlike the lengths above, which
        ' go through Val.
        Select Case True
            Case objform.Option4.Checked
                value = value & "\par " & objform.Frame3.Text &
                    "l\dn2\fs15 y\up0\fs18 /L\dn2\fs15 y\up0\fs18 = " & objform.Text4.Text
            Case objform.Option5.Checked
                value = value & "\par " & objform.Frame3.Text &
                                 "l\dn2\fs15 z\up0\fs18 /L\dn2\fs15 z\up0\fs18 = " &
                                objform.TextBox1.Text

            Case Else
                value = value & "\par " & objform.Frame3.Text &
                            "l\dn2\fs15 y\up0\fs18 /L\dn2\fs15 y\up0\fs18 = " & objform.Text4.Text &
                             "; " & "l\dn2\fs15 z\up0\fs18 /L\dn2\fs15 z\up0\fs18 = " &
                           objform.TextBox1.Text

        End Select


        Select Case True

            Case objform.Option1.Checked
                value = value & "\par " & objform.Option1.Text & ": "
                value = value & "N\dn3\fs15 fi,Ed\up0\fs18 " & " = " & FormatarNum(NEd, 3) & " kN"

            Case objform.Option2.Checked
                value = value & "\par " & objform.Option2.Text & ": "
                value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18 " & " = " & FormatarNum(CTemperature, 1) & " ºC"

        End Select

        ' lfiyc and lfizc decide which axes get results: y only, z only, or both. Only the case
        ' with both axes adds the overall chi, and when both are zero no results block is written.
        If lfiyc <> 0 And lfizc = 0 Then
            ' Ncry is multiplied by 0.001 to match the kN label; for example, 1234567 becomes
            ' 1234.567 before formatting.
            value = value & "\par\par N\dn3\fs15 cr,y\up0\fs18" & " = " & FormatarNum(Ncry * 0.001, 3) & " kN"
            value = value & "\par\f1 l\dn3\f0\fs15 y,20ºC\up0\fs18" & " = " & FormatarNum(lambda_y, 3)
            value = value & "\par\f1 l\dn3\f0\fs15 y,\f1 q\f0\up0\fs18" & " = " & FormatarNum(lambda_yt, 3)
            value = value & "\par\f1 F\dn3\f0\fs15 y,\f1 q\f0\up0\fs18" & " = " & FormatarNum(fi_y, 3)
            value = value & "\par\f1 c\dn3\f0\fs15 y,\f1 q\f0\up0\fs18" & " = " & FormatarNum(chi_y, 3)

        ElseIf lfiyc = 0 And lfizc <> 0 Then

            value = value & "\par\par N\dn3\fs15 cr,z\up0\fs18" & " = " & FormatarNum(Ncrz * 0.001, 3) & " kN"

            value = value & "\par\f1 l\dn3\f0\fs15 z,20ºC\up0\fs18" & " = " & FormatarNum(lambda_z, 3)
            value = value & "\par\f1 l\dn3\f0\fs15 z,\f1 q\f0\up0\fs18" & " = " & FormatarNum(lambda_zt, 3)
            value = value & "\par\f1 F\dn3\f0\fs15 z,\f1 q\f0\up0\fs18" & " = " & FormatarNum(fi_z, 3)
            value = value & "\par\f1 c\dn3\f0\fs15 z,\f1 q\f0\up0\fs18" & " = " & FormatarNum(chi_z, 3)

        ElseIf lfiyc <> 0 And lfizc <> 0 Then

            ' In the two-axis case, the values are interleaved y then z for each quantity rather
            ' than grouped by axis.
            value = value & "\par\par N\dn3\fs15 cr,y\up0\fs18" & " = " & FormatarNum(Ncry * 0.001, 3) & " kN"


            value = value & "\par N\dn3\fs15 cr,z\up0\fs18" & " = " & FormatarNum(Ncrz * 0.001, 3) & " kN"


            value = value & "\par\f1 l\dn3\f0\fs15 y,20ºC\up0\fs18" & " = " & FormatarNum(lambda_y, 3)
            value = value & "\par\f1 l\dn3\f0\fs15 z,20ºC\up0\fs18" & " = " & FormatarNum(lambda_z, 3)

            value = value & "\par\f1 l\dn3\f0\fs15 y,\f1 q\f0\up0\fs18" & " = " & FormatarNum(lambda_yt, 3)
            value = value & "\par\f1 l\dn3\f0\fs15 z,\f1 q\f0\up0\fs18" & " = " & FormatarNum(lambda_zt, 3)


            value = value & "\par\f1 F\dn3\f0\fs15 y,\f1 q\f0\up0\fs18" & " = " & FormatarNum(fi_y, 3)
            value = value & "\par\f1 F\dn3\f0\fs15 z,\f1 q\f0\up0\fs18" & " = " & FormatarNum(fi_z, 3)


            value = value & "\par\f1 c\dn3\f0\fs15 y,\f1 q\f0\up0\fs18" & " = " & FormatarNum(chi_y, 3)
            value = value & "\par\f1 c\dn3\f0\fs15 z,\f1 q\f0\up0\fs18" & " = " & FormatarNum(chi_z, 3)

            value = value & "\par\f1 c\dn3\f0\fs15\f1 q\f0\up0\fs18" & " = " & FormatarNum(chi, 3)


        End If

        objform = Nothing

    End Sub

#End Region

#Region "TRANSVERSE STRENGTH"


    ''' <summary>
    ''' Writes the shear section: the chosen radio option text, then the load or temperature line
    ''' with hw, epsilon and eta_shear, and, when ShearEC3_1_5 is set, the shear buckling results.
    ''' </summary>
    Public Sub r_esforçoTransverso()

        Dim objform As CS_Shear = CS_Shear


        value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO SHEAR}")
        value = value & "\par"

        ' Together with the next If, this writes exactly one of the RadioButton1 or RadioButton2
        ' texts. This block handles an Outro/Other profile whose OtherProfile RadioButton3 is
        ' unchecked, and the next block handles every other case, including CHS and SHS.
        If perfil <> "CHS" And perfil <> "SHS" Then

            If (perfil = "Outro" Or perfil = "Other") And
                Not Fidesc4.OtherProfile.RadioButton3.Checked Then
                Select Case True

                    Case objform.RadioButton1.Checked
                        value = value & "\par " & objform.RadioButton1.Text

                    Case Else
                        value = value & "\par " & objform.RadioButton2.Text
                End Select
            End If
        End If

        If Not ((perfil = "Outro" Or perfil = "Other") AndAlso
            Not Fidesc4.OtherProfile.RadioButton3.Checked) Then
            If objform.RadioButton1.Checked Then
                value = value & "\par " & objform.RadioButton1.Text
            Else
                value = value & "\par " & objform.RadioButton2.Text
            End If
        End If

        ' Option1 and Option2 write the same parameter list and differ only in the leading load or
        ' temperature line. With neither checked, no parameters appear.
        Select Case True

            Case objform.Option1.Checked
                value = value & "\par " & objform.Option1.Text & ": "
                value = value & "V\dn3\fs15 fi,Ed\up0\fs18 " & " = " & FormatarNum(VEd, 3) & " kN"

                value = value & T.T("\par\par {\b Parameters:}")

                ' hw is printed to 1 decimal in mm, and epsilon and eta_shear to 2 decimals.
                value = value & "\par h\dn3\fs15 w\up0\fs18" & " = " & FormatarNum(hw, 1) & " mm"
                value = value & "\par\f1 e\f0\fs15\fs18" & " = " & FormatarNum(profile.epsilon, 2)
                value = value & "\par\f1 h\f0\fs15\fs18" & " = " & FormatarNum(eta_shear, 2)

                If ShearEC3_1_5 Then
                    value = value & T.T("\par {\b Resistance to shear buckling.}")
                    ' Any stiffener setting other than RigidEndPost is reported as a non-rigid end
                    ' post.
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        value = value & T.T("\par Stiffeners: Rigid end post")
                    Else
                        value = value & T.T("\par Stiffeners: Non-rigid end post")
                    End If

                    value = value & "\par\f1 l\dn3\f0\fs15 w\up0\fs18" & " = " & FormatarNum(lambda_w, 3)
                    value = value & "\par\f1 c\dn3\f0\fs15 w\up0\fs18" & " = " & FormatarNum(chi_w, 3)

                    ' VbwRd is scaled by 0.001 for the kN label, in the same way as Ncry.
                    value = value & "\par V\dn3\fs15 bw,Rd\up0\fs18" & " = " & FormatarNum(VbwRd * 0.001, 3) & " kN"


                End If

            Case objform.Option2.Checked
                value = value & "\par " & objform.Option2.Text & ": "
                value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18 " & " = " & FormatarNum(CTemperature, 1) & " ºC"

                value = value & T.T("\par\par {\b Parameters:}")

                value = value & "\par h\dn3\fs15 w\up0\fs18" & " = " & FormatarNum(hw, 1) & " mm"
                value = value & "\par\f1 e\f0\fs15\fs18" & " = " & FormatarNum(profile.epsilon, 2)
                value = value & "\par\f1 h\f0\fs15\fs18" & " = " & FormatarNum(eta_shear, 2)

                If ShearEC3_1_5 Then
                    value = value & T.T("\par {\b Resistance to shear buckling.}")
                    If ShearEC3_1_5_Stiffeners = StiffenersShearEnum.RigidEndPost Then
                        value = value & T.T("\par Stiffeners: Rigid end post")
                    Else
                        value = value & T.T("\par Stiffeners: Non-rigid end post")
                    End If

                    value = value & "\par\f1 l\dn3\f0\fs15 w\up0\fs18" & " = " & FormatarNum(lambda_w, 3)
                    value = value & "\par\f1 c\dn3\f0\fs15 w\up0\fs18" & " = " & FormatarNum(chi_w, 3)

                    value = value & "\par V\dn3\fs15 bw,Rd\up0\fs18" & " = " & FormatarNum(VbwRd * 0.001, 3) & " kN"


                End If
        End Select



        ' Only the local reference is cleared; CS_Shear's default instance is left as it is.
        objform = Nothing

    End Sub

#End Region

End Module
