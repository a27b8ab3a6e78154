' Builds the bending-and-compression section of a rich-text (RTF) report by appending fragments to
' the shared `value` string, reading captions and choices from the RM_BendingCompression form and
' results already held in module-level variables. It runs in a fixed order: heading, temperature,
' buckling lengths and ratios, axial force, the My moment block, the Mz moment block, and then a
' lateral torsional buckling block. That last block depends on which LTB option is checked and on
' `Axis`. When LTB is allowed and `radioChangeYes` is not checked, `r_LTB` is called before the
' LTB lines and the C1/C2 factors are listed.
Partial Module mdlReport
    Public Sub r_flexãoComposta()
        ' Uses the form's default instance, so the captions and checked states read below are
        ' those of the open form the user filled in.
        Dim f As RM_BendingCompression = RM_BendingCompression

        value += T.T("\par\par {\b\ul ELEMENT SUBMITTED TO BENDING AND COMPRESSION}")
        With f
            'TEMPERATURA
            Select Case True
                ' Select Case True takes the first checked option; if neither RadioButton5 nor
                ' RadioButton7 is checked, no temperature line is written.
                Case .RadioButton5.Checked
                    value += "\par\par " & .RadioButton5.Text
                Case .RadioButton7.Checked
                    value += "\par\par " & .RadioButton7.Text & ": "
                    value += "\f1 q\dn3\f0\fs15 cr\up0\fs18 " & " = " & FormatarNum(CTemperature, 1) & " ºC"
            End Select

            'COMPRIMENTOS DE ENCURVADURA
            value += "\par\par " & .GroupBox5.Text & " L\dn2\fs15 y\up0\fs18 " & " = " & Ly & " mm; " &
                            "L\dn2\fs15 z\up0\fs18 " & " = " & Lz & " mm"
            ' Ly and Lz above are concatenated exactly as stored, not passed through FormatarNum,
            ' so their digits appear unrounded.
            value += "\par " & .Frame3.Text

            ' Option1 reports only the y ratio and Option2 only the z ratio; with neither checked,
            ' both ratios are written. The ratios are the text boxes' contents as typed, not
            ' parsed numbers.
            Select Case True
                Case .Option1.Checked
                    value += " l\dn2\fs15 y,fi\up0\fs18 /L\dn2\fs15 y\up0\fs18 = " & .txtBuckY.Text
                Case .Option2.Checked
                    value += " l\dn2\fs15 z,fi\up0\fs18 /L\dn2\fs15 z\up0\fs18 = " & .txtBuckZ.Text
                Case Else
                    value += " l\dn2\fs15 y,fi\up0\fs18 /L\dn2\fs15 y\up0\fs18 = " & .txtBuckY.Text & "; l\dn2\fs15 z,fi\up0\fs18 /L\dn2\fs15 z\up0\fs18 = " & .txtBuckZ.Text
            End Select

            ' The design axial force is the raw text of TextBox3, labelled in kN, so whatever the
            ' user typed is reported verbatim.
            value += "\par " & .Label3.Text & " N\dn2\fs15 b,fi,Ed\up0\fs18  = " & .TextBox3.Text & " kN"

            'MOMENTOS MY

            If momdef_y Then
                ' The block is picked from the stored moments: both end moments zero means lateral
                ' load only; otherwise MQ zero means end moments only; otherwise both. For
                ' example, M1=0, M2=0 and MQ=12 takes this branch, and M1=10, M2=-5 and MQ=0 takes
                ' the next one. If all three are zero, this branch still runs and prints MQ = 0.
                If momY_M1 = 0 And momY_M2 = 0 Then 'apenas carga lateral
                    value += "\par\par {\b " & .Label4.Text & " - " & MomentsLateralLoads.Text & "}"
                    value += "\par M\dn3\fs15 Q\up0\fs18  = " & momY_MQ & " kNm"
                    ' Only load types 1 (point) and 2 (distributed) add a load line; any other
                    ' momY_tipo value leaves the load out.
                    Select Case momY_tipo
                        Case 1
                            ' The point load is scaled by 0.001 before being labelled kN, so a
                            ' stored 15000 prints as 15. The distributed load below is printed
                            ' unscaled as kN/m.
                            value += "\par " & MomentsLateralLoads.RadioButton1.Text & ": F = " & momY_carga * 0.001 & " kN"
                        Case 2
                            value += "\par " & MomentsLateralLoads.RadioButton2.Text & ": q = " & momY_carga & " kN/m"
                    End Select
                ElseIf momY_MQ = 0 Then 'apenas momentos de extremidade
                    value += "\par\par {\b " & .Label4.Text & " - " & EndMoments.Text & "}"
                    value += "\par M\dn3\fs15 1\up0\fs18  = " & momY_M1 & " kNm"
                    value += "\par M\dn3\fs15 2\up0\fs18  = " & momY_M2 & " kNm"
                Else 'momentos de extremidade e carga lateral
                    ' Only this combined case reports the maximum moment Mmax alongside M1, M2 and
                    ' MQ.
                    value += "\par\par {\b " & .Label4.Text & " - " & MomentsLoadsEndMoments.Text & "}"
                    value += "\par M\dn3\fs15 1\up0\fs18  = " & momY_M1 & " kNm"
                    value += "\par M\dn3\fs15 2\up0\fs18  = " & momY_M2 & " kNm"
                    value += "\par M\dn3\fs15 Q\up0\fs18  = " & momY_MQ & " kNm"
                    value += "\par M\dn3\fs15 max\up0\fs18  = " & momy_Mmax & " kNm"
                    Select Case momY_tipo
                        Case 1
                            value += "\par " & MomentsLoadsEndMoments.RadioButton1.Text & ": F = " & momY_carga * 0.001 & " kN"
                        Case 2
                            value += "\par " & MomentsLoadsEndMoments.RadioButton2.Text & ": q = " & momY_carga & " kN/m"
                    End Select
                End If
            End If

            'MOMENTOS MZ
            If momdef_z Then
                ' Mirrors the My block for the z axis, using Label5 as the heading and the momZ_
                ' variables with the same three-way classification.
                If momZ_M1 = 0 And momZ_M2 = 0 Then 'apenas carga lateral
                    value += "\par\par {\b " & .Label5.Text & " - " & MomentsLateralLoads.Text & "}"
                    value += "\par M\dn3\fs15 Q\up0\fs18  = " & momZ_MQ & " kNm"
                    Select Case momZ_tipo
                        Case 1
                            ' Same 0.001 scaling of the point load as for the y axis; the
                            ' distributed load is again printed as stored.
                            value += "\par " & MomentsLateralLoads.RadioButton1.Text & ": F = " & momZ_carga * 0.001 & " kN"
                        Case 2
                            value += "\par " & MomentsLateralLoads.RadioButton2.Text & ": q = " & momZ_carga & " kN/m"
                    End Select
                ElseIf momZ_MQ = 0 Then 'apenas momentos de extremidade
                    value += "\par\par {\b " & .Label5.Text & " - " & EndMoments.Text & "}"
                    value += "\par M\dn3\fs15 1\up0\fs18  = " & momZ_M1 & " kNm"
                    value += "\par M\dn3\fs15 2\up0\fs18  = " & momZ_M2 & " kNm"
                Else 'momentos de extremidade e carga lateral
                    value += "\par\par {\b " & .Label5.Text & " - " & MomentsLoadsEndMoments.Text & "}"
                    value += "\par M\dn3\fs15 1\up0\fs18  = " & momZ_M1 & " kNm"
                    value += "\par M\dn3\fs15 2\up0\fs18  = " & momZ_M2 & " kNm"
                    value += "\par M\dn3\fs15 Q\up0\fs18  = " & momZ_MQ & " kNm"
                    value += "\par M\dn3\fs15 max\up0\fs18  = " & momZ_Mmax & " kNm"
                    Select Case momZ_tipo
                        Case 1
                            value += "\par " & MomentsLoadsEndMoments.RadioButton1.Text & ": F = " & momZ_carga * 0.001 & " kN"
                        Case 2
                            value += "\par " & MomentsLoadsEndMoments.RadioButton2.Text & ": q = " & momZ_carga & " kN/m"
                    End Select
                End If
            End If

            'ENCURVADURA LATERAL
            Select Case True
                ' If optNO_LTB is checked it wins; if neither it nor RadioButton1 is checked, the
                ' report gets no buckling section at all.
                Case .optNO_LTB.Checked 'nao permitida
                    value += T.T("\par\par Lateral torsional buckling not allowed.")
                    ' Axis decides which set is listed: major prints only y quantities, minor only
                    ' z, and any other value prints both plus the governing minimum chi.
                    If Axis = mdlGlobal.AxisEnum.MajorAxis Then
                        ' Ncry is multiplied by 0.001 for kN and shown to three decimals, so
                        ' 1234567 prints as 1234.567 kN. Every buckling quantity below uses three
                        ' decimals.
                        value += "\par\par N\dn3\fs15 cr,y\up0\fs18  = " & FormatarNum(Ncry * 0.001, 3) & " kN"
                        ' Each symbol appears twice, once with the 20ºC suffix and once with the
                        ' \f1-font suffix used for the temperature line, reporting lambda_y and
                        ' lambda_yt respectively.
                        value += "\par\f1 l\dn3\f0\fs15 y,20ºC\up0\fs18  = " & FormatarNum(lambda_y, 3)
                        value += "\par\f1 l\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_yt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_y, 3)
                        value += "\par\f1 c\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_y, 3)
                        value += "\par\f1 m\dn3\f0\fs15 y\up0\fs18  = " & FormatarNum(uy, 3)
                        value += "\par k\dn3\fs15 y\up0\fs18  = " & FormatarNum(ky, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,y\up0\fs18  = " & FormatarNum(betaM_y, 3)
                    ElseIf Axis = mdlGlobal.AxisEnum.MinorAxis Then
                        value += "\par\par N\dn3\fs15 cr,z\up0\fs18  = " & FormatarNum(Ncrz * 0.001, 3) & " kN"
                        value += "\par\f1 l\dn3\f0\fs15 z,20ºC\up0\fs18  = " & FormatarNum(lambda_z, 3)
                        value += "\par\f1 l\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_zt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_z, 3)
                        value += "\par\f1 c\dn3\f0\fs15 z,\f1 q\f0\up0\fs18 " & " = " & FormatarNum(chi_z, 3)
                        value += "\par\f1 m\dn3\f0\fs15 z\up0\fs18  = " & FormatarNum(uz, 3)
                        ' The z interaction factor printed as k_z is taken from kzz.
                        value += "\par k\dn3\fs15 z\up0\fs18  = " & FormatarNum(kzz, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,z\up0\fs18  = " & FormatarNum(betaM_z, 3)
                    Else
                        value += "\par\par N\dn3\fs15 cr,y\up0\fs18  = " & FormatarNum(Ncry * 0.001, 3) & " kN"
                        value += "\par N\dn3\fs15 cr,z\up0\fs18  = " & FormatarNum(Ncrz * 0.001, 3) & " kN"
                        value += "\par\f1 l\dn3\f0\fs15 y,20ºC\up0\fs18  = " & FormatarNum(lambda_y, 3)
                        value += "\par\f1 l\dn3\f0\fs15 z,20ºC\up0\fs18  = " & FormatarNum(lambda_z, 3)
                        value += "\par\f1 l\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_yt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_zt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_y, 3)
                        value += "\par\f1 F\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_z, 3)
                        value += "\par\f1 c\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_y, 3)
                        value += "\par\f1 c\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_z, 3)
                        ' The minimum chi is listed only in this both-axes case; the single-axis
                        ' branches report just chi_y or chi_z.
                        value += "\par\f1 c\dn3\f0\fs15 min,\f1 q\f0\up0\fs18  = " & FormatarNum(chi, 3)
                        value += "\par\f1 m\dn3\f0\fs15 y\up0\fs18  = " & FormatarNum(uy, 3)
                        value += "\par\f1 m\dn3\f0\fs15 z\up0\fs18  = " & FormatarNum(uz, 3)
                        value += "\par k\dn3\fs15 y\up0\fs18 " & " = " & FormatarNum(ky, 3)
                        value += "\par k\dn3\fs15 z\up0\fs18 " & " = " & FormatarNum(kzz, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,y\up0\fs18  = " & FormatarNum(betaM_y, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,z\up0\fs18  = " & FormatarNum(betaM_z, 3)
                    End If
                ' LTB allowed: the effective length and Mcr are always printed, but C1 and C2
                ' appear only when radioChangeYes is unchecked. r_LTB is also called only under
                ' that condition.
                Case .RadioButton1.Checked 'PERMITIDA ENCURVADURA LATERAL
                    value += T.T("\par\par Lateral torsional buckling is allowed.")
                    If Not (.radioChangeYes.Checked) Then
                        r_LTB()
                    End If
                    ' lficontr is concatenated without FormatarNum after Label19's caption, so it
                    ' is not rounded like the values below it.
                    value += "\par " & .Label19.Text & " " & lficontr & " mm"
                    If Not (.radioChangeYes.Checked) Then
                        value += "\par C\dn3\fs15 1\up0\fs18  = " & FormatarNum(C1, 3)
                        value += "\par C\dn3\fs15 2\up0\fs18  = " & FormatarNum(C2, 3)
                    End If
                    ' Mcr is multiplied by 1e-6 and labelled kNm, so 250000000 prints as 250.000
                    ' kNm.
                    value += "\par M\dn3\fs15 cr\up0\fs18  = " & FormatarNum(Mcr * 0.000001, 3) & " kNm"
                    'Ncr y e z
                    If mdlGlobal.Axis = mdlGlobal.AxisEnum.MajorAxis Then
                        value += "\par"
                        ' The s line appears only when HowToCalculateLTB is 1 and the major-axis
                        ' class for NfiEd is 4. VB's And does not short-circuit, so classeNMy is
                        ' evaluated even when the setting is not 1.
                        If My.Settings.HowToCalculateLTB = 1 And profile.classeNMy(NfiEd) = 4 Then
                            value += "\par s  = " & FormatarNum(s, 3) & " (Curve " & LTB_Curve & ")"
                        End If
                        value += "\par N\dn3\fs15 cr,y\up0\fs18  = " & FormatarNum(Ncry * 0.001, 3) & " kN"
                        value += "\par\f1 l\dn3\f0\fs15 LT,20ºC\up0\fs18  = " & FormatarNum(lambda_lt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 y,20ºC\up0\fs18  = " & FormatarNum(lambda_y, 3)
                        value += "\par\f1 l\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_ltt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_yt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_lt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_y, 3)
                        ' With considerFactorF set, kc and f are inserted between the Phi and chi
                        ' lines; otherwise those two lines are omitted.
                        If considerFactorF Then
                            value += "\par k\dn3\fs15 c\up0\fs18  = " & FormatarNum(factorF_kc, 3)
                            value += "\par f  = " & FormatarNum(factorF, 3)
                        End If
                        ' chi_LT, mu_LT, k_LT and beta_M,LT are listed just before their y-axis
                        ' counterparts, matching the order of the slenderness and Phi lines above.
                        value += "\par\f1 c\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_lt, 3)
                        value += "\par\f1 c\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_y, 3)
                        value += "\par\f1 m\dn3\f0\fs15 LT\up0\fs18  = " & FormatarNum(u_lt, 3)
                        value += "\par\f1 m\dn3\f0\fs15 y\up0\fs18  = " & FormatarNum(uy, 3)
                        value += "\par k\dn3\fs15 LT\up0\fs18 " & " = " & FormatarNum(k_lt, 3)
                        value += "\par k\dn3\fs15 y\up0\fs18 " & " = " & FormatarNum(ky, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,LT\up0\fs18  = " & FormatarNum(betaM_lt, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,y\up0\fs18  = " & FormatarNum(betaM_y, 3)
                    ElseIf mdlGlobal.Axis = mdlGlobal.AxisEnum.MinorAxis Then
                        value += "\par"
                        If My.Settings.HowToCalculateLTB = 1 And profile.classeNMz(NfiEd) = 4 Then
                            value += "\par s  = " & FormatarNum(s, 3) & " (Curve " & LTB_Curve & ")"
                        End If
                        value += "\par N\dn3\fs15 cr,z\up0\fs18  = " & FormatarNum(Ncrz * 0.001, 3) & " kN"
                        value += "\par\f1 l\dn3\f0\fs15 LT,20ºC\up0\fs18  = " & FormatarNum(lambda_lt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 z,20ºC\up0\fs18  = " & FormatarNum(lambda_z, 3)
                        value += "\par\f1 l\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_ltt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_zt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_lt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_z, 3)
                        If considerFactorF Then
                            value += "\par k\dn3\fs15 c\up0\fs18  = " & FormatarNum(factorF_kc, 3)
                            value += "\par f  = " & FormatarNum(factorF, 3)
                        End If
                        value += "\par\f1 c\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_lt, 3)
                        value += "\par\f1 c\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_z, 3)
                        value += "\par\f1 m\dn3\f0\fs15 LT\up0\fs18  = " & FormatarNum(u_lt, 3)
                        value += "\par\f1 m\dn3\f0\fs15 z\up0\fs18  = " & FormatarNum(uz, 3)
                        value += "\par k\dn3\fs15 LT\up0\fs18 " & " = " & FormatarNum(k_lt, 3)
                        value += "\par k\dn3\fs15 z\up0\fs18 " & " = " & FormatarNum(kzz, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,LT\up0\fs18  = " & FormatarNum(betaM_lt, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,z\up0\fs18  = " & FormatarNum(betaM_z, 3)
                    Else
                        value += "\par"
                        ' With an unspecified axis, s is shown when either axis classification is
                        ' 4; Or, like And, evaluates both classeNMy and classeNMz.
                        If My.Settings.HowToCalculateLTB = 1 And (profile.classeNMy(NfiEd) = 4 Or profile.classeNMz(NfiEd) = 4) Then
                            value += "\par s  = " & FormatarNum(s, 3) & " (Curve " & LTB_Curve & ")"
                        End If
                        ' Both axes are listed, LT first then y then z for each quantity, giving
                        ' the fullest variant of the LTB block.
                        value += "\par N\dn3\fs15 cr,y\up0\fs18  = " & FormatarNum(Ncry * 0.001, 3) & " kN"
                        value += "\par N\dn3\fs15 cr,z\up0\fs18  = " & FormatarNum(Ncrz * 0.001, 3) & " kN"
                        value += "\par\f1 l\dn3\f0\fs15 LT,20ºC\up0\fs18  = " & FormatarNum(lambda_lt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 y,20ºC\up0\fs18  = " & FormatarNum(lambda_y, 3)
                        value += "\par\f1 l\dn3\f0\fs15 z,20ºC\up0\fs18  = " & FormatarNum(lambda_z, 3)
                        value += "\par\f1 l\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_ltt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_yt, 3)
                        value += "\par\f1 l\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(lambda_zt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_lt, 3)
                        value += "\par\f1 F\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_y, 3)
                        value += "\par\f1 F\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(fi_z, 3)
                        ' The kc and f lines are again conditional on considerFactorF and sit
                        ' between the Phi and chi lines, as in the single-axis branches.
                        If considerFactorF Then
                            value += "\par k\dn3\fs15 c\up0\fs18  = " & FormatarNum(factorF_kc, 3)
                            value += "\par f  = " & FormatarNum(factorF, 3)
                        End If
                        value += "\par\f1 c\dn3\f0\fs15 LT,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_lt, 3)
                        value += "\par\f1 c\dn3\f0\fs15 y,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_y, 3)
                        value += "\par\f1 c\dn3\f0\fs15 z,\f1 q\f0\up0\fs18  = " & FormatarNum(chi_z, 3)
                        value += "\par\f1 m\dn3\f0\fs15 LT\up0\fs18  = " & FormatarNum(u_lt, 3)
                        value += "\par\f1 m\dn3\f0\fs15 y\up0\fs18  = " & FormatarNum(uy, 3)
                        value += "\par\f1 m\dn3\f0\fs15 z\up0\fs18  = " & FormatarNum(uz, 3)
                        value += "\par k\dn3\fs15 LT\up0\fs18 " & " = " & FormatarNum(k_lt, 3)
                        value += "\par k\dn3\fs15 y\up0\fs18 " & " = " & FormatarNum(ky, 3)
                        value += "\par k\dn3\fs15 z\up0\fs18 " & " = " & FormatarNum(kzz, 3)
                        ' The three beta_M factors close the section; nothing is appended after
                        ' the LTB block, so they are the last lines this routine writes.
                        value += "\par\f1 b\dn3\f0\fs15 M,LT\up0\fs18  = " & FormatarNum(betaM_lt, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,y\up0\fs18  = " & FormatarNum(betaM_y, 3)
                        value += "\par\f1 b\dn3\f0\fs15 M,z\up0\fs18  = " & FormatarNum(betaM_z, 3)
                    End If
            End Select
        End With

    End Sub

End Module
