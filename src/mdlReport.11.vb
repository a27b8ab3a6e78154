' Appends RTF-formatted report text to the shared string value, using module-level variables and
' the caption text of controls on the LateralBuckling form. r_LTB writes the lateral torsional
' buckling section: the point where the load acts, the chosen moment diagram with its parameters,
' and two extra section values for Iass profiles. resultados_pt and resultados_en write a results
' heading, and the Portuguese one also adds the profile area. Each routine only appends, so the
' order of calls sets the order of sections in the report.
Partial Module mdlReport

#Region "4.2 Buckling Resistance"

    Public Sub r_LTB()
        With LateralBuckling
            value &= T.T("\par\par {\b LATERAL TORSIONAL BUCKLING}")

            value &= "\par " & .GroupBox2.Text & " "
            ' Select Case True runs the first Case whose condition is true. If position_zg matches
            ' none of the four values, nothing follows the caption.
            Select Case True
                Case position_zg = PointOfLoadEnum.UpperFlange : value &= T.T("Upper Flange")
                Case position_zg = PointOfLoadEnum.ShearCentre : value &= T.T("Shear Centre")
                Case position_zg = PointOfLoadEnum.LowerFlange : value &= T.T("Lower Flange")
                Case position_zg = PointOfLoadEnum.Centroid : value &= T.T("Centroid")
            End Select

            If (MomentDiagram = BendingMomentDiagramEnum.EndMomentLoad) Then
                value &= "\par " & .Label1.Text & " " & T.T("End moment load")
                ' The RTF control word \f1 switches to font-table entry 1 for the single letter,
                ' and \f0 switches back. The psi value is concatenated without FormatarNum, so it
                ' prints with default number formatting.
                value &= "\par " & .Label3.Text & " \f1 y\f0  = " & psi
                value &= "\par " & .Label4.Text & " k\dn3\fs15 z\up0\fs18  = " & FormatarNum(kz, 1) & "; " & "k\dn3\fs15 w\up0\fs18  = " & FormatarNum(kw, 1)

                ' The moment line appears only when opção6 is set and Ly differs from Lz.
                If (opção6 And Not Ly = Lz) Then
                    value &= "\par " & .Label34.Text & " M = " & M1_LT & " kNm"
                End If

            Else
                value &= "\par " & .Label1.Text & " " & T.T("Transverse load")
                If (MomentDiagram = BendingMomentDiagramEnum.PinEndsAndUniformLoad) Then
                    value &= "\par " & .Label2.Text & " " & T.T("Pin ends and uniform load")
                    value &= "\par " & .Label4.Text & " k\dn3\fs15 z\up0\fs18  = " & FormatarNum(kz, 1) & "; " & "k\dn3\fs15 w\up0\fs18  = " & FormatarNum(kw, 1)
                    value &= "\par " & .Label29.Text & " " & .Label28.Text & "\dn3\fs15 fi,Ed\up0\fs18  = " & loadvalue & .Label27.Text
                ElseIf (MomentDiagram = BendingMomentDiagramEnum.EndMomentsAndUniformLoad) Then
                    value &= "\par " & .Label2.Text & " " & T.T("End moments and uniform load")
                    value &= "\par " & .Label3.Text & " \f1 y\f0  = " & psi
                    value &= "\par " & .Label4.Text & " k\dn3\fs15 z\up0\fs18  = " & FormatarNum(kz, 1) & "; " & "k\dn3\fs15 w\up0\fs18  = " & FormatarNum(kw, 1)
                    ' loadvalue is printed here without scaling. The point-load branches below
                    ' multiply it by 10^-3.
                    value &= "\par " & .Label16.Text & " " & .Label18.Text & " = " & loadvalue & " kN/m"
                    value &= "\par " & .Label17.Text & " M = " & moment & " kNm"
                    If same_LT = True Then
                        value &= "\par M and the transverse load q, each supposed acting alone, bend the beam in the same sense."
                    Else
                        value &= "\par M and the transverse load q, each supposed acting alone, don´t bend the beam in the same sense."
                    End If
                ElseIf (MomentDiagram = BendingMomentDiagramEnum.PinEndsAndOnePointLoad) Then
                    value &= "\par " & .Label2.Text & " " & T.T("Pin ends and one point load")
                    value &= "\par " & .Label4.Text & " k\dn3\fs15 z\up0\fs18  = " & FormatarNum(kz, 1) & "; " & "k\dn3\fs15 w\up0\fs18  = " & FormatarNum(kw, 1)
                    ' loadvalue is scaled by 10^-3 before the kN text, so a loadvalue of 2500
                    ' prints as 2.5.
                    value &= "\par " & .Label29.Text & " " & T.T("F") & "\dn3\fs15 fi,Ed\up0\fs18  = " & loadvalue * 10 ^ -3 & T.T("kN")
                ElseIf (MomentDiagram = BendingMomentDiagramEnum.EndMomentsAndPointLoad) Then
                    value &= "\par " & .Label2.Text & " " & T.T("End moments and point load")
                    value &= "\par " & .Label3.Text & " \f1 y\f0  = " & psi
                    value &= "\par " & .Label4.Text & " k\dn3\fs15 z\up0\fs18  = " & FormatarNum(kz, 1) & "; " & "k\dn3\fs15 w\up0\fs18  = " & FormatarNum(kw, 1)
                    ' Unlike the other point-load branches, this label text is literal and is not
                    ' passed through T.T.
                    value &= "\par " & "Load: " & "F" & " " & " = " & loadvalue * 10 ^ -3 & " kN"
                    value &= "\par " & .Label17.Text & " M = " & moment & " kNm"
                    If same_LT = True Then
                        value &= "\par M and the transverse load F, each supposed acting alone, bend the beam in the same sense."
                    Else
                        value &= "\par M and the transverse load F, each supposed acting alone, don´t bend the beam in the same sense."
                    End If
                ElseIf (MomentDiagram = BendingMomentDiagramEnum.PinEndsAndTwoPointLoad) Then
                    value &= "\par " & .Label2.Text & " " & T.T("Pin ends and two point load")
                    value &= "\par " & .Label4.Text & " k\dn3\fs15 z\up0\fs18  = " & FormatarNum(kz, 1) & "; " & "k\dn3\fs15 w\up0\fs18  = " & FormatarNum(kw, 1)
                    value &= "\par " & .Label29.Text & " " & T.T("F") & "\dn3\fs15 fi,Ed\up0\fs18  = " & loadvalue * 10 ^ -3 & T.T("kN")
                End If
            End If


            ' Only Iass profiles get psi_f, to three decimals, and zj in mm, to two decimals. This
            ' applies after any moment-diagram case.
            If (profile.Type = clsSection.ProfileType.Iass) Then
                value &= "\par\f1 y\dn3\f0\fs15 f\up0\fs18  = " & FormatarNum(psi_f, 3)
                value &= "\par z\dn3\fs15 j\up0\fs18  = " & FormatarNum(zj, 2) & " mm"
            End If
        End With
    End Sub

#End Region

#Region "RESULTS"
    Public Sub resultados_pt()

        value &= "\par\par {\b\ul RESULTADOS}"

        value &= "\par\par Características geométricas do perfil:"

        ' If both options are true, only the opção1 branch runs. If neither is true, only the
        ' headings are written.
        Select Case True
            Case opção1
                value &= "\par Área = " & profile.A
            Case opção2
                value &= "\par Área = " & profile.A

        End Select
    End Sub

    Public Sub resultados_en()

        ' T.T receives the whole fragment, including the RTF control words, not just the visible
        ' word.
        value &= T.T("\par\par {\b\ul RESULTS}")

    End Sub

#End Region

End Module
