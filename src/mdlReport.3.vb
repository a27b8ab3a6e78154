' Builds a "Properties" block of cross-section values as RTF text. The text is appended to the
' shared string value, and every number is read from the shared profile object. The option flags
' are tested in order and only the first true branch runs, so a flag later in the chain has no
' effect whenever an earlier one is set. Inside a branch, values that only exist for Iass sections
' sit behind type checks, and MajorAxis, EncLat, MyfiEd and MzfiEd narrow the list further. Only
' the final default branch assigns eta_shear, while the opção3 and opçãoB branches pass it to Av
' as it already stands.
Partial Module mdlReport

    Public Sub r_properties()

        ' The heading is passed through T.T before it is appended, but every value line below is
        ' appended as literal RTF with English labels.
        value += T.T("\par\par {\b Properties}")

        If opção1 = True Then
            ' Math.Round with no digit count returns a whole number and, by the .NET default,
            ' rounds halves to even, so an area of 2450.5 prints as 2450.
            value = value & "\par A = " & Math.Round(profile.Aorig) & " mm²"
            ' P is scaled by 0.001 and kept to three decimals, so P = 1234.56 prints as 1.235
            ' m²/m.
            value = value & "\par P = " & Math.Round((profile.P * 0.001), 3) & " m²/m"
        ElseIf opção2 = True Then
            value = value & "\par A = " & Math.Round(profile.Aorig) & " mm²"
            value = value & "\par P = " & Math.Round((profile.P * 0.001), 3) & " m²/m"
            ' The Iass tests are separate, one per line, so each position value can be removed or
            ' moved on its own. zgg is labelled as measured from the lower flange and zs as
            ' measured from the centroid.
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 G\up0\fs18  = " & Math.Round(profile.zgg, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 s\up0\fs18  = " & Math.Round(profile.zs, 2) & " mm (measured from the centroid) "
            End If
        ElseIf opção3 = True Then
            ' MajorAxis chooses a single shear area. True passes True to Av and labels the result
            ' vz, and False passes False and labels it vy.
            If MajorAxis = True Then
                value = value & "\par A\dn3\fs15 vz\up0\fs18  = " & Math.Round(profile.Av(True, eta_shear), 0) & " mm²"
            Else
                value = value & "\par A\dn3\fs15 vy\up0\fs18  = " & Math.Round(profile.Av(False, eta_shear), 0) & " mm²"
            End If
        ElseIf (opção4 = True And opçãoB = False) Then
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 G\up0\fs18  = " & Math.Round(profile.zgg, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 s\up0\fs18  = " & Math.Round(profile.zs, 2) & " mm (measured from the centroid) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 pl\up0\fs18  (M)  = " & Math.Round(profile.zpl, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par W\dn3\fs15 el,y,sup\up0\fs18  = " & Math.Round(profile.Wy_sup, 0) & " mm³"
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par W\dn3\fs15 el,y,inf\up0\fs18  = " & Math.Round(profile.Wy_inf, 0) & " mm³"
            End If
            ' The three y-axis values print for every section type. Only the sup/inf modulus pair
            ' above depends on the Iass check.
            value = value & "\par W\dn3\fs15 el,y\up0\fs18  = " & Math.Round(profile.Wyorig, 0) & " mm³"
            value = value & "\par W\dn3\fs15 pl,y\up0\fs18  = " & Math.Round(profile.Wply, 0) & " mm³"
            value = value & "\par I\dn3\fs15 y\up0\fs18  = " & Math.Round(profile.Inyorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            ' EncLat adds the torsion and warping constants, with Iw shown in mm⁶.
            If EncLat = True Then
                value = value & "\par I\dn3\fs15 t\up0\fs18  = " & Math.Round(profile.It, 0) & " mm\fs12\up5 4\fs18\dn0"
                value = value & "\par I\dn3\fs15 w\up0\fs18  = " & Math.Round(profile.Iw, 0) & " mm\fs12\up5 6\fs18\dn0"
            End If
        ElseIf opção5 = True Then
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 G\up0\fs18  = " & Math.Round(profile.zgg, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 s\up0\fs18  = " & Math.Round(profile.zs, 2) & " mm (measured from the centroid) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 pl\up0\fs18  (M)  = " & Math.Round(profile.zpl, 2) & " mm (measured from the lower flange) "
            End If
            ' The z-axis counterpart of the opção4 list, without the Iass sup/inf moduli and
            ' without torsion values.
            value = value & "\par W\dn3\fs15 el,z\up0\fs18  = " & Math.Round(profile.Wzorig, 0) & " mm³"
            value = value & "\par W\dn3\fs15 pl,z\up0\fs18  = " & Math.Round(profile.Wplz, 0) & " mm³"
            value = value & "\par I\dn3\fs15 z\up0\fs18  = " & Math.Round(profile.Inzorig, 0) & " mm\fs12\up5 4\fs18\dn0"
        ElseIf opção10 = True And opção10b = True Then
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 G\up0\fs18  = " & Math.Round(profile.zgg, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 s\up0\fs18  = " & Math.Round(profile.zs, 2) & " mm (measured from the centroid) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 pl\up0\fs18  (M)  = " & Math.Round(profile.zpl, 2) & " mm (measured from the lower flange) "
            End If
            ' The y-axis block prints only when MyfiEd is nonzero, and the z-axis block only when
            ' MzfiEd is nonzero. If both are zero, a non-Iass section gets only the heading.
            If MyfiEd <> 0 Then
                If profile.Type = clsSection.ProfileType.Iass Then
                    value = value & "\par W\dn3\fs15 el,y,sup\up0\fs18  = " & Math.Round(profile.Wy_sup, 0) & " mm³"
                End If
                If profile.Type = clsSection.ProfileType.Iass Then
                    value = value & "\par W\dn3\fs15 el,y,inf\up0\fs18  = " & Math.Round(profile.Wy_inf, 0) & " mm³"
                End If
                value = value & "\par W\dn3\fs15 el,y\up0\fs18  = " & Math.Round(profile.Wyorig, 0) & " mm³"
                value = value & "\par W\dn3\fs15 pl,y\up0\fs18  = " & Math.Round(profile.Wply, 0) & " mm³"
                value = value & "\par I\dn3\fs15 y\up0\fs18  = " & Math.Round(profile.Inyorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            End If
            If MzfiEd <> 0 Then
                value = value & "\par W\dn3\fs15 el,z\up0\fs18  = " & Math.Round(profile.Wzorig, 0) & " mm³"
                value = value & "\par W\dn3\fs15 pl,z\up0\fs18  = " & Math.Round(profile.Wplz, 0) & " mm³"
                value = value & "\par I\dn3\fs15 z\up0\fs18  = " & Math.Round(profile.Inzorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            End If
        ElseIf opção10 = True And opção10b = False Then
            ' Without opção10b, the same per-axis blocks are preceded by A and P, plus an extra
            ' plastic axis position for combined axial force and bending.
            value = value & "\par A = " & Math.Round(profile.Aorig) & " mm²"
            value = value & "\par P = " & Math.Round((profile.P * 0.001), 3) & " m²/m"
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 G\up0\fs18  = " & Math.Round(profile.zgg, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 s\up0\fs18  = " & Math.Round(profile.zs, 2) & " mm (measured from the centroid) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 pl\up0\fs18  (M)  = " & Math.Round(profile.zpl, 2) & " mm (measured from the lower flange) "
            End If
            ' zpl_NM is printed only when it is nonzero, so a position of exactly 0 mm is never
            ' shown.
            If profile.Type = clsSection.ProfileType.Iass And zpl_NM <> 0 Then
                value = value & "\par z\dn3\fs15 pl\up0\fs18  (N+M)  = " & Math.Round(zpl_NM, 2) & " mm (measured from the lower flange) "
            End If

            If MyfiEd <> 0 Then
                If profile.Type = clsSection.ProfileType.Iass Then
                    value = value & "\par W\dn3\fs15 el,y,sup\up0\fs18  = " & Math.Round(profile.Wy_sup, 0) & " mm³"
                End If
                If profile.Type = clsSection.ProfileType.Iass Then
                    value = value & "\par W\dn3\fs15 el,y,inf\up0\fs18  = " & Math.Round(profile.Wy_inf, 0) & " mm³"
                End If
                value = value & "\par W\dn3\fs15 el,y\up0\fs18  = " & Math.Round(profile.Wyorig, 0) & " mm³"
                value = value & "\par W\dn3\fs15 pl,y\up0\fs18  = " & Math.Round(profile.Wply, 0) & " mm³"
                value = value & "\par I\dn3\fs15 y\up0\fs18  = " & Math.Round(profile.Inyorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            End If
            If MzfiEd <> 0 Then
                value = value & "\par W\dn3\fs15 el,z\up0\fs18  = " & Math.Round(profile.Wzorig, 0) & " mm³"
                value = value & "\par W\dn3\fs15 pl,z\up0\fs18  = " & Math.Round(profile.Wplz, 0) & " mm³"
                value = value & "\par I\dn3\fs15 z\up0\fs18  = " & Math.Round(profile.Inzorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            End If
        ElseIf opçãoB = True Then
            ' opçãoB lists the Iass positions and then only the axis chosen by MajorAxis: that
            ' axis's shear area followed by its moduli and second moment.
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 G\up0\fs18  = " & Math.Round(profile.zgg, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 s\up0\fs18  = " & Math.Round(profile.zs, 2) & " mm (measured from the centroid) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 pl\up0\fs18  (M)  = " & Math.Round(profile.zpl, 2) & " mm (measured from the lower flange) "
            End If
            If MajorAxis = True Then
                value = value & "\par A\dn3\fs15 vz\up0\fs18  = " & Math.Round(profile.Av(True, eta_shear), 0) & " mm²"
                If profile.Type = clsSection.ProfileType.Iass Then
                    value = value & "\par W\dn3\fs15 el,y,sup\up0\fs18  = " & Math.Round(profile.Wy_sup, 0) & " mm³"
                End If
                If profile.Type = clsSection.ProfileType.Iass Then
                    value = value & "\par W\dn3\fs15 el,y,inf\up0\fs18  = " & Math.Round(profile.Wy_inf, 0) & " mm³"
                End If
                value = value & "\par W\dn3\fs15 el,y\up0\fs18  = " & Math.Round(profile.Wyorig, 0) & " mm³"
                value = value & "\par W\dn3\fs15 pl,y\up0\fs18  = " & Math.Round(profile.Wply, 0) & " mm³"
                value = value & "\par I\dn3\fs15 y\up0\fs18  = " & Math.Round(profile.Inyorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            Else
                value = value & "\par A\dn3\fs15 vy\up0\fs18  = " & Math.Round(profile.Av(False, eta_shear), 0) & " mm²"
                value = value & "\par W\dn3\fs15 el,z\up0\fs18  = " & Math.Round(profile.Wzorig, 0) & " mm³"
                value = value & "\par W\dn3\fs15 pl,z\up0\fs18  = " & Math.Round(profile.Wplz, 0) & " mm³"
                value = value & "\par I\dn3\fs15 z\up0\fs18  = " & Math.Round(profile.Inzorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            End If
        Else
            ' The default branch gives the full listing. It covers A, P, positions, eta_shear,
            ' both shear areas, both radii of gyration and both axes' moduli and second moments.
            value = value & "\par A = " & Math.Round(profile.Aorig) & " mm²"
            value = value & "\par P = " & Math.Round((profile.P * 0.001), 3) & " m²/m"
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 G\up0\fs18  = " & Math.Round(profile.zgg, 2) & " mm (measured from the lower flange) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 s\up0\fs18  = " & Math.Round(profile.zs, 2) & " mm (measured from the centroid) "
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par z\dn3\fs15 pl\up0\fs18  (M)  = " & Math.Round(profile.zpl, 2) & " mm (measured from the lower flange) "
            End If

            ' Carbon steel uses 1.2 up to and including 460 × MPa_units and 1.0 above it. For
            ' example, fy20 = 355·MPa_units gives 1.2, exactly 460·MPa_units still gives 1.2
            ' because the test is <=, and 500·MPa_units gives 1.0. Any other steel type gets 1.2.
            If profile.ActualTipoAco = clsSection.enumTiposAco.Carbono Then
                If profile.fy20 <= 460 * MPa_units Then
                    eta_shear = 1.2
                Else
                    eta_shear = 1.0
                End If
            Else
                eta_shear = 1.2
            End If
            ' The factor is printed to two places with FormatarNum just before the two Av calls
            ' that use it, so the printed factor is the one behind the listed shear areas.
            value = value & "\par\f1 h\f0\fs15\fs18  = " & FormatarNum(eta_shear, 2)
            ' The same eta_shear feeds both calls, and the first argument alone picks between vz
            ' (True) and vy (False).
            value = value & "\par A\dn3\fs15 vz\up0\fs18  = " & Math.Round(profile.Av(True, eta_shear), 0) & " mm²"
            value = value & "\par A\dn3\fs15 vy\up0\fs18  = " & Math.Round(profile.Av(False, eta_shear), 0) & " mm²"
            ' Radii of gyration are kept to one decimal, while the moduli and second moments are
            ' rounded to whole units.
            value = value & "\par i\dn3\fs15 y\up0\fs18  = " & Math.Round(profile.iy, 1) & " mm"
            value = value & "\par i\dn3\fs15 z\up0\fs18  = " & Math.Round(profile.iz, 1) & " mm"
            ' As in the other branches, the sup/inf elastic moduli are added only for Iass
            ' sections, ahead of the overall y-axis values.
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par W\dn3\fs15 el,y,sup\up0\fs18  = " & Math.Round(profile.Wy_sup, 0) & " mm³"
            End If
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par W\dn3\fs15 el,y,inf\up0\fs18  = " & Math.Round(profile.Wy_inf, 0) & " mm³"
            End If
            value = value & "\par W\dn3\fs15 el,y\up0\fs18  = " & Math.Round(profile.Wyorig, 0) & " mm³"
            value = value & "\par W\dn3\fs15 pl,y\up0\fs18  = " & Math.Round(profile.Wply, 0) & " mm³"
            value = value & "\par I\dn3\fs15 y\up0\fs18  = " & Math.Round(profile.Inyorig, 0) & " mm\fs12\up5 4\fs18\dn0"

            ' Unlike the opção10 branches, both axes print here without depending on MyfiEd or
            ' MzfiEd.
            value = value & "\par W\dn3\fs15 el,z\up0\fs18  = " & Math.Round(profile.Wzorig, 0) & " mm³"
            value = value & "\par W\dn3\fs15 pl,z\up0\fs18  = " & Math.Round(profile.Wplz, 0) & " mm³"
            value = value & "\par I\dn3\fs15 z\up0\fs18  = " & Math.Round(profile.Inzorig, 0) & " mm\fs12\up5 4\fs18\dn0"
            ' It and Iw are added here only when the flag test passes and Navigation.isProfileI is
            ' also true. The EncLat branch above has no such profile check.
            If opção6 = True Or (opção4 = True And opçãoB = False) Then
                If Navigation.isProfileI = True Then
                    value = value & "\par I\dn3\fs15 t\up0\fs18  = " & Math.Round(profile.It, 0) & " mm\fs12\up5 4\fs18\dn0"
                    value = value & "\par I\dn3\fs15 w\up0\fs18  = " & Math.Round(profile.Iw, 0) & " mm\fs12\up5 6\fs18\dn0"
                End If
            End If
        End If



    End Sub

End Module
