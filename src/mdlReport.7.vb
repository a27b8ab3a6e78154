' Appends RTF-formatted report sections to the shared string value: bending and shear, exposure,
' and fire protection. Each sub only appends, so the report's section order is the order in which
' callers invoke them. The text comes from captions and selections on form controls and from
' module-level flags and results. Headings pass through T.T before being appended, and numbers are
' formatted with FormatarNum.
Partial Module mdlReport




#Region "Report"


#Region "Tensões  "
   
    Public Sub r_flexãoEsfTransverso()
        Dim a As CS_BendingShear = CS_BendingShear

        If MajorAxis Then
            value &= T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BENDING AND SHEAR ABOUT THE MAJOR AXIS}")
        Else
            value &= T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BENDING AND SHEAR ABOUT THE MINOR AXIS}")
        End If
        value &= "\par"

        ' Select Case True appends the caption of whichever radio button is checked, testing
        ' RadioButton7 first. Only RadioButton6 adds the critical temperature line. If neither is
        ' checked, nothing is written here.
        Select Case True
            Case a.RadioButton7.Checked : value &= "\par " + a.RadioButton7.Text + ": "
            Case a.RadioButton6.Checked : value &= "\par " + a.RadioButton6.Text + ": "
                value &= "\f1 q\dn3\f0\fs15 cr\up0\fs18  = " & FormatarNum(CTemperature, 1) & " ºC"
        End Select

        ' The shear and moment values are shown to 3 decimals in kN and kNm.
        value &= "\par\par " + a.Label9.Text + " V\dn3\fs15 fi,Ed\up0\fs18  = " & FormatarNum(VfiEd, 3) & " kN"
        value &= "\par\par " + a.Label25.Text + " M\dn3\fs15 fi,Ed\up0\fs18  = " & FormatarNum(MfiEd, 3) & " kNm"

        value &= "\par\par{\ul " + a.Frame1.Text + "}"
        ' The k1 and k2 factors are copied as text from Label30 and Label31, not recomputed.
        value &= "\par " & a.Label4.Text & ": k\dn3\fs15 1\up0\fs18  = " & a.Label30.Text
        value &= "\par " & a.Label5.Text & ": k\dn3\fs15 2\up0\fs18  = " & a.Label31.Text


        a = Nothing
    End Sub


    Public Sub r_tempoTemperatura()

      
    End Sub


    Public Sub r_cExposição()
        ' The whole exposure section, heading included, is skipped when either flag is set.
        If opção7_1 Or opção8_1 Then
            Exit Sub
        End If

        value &= T.T("\par\par {\b\ul EXPOSURE}")

        ' With defMassividade set, only the text of Curvas.Label3 is written instead of the
        ' exposure choices.
        If defMassividade Then
            value &= "\par\par " & Curvas.Label3.Text
        Else
            ' cExposição picks which exposure form supplies the captions. Values outside 1 to 4
            ' leave only the heading.
            Select Case cExposição
                Case 1
                    With cExposiçãoC
                        Select Case True
                            Case .Option3.Checked : value &= "\par\par " & .Frame2.Text & " " & .Option3.Text
                            Case .Option4.Checked : value &= "\par\par " & .Frame2.Text & " " & .Option4.Text
                            Case .Option5.Checked : value &= "\par\par " & .Frame2.Text & " " & .Option5.Text
                        End Select
                    End With
                Case 2
                    ' Cases 2 and 4 write two lines, one from each option group. The second starts
                    ' with a single \par so it sits directly below the first.
                    With cExposiçãoIH
                        Select Case True
                            Case .Option1.Checked : value &= "\par\par " & .Frame1.Text & " " & .Option1.Text
                            Case .Option2.Checked : value &= "\par\par " & .Frame1.Text & " " & .Option2.Text
                        End Select
                        Select Case True
                            Case .Option3.Checked : value &= "\par " & .Frame2.Text & " " & .Option3.Text
                            Case .Option4.Checked : value &= "\par " & .Frame2.Text & " " & .Option4.Text
                            Case .Option5.Checked : value &= "\par " & .Frame2.Text & " " & .Option5.Text
                        End Select
                    End With
                Case 3
                    With cExposiçãoL
                        Select Case True
                            Case .Option3.Checked : value &= "\par\par " & .Frame2.Text & " " & .Option3.Text
                            Case .Option4.Checked : value &= "\par\par " & .Frame2.Text & " " & .Option4.Text
                            Case .Option5.Checked : value &= "\par\par " & .Frame2.Text & " " & .Option5.Text
                        End Select
                    End With
                Case 4
                    With cExposiçãoSR
                        Select Case True
                            Case .Option1.Checked : value &= "\par\par " & .Frame1.Text & " " & .Option1.Text
                            Case .Option2.Checked : value &= "\par\par " & .Frame1.Text & " " & .Option2.Text
                        End Select
                        Select Case True
                            ' In this form the second group checks only Option3 and Option4.
                            Case .Option3.Checked : value &= "\par " & .Frame2.Text & " " & .Option3.Text
                            Case .Option4.Checked : value &= "\par " & .Frame2.Text & " " & .Option4.Text
                        End Select
                    End With
            End Select
        End If

    End Sub


    Public Sub r_protecção()
        value &= T.T("\par\par {\b\ul PROTECTION}")

        ' revInterpol selects between a table of temperature-dependent properties from revTemp and
        ' the fixed properties shown on the Revestimento form.
        If revInterpol Then
            With Revestimento
                value &= "\par\par " & .Frame2.Text & " " & revTemperatura.TextBox1.Text
                If Not espCalcular Then
                    ' esp_prot is multiplied by 1000 to give millimetres, so 0.02 prints as 20 mm.
                    ' The thickness is omitted when espCalcular is set.
                    value &= "\par " & .Label2.Text & " " & esp_prot * 1000 & " mm"
                End If

            End With

            value &= T.T("\par\par Temperature\tab Unit mass\tab Condutivity\tab Specific heat")
            value &= "\par [ºC]\tab [kg/m³]\tab [W/mK]\tab [J/kgK]"
            Dim y As Byte = 0
            ' Rows 0 to 3 of revTemp hold temperature, unit mass, conductivity and specific heat.
            ' Each column y becomes one italic table row.
            For y = 0 To revTemp.GetLength(1) - 1
                value &= "\par {\i " & revTemp(0, y) & "\tab " & revTemp(1, y) & "\tab " & revTemp(2, y) & "\tab " & revTemp(3, y) & "}"
            Next

            ' The humidity content is read from row 4, column 0 only.
            value &= T.T("\par\par Humidity Content: ") & revTemp(4, 0) & "%"


        Else

            With Revestimento
                value &= "\par\par " & .Frame2.Text & " " & .Combo1.Text
                If Not espCalcular Then
                    value &= "\par " & .Label2.Text & " " & esp_prot * 1000 & " mm"
                End If

                ' \f1 switches the middle label to font 1 of the RTF font table, and \f0 switches
                ' back for the unit text.
                value &= "\par " & .Label4.Text & " \f1 " & .Label7.Text & " \f0 " & .Label11.Text
                value &= "\par " & .Label5.Text & " \f1 " & .Label8.Text & " \f0 " & .Label12.Text
                value &= "\par " & .Label6.Text & " " & .Label9.Text & " " & .Label13.Text

                value &= "\par " & .Label19.Text & " " & .Label20.Text & " " & .Label21.Text


            End With
        End If

    End Sub

#End Region

#End Region

End Module
