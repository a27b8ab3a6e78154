' Builds the bending sections of an RTF report by appending to the shared string value. Each
' routine reads option buttons and captions from one form (RM_Bending, CS_BendingAxial,
' CS_BendingAxialTemp or CS_BiAxialBending) and results held in module variables such as MyfiEd,
' MzfiEd, CTemperature, k1, k2, Mcr and chi_lt. Nothing is computed or cleared here, so those
' results must already be set. Because every routine only concatenates, the order in which callers
' run them is the order of the report.
Partial Module mdlReport
    Public Sub r_flexãoEixoForte()
        With RM_Bending
            value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BENDING ABOUT THE MAJOR AXIS}")
            value = value & "\par"

            ' Select Case True runs only the first case whose Checked is True; if neither option
            ' is checked, no line is added.
            Select Case True
                Case .optCriticalTemperatureFunctionLoads.Checked
                    value = value & "\par " & .optCriticalTemperatureFunctionLoads.Text & ": "
                    value = value & "M\dn3\fs15 fi,Ed\up0\fs18  = " & FormatarNum(MyfiEd, 3) & " kNm"

                Case .optLoadFunctionTemperature.Checked
                    value = value & "\par " & .optLoadFunctionTemperature.Text & ": "
                    ' Temperatures are printed with one decimal and moments with three.
                    value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18  = " & FormatarNum(CTemperature, 1) & " ºC"

            End Select


            Select Case True
                Case .optNO_LTB.Checked
                    value = value & T.T("\par\par Lateral torsional buckling not allowed.")
                    value = value & "\par\par{\ul " & .Frame1.Text & "}"
                    value = value & "\par " & .Label4.Text & ": k\dn3\fs15 1\up0\fs18  = " & FormatarNum(k1, 2)
                    value = value & "\par " & .Label5.Text & ": k\dn3\fs15 2\up0\fs18  = " & FormatarNum(k2, 2)

                Case .optWith_LTB.Checked
                    value = value & T.T("\par\par Lateral torsional buckling is allowed.")
                    ' r_LTB is called at this point, so anything it appends to value lands before
                    ' the length line below. The same RadioButton3 test also controls whether C1
                    ' and C2 are printed.
                    If Not (.RadioButton3.Checked) Then
                        r_LTB()
                    End If

                    value = value & "\par " & .Label9.Text & " " & lficontr & " mm"
                    If Not (.RadioButton3.Checked) Then
                        value = value & "\par C\dn3\fs15 1\up0\fs18  = " & FormatarNum(C1, 3)
                        value = value & "\par C\dn3\fs15 2\up0\fs18  = " & FormatarNum(C2, 3)
                        ' C3 is printed only for the Iass profile type.
                        If profile.Type = clsSection.ProfileType.Iass Then
                            value = value & "\par C\dn3\fs15 3\up0\fs18  = " & FormatarNum(C3, 3)
                        End If
                    End If
                    ' Mcr is scaled by 10^-6 before printing under the kNm label, so a stored
                    ' 125000000 is shown as 125.000.
                    value = value & "\par M\dn3\fs15 cr\up0\fs18  = " & FormatarNum(Mcr * 10 ^ -6, 3) & " kNm"
                    value = value & "\par"


                    ' The s line needs all three conditions: HowToCalculateLTB equal to 1,
                    ' MajorAxis set, and a profile with classeMy equal to 4.
                    If My.Settings.HowToCalculateLTB = 1 And MajorAxis And profile.classeMy = 4 Then
                        value = value & "\par s  = " & FormatarNum(s, 3) & " (Curve " & LTB_Curve & ")"
                    End If


                    value = value & "\par\f1 l\dn3\f0\fs15 LT,20ºC\up0\fs18  = " & FormatarNum(lambda_lt, 3)

                    value = value & "\par\f1 l\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_ltt, 3)

                    value = value & "\par\f1 F\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_lt, 3)

                    ' The kc and f lines appear only when considerFactorF is set. The reduction
                    ' factor chi_lt is printed after them either way.
                    If considerFactorF Then
                        value = value & "\par k\dn3\fs15 c\up0\fs18  = " & FormatarNum(factorF_kc, 3)
                        value = value & "\par f  = " & FormatarNum(factorF, 3)
                    End If

                    value = value & "\par\f1 c\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_lt, 3)

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Writes the minor-axis section. It has no buckling branch, so after the moment or temperature
    ''' line the k1/k2 block is always written. It uses MzfiEd where the major-axis routine uses
    ''' MyfiEd.
    ''' </summary>
    Public Sub r_flexãoEixoFraco()
        With RM_Bending

            value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BENDING ABOUT THE MINOR AXIS}")
            value = value & "\par"


            Select Case True
                Case .optCriticalTemperatureFunctionLoads.Checked
                    value = value & "\par " & .optCriticalTemperatureFunctionLoads.Text & ": "
                    value = value & "M\dn3\fs15 fi,Ed\up0\fs18  = " & FormatarNum(MzfiEd, 3) & " kNm"

                Case .optLoadFunctionTemperature.Checked
                    value = value & "\par " & .optLoadFunctionTemperature.Text & ": "
                    value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18  = " & FormatarNum(CTemperature, 1) & " ºC"

            End Select


            value = value & "\par\par{\ul " & .Frame1.Text & "}"
            value = value & "\par " & .Label4.Text & ": k\dn3\fs15 1\up0\fs18  = " & FormatarNum(k1, 2)
            value = value & "\par " & .Label5.Text & ": k\dn3\fs15 2\up0\fs18  = " & FormatarNum(k2, 2)

        End With
    End Sub

    ''' <summary>
    ''' Writes the combined bending section from one of three forms. With neither flag set,
    ''' CS_BendingAxial is used. With only opção10temp set, CS_BendingAxialTemp is used. Whenever
    ''' opção10b is set, CS_BiAxialBending is used, whatever opção10temp holds.
    ''' </summary>
    Sub r_flexãoTracção()


        If Not opção10b And Not opção10temp Then

            With CS_BendingAxial

                value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BI-AXIAL BENDING AND AXIAL FORCE (cross-sectional verification)}")

                ' RadioButton5 checked gives the Tension label; any other state gives Compression.
                ' The same number NfiEd is printed in both cases.
                If .RadioButton5.Checked Then
                    value = value & "\par\par " & .Label3.Text & " N\dn3\fs15 fi,Ed\up0\fs18  = " & FormatarNum(NfiEd, 3) & " kN (Tension)"
                Else
                    value = value & "\par\par " & .Label3.Text & " N\dn3\fs15 fi,Ed\up0\fs18  = " & FormatarNum(NfiEd, 3) & " kN (Compression)"
                End If


                ' Each moment line is skipped when its moment is exactly 0, so a single-axis case
                ' shows only one line.
                If MyfiEd <> 0 Then value = value & "\par\par Moment about major axis: M\dn3\fs15 y,fi,Ed\up0\fs18  = " & FormatarNum(MyfiEd, 3) & " kNm"
                If MzfiEd <> 0 Then value = value & "\par Moment about minor axis: M\dn3\fs15 z,fi,Ed\up0\fs18  = " & FormatarNum(MzfiEd, 3) & " kNm"

                Select Case True
                    Case .RadioButton1.Checked
                        ' This case writes only the caption and no value.
                        value = value & "\par " & .RadioButton1.Text & ": "

                    Case .RadioButton3.Checked
                        value = value & "\par " & .RadioButton3.Text & ": "

                        value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18  = " & FormatarNum(CTemperature, 1) & " ºC"

                End Select

            End With

        ElseIf Not opção10b Then

            With CS_BendingAxialTemp

                value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BI-AXIAL BENDING AND AXIAL FORCE (cross-sectional verification)}")

                If .RadioButton5.Checked Then
                    ' This form prints the text boxes exactly as typed, not through FormatarNum.
                    ' Both moment lines are written even when they are zero.
                    value = value & "\par\par " & .Label3.Text & " N\dn3\fs15 fi,Ed\up0\fs18  = " & .TextBox1.Text & " kN (Tension)"
                Else
                    value = value & "\par\par " & .Label3.Text & " N\dn3\fs15 fi,Ed\up0\fs18  = " & .TextBox1.Text & " kN (Compression)"
                End If

                value = value & "\par\par Moment about major axis: M\dn3\fs15 y,fi,Ed\up0\fs18  = " & .TextBox2.Text & " kNm"
                value = value & "\par Moment about minor axis: M\dn3\fs15 z,fi,Ed\up0\fs18  = " & .TextBox3.Text & " kNm"

                Select Case True
                    Case .RadioButton1.Checked
                        value = value & "\par " & .RadioButton1.Text & ": "
                        value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18  = " & FormatarNum(CTemperature, 1) & " ºC"

                    ' RadioButton2 is matched so that the later cases are not tested; it appends
                    ' nothing.
                    Case .RadioButton2.Checked

                    Case .RadioButton3.Checked
                        value = value & "\par " & .RadioButton3.Text & ": "
                        value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18  = " & FormatarNum(CTemperature, 1) & " ºC"

                    Case .RadioButton4.Checked
                        value = value & "\par " & .RadioButton4.Text & ": "
                        ' tempo_critico is divided by 60 before the min label, so 1800 prints as
                        ' 30.00 min.
                        value = value & "t\dn3\fs15 cr\up0\fs18  = " & FormatarNum(tempo_critico / 60, 2) & " min"

                End Select
            End With
        Else
            With CS_BiAxialBending

                value = value & T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BI-AXIAL BENDING (cross-sectional verification)}")

                ' As in the axial case, a moment that is exactly 0 is left out of the report.
                If MyfiEd <> 0 Then value = value & "\par\par M\dn3\fs15 y,fi,Ed\up0\fs18  = " & FormatarNum(MyfiEd, 3) & " kNm"
                If MzfiEd <> 0 Then value = value & "\par M\dn3\fs15 z,fi,Ed\up0\fs18  = " & FormatarNum(MzfiEd, 3) & " kNm"

                Select Case True
                    Case .RadioButton1.Checked
                        value = value & "\par " & .RadioButton1.Text & ": "

                    Case .RadioButton3.Checked
                        value = value & "\par " & .RadioButton3.Text & ": "

                        value = value & "\f1 q\dn3\f0\fs15 cr\up0\fs18  = " & FormatarNum(CTemperature, 1) & " ºC"

                End Select

            End With
        End If


    End Sub


End Module
