' Builds the Classification section of a report as RTF text and appends it to the shared string
' value. The data comes from the shared profile object, and some cases also read module variables
' and form controls. r_classification checks a chain of module-level option flags and handles only
' the first one that is true. Each case writes the same bold heading and profile.epsilon line,
' then lists the classes of the section's parts for that load case. The routine only concatenates,
' so profile.SectionClass, profile.ParametersClass and the flags must already be filled when it is
' called.
Partial Module mdlReport

    Sub r_classification()
        ' Compression case: Iass lists three parts (upper flange, lower flange, web), CHS lists
        ' one section class, and every other type lists a flange and a web.
        If opção2 = True Then
            value = value & T.T("\par\par {\b Classification}")
            value = value & "\par\f1 e\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.epsilon, 3)
            value = value & T.T("\par {\ul Under Compression:}")
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par upper flange is Class " & profile.SectionClass.N_Flange1
                value = value & "\par lower flange is Class " & profile.SectionClass.N_Flange2
                value = value & "\par web is Class " & profile.SectionClass.N_Web
            ElseIf profile.Type = clsSection.ProfileType.CHS Then
                ' For CHS the class comes from profile.ClasseCompr rather than from the
                ' SectionClass object used by the other types.
                value = value & "\par section is Class " & profile.ClasseCompr
            Else
                value = value & "\par flange is Class " & profile.SectionClass.N_Flange1
                value = value & "\par web is Class " & profile.SectionClass.N_Web
            End If
        ElseIf opção4 = True Then
            value = value & T.T("\par\par {\b Classification}")
            value = value & "\par\f1 e\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.epsilon, 3)
            value = value & T.T("\par {\ul Under Bending about y-y:}")
            If profile.Type = clsSection.ProfileType.CHS Then
                value = value & "\par section is Class " & profile.classeMy
            Else
                value = value & "\par flange is Class " & profile.SectionClass.My_Flange
                value = value & "\par web is Class " & profile.SectionClass.My_Web
                If profile.Type = clsSection.ProfileType.Iass Then
                    ' Only Iass profiles get parameter lines. For example, My_Web = 2 prints just
                    ' the alpha line, while My_Web = 3 prints alpha, both elastic distances with "
                    ' mm" appended, and psi.
                    If profile.SectionClass.My_Web <= 2 Then
                        value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_My, 3)
                    Else
                        value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_My, 3)
                        value = value & "\par v\dn3\fs15 el,inf.\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.vi_My, 3) & " mm"
                        value = value & "\par v\dn3\fs15 el,sup.\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.vs_My, 3) & " mm"
                        value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_My, 3)
                    End If
                End If
            End If
        ElseIf opção5 = True Then
            value = value & T.T("\par\par {\b Classification}")
            value = value & "\par\f1 e\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.epsilon, 3)
            ' An Iass profile gets only an empty paragraph here: no z-z heading and no class
            ' lines.
            If profile.Type = clsSection.ProfileType.Iass Then
                value = value & "\par "
            Else
                value = value & T.T("\par {\ul Under Bending about z-z:}")
                If profile.Type = clsSection.ProfileType.CHS Then
                    value = value & "\par section is Class " & profile.classeMz
               ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                    value = value & "\par flange is Class " & profile.SectionClass.Mz_Web
                    value = value & "\par web is Class " & profile.SectionClass.Mz_Flange
                Else
                    value = value & "\par flange is Class " & profile.SectionClass.Mz_Flange
                    If profile.Type = clsSection.ProfileType.I Then
                        If profile.SectionClass.Mz_Flange >= 3 Then
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_Mz, 3)
                            value = value & "\par k\dn3\fs15\f1 s\up0\fs18\f0 " & " = " & FormatarNum(profile.ParametersClass.ksigma_Mz, 3)
                        End If
                    End If
                End If
            End If
        ElseIf opção10 And opção10b = True Then
            value = value & T.T("\par\par {\b Classification}")
            value = value & "\par\f1 e\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.epsilon, 3)
            ' Each axis is written only when its design moment is nonzero, so both axes, one axis
            ' or neither may appear. If MyfiEd and MzfiEd are both 0, only the heading and epsilon
            ' line are added.
            If MyfiEd <> 0 Then
                value = value & T.T("\par {\ul Under Bending about y-y:}")
                If profile.Type = clsSection.ProfileType.CHS Then
                    value = value & "\par section is Class " & profile.classeMy
                Else
                    value = value & "\par flange is Class " & profile.SectionClass.My_Flange
                    value = value & "\par web is Class " & profile.SectionClass.My_Web
                    If profile.Type = clsSection.ProfileType.Iass Then
                        If profile.SectionClass.My_Web <= 2 Then
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & _
                            FormatarNum(profile.ParametersClass.alfa_My, 3)
                        Else
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_My, 3)
                            value = value & "\par v\dn3\fs15 el,inf.\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.vi_My, 3) & " mm"
                            value = value & "\par v\dn3\fs15 el,sup.\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.vs_My, 3) & " mm"
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_My, 3)
                        End If
                    End If
                End If
            End If
            ' The Iass exclusion mirrors the z-z-only case above, where Iass gets no z-z lines.
            If MzfiEd <> 0 And profile.Type <> clsSection.ProfileType.Iass Then
                value = value & T.T("\par {\ul Under Bending about z-z:}")
                If profile.Type = clsSection.ProfileType.CHS Then
                    value = value & "\par section is Class " & profile.classeMz
                ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                    value = value & "\par flange is Class " & profile.SectionClass.Mz_Web
                    value = value & "\par web is Class " & profile.SectionClass.Mz_Flange
                Else
                    value = value & "\par flange is Class " & profile.SectionClass.Mz_Flange
                    If profile.Type = clsSection.ProfileType.I Then
                        If profile.SectionClass.Mz_Flange >= 3 Then
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_Mz, 3)
                            value = value & "\par k\dn3\fs15\f1 s\up0\fs18\f0 " & " = " & FormatarNum(profile.ParametersClass.ksigma_Mz, 3)
                        End If
                    End If
                End If
            End If
        ElseIf opção10 = True And opção10b = False Then
            value = value & T.T("\par\par {\b Classification}")
            value = value & "\par\f1 e\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.epsilon, 3)
            ' When the button is checked the tension texts are written; otherwise the Else part
            ' below writes the compression texts with the same axis gating by MyfiEd and MzfiEd.
            If CS_BendingAxial.RadioButton5.Checked = True Then
                If MyfiEd <> 0 Then
                    value = value & T.T("\par {\ul Under Bending about y-y with Tension:}")
                    If profile.Type = clsSection.ProfileType.CHS Then
                        ' For CHS the printed class is the module variable classe, taken as it
                        ' stands when this runs, not a field of profile.
                        value = value & "\par section is Class " & classe
                    Else
                        value = value & "\par flange is Class " & profile.SectionClass.FTMy_Flange
                        value = value & "\par web is Class " & profile.SectionClass.FTMy_Web
                        ' No profile-type test precedes these lines, so every non-CHS type gets
                        ' alpha and, when the web class is above 2, psi as well. Example: FTMy_Web
                        ' = 4 prints alpha then psi.
                        If profile.SectionClass.FTMy_Web <= 2 Then
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_FMy, 3)
                        Else
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_FMy, 3)
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_FMy, 3)
                        End If
                    End If
                End If
                If MzfiEd <> 0 And profile.Type <> clsSection.ProfileType.Iass Then
                    value = value & T.T("\par {\ul Under Bending about z-z with Tension:}")
                    If profile.Type = clsSection.ProfileType.CHS Then
                        value = value & "\par section is Class " & classe
                    Else
                        ' A flange class of 0 is written as "flange is in tension"; in that case
                        ' no web line and no parameter lines follow.
                        If profile.SectionClass.FTMz_Flange = 0 Then
                            value = value & "\par flange is in tension "
                        Else
                            If profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                                value = value & "\par flange is Class " & profile.SectionClass.FTMz_Web
                                value = value & "\par web is Class " & profile.SectionClass.FTMz_Flange
                                ' The RHS_or_SHS threshold is tested on FTMz_Web, the value
                                ' printed under the "flange" label.
                                If profile.SectionClass.FTMz_Web <= 2 Then
                                    value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & _
                                    FormatarNum(profile.ParametersClass.alfa_FMz, 3)
                                Else
                                    value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & _
                                    FormatarNum(profile.ParametersClass.alfa_FMz, 3)
                                    value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & _
                                    FormatarNum(profile.ParametersClass.psi_FMz, 3)
                                End If
                            Else
                                value = value & "\par flange is Class " & profile.SectionClass.FTMz_Flange
                                ' Other types list only the flange. Alpha is always shown, and psi
                                ' and k sigma are added only above class 2.
                                If profile.SectionClass.FTMz_Flange <= 2 Then
                                    value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & _
                                    " = " & FormatarNum(profile.ParametersClass.alfa_FMz, 3)
                                Else
                                    value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & _
                                    " = " & FormatarNum(profile.ParametersClass.alfa_FMz, 3)
                                    value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & _
                                    " = " & FormatarNum(profile.ParametersClass.psi_FMz, 3)
                                    value = value & "\par k\dn3\fs15\f1 s\up0\fs18\f0 " & _
                                    " = " & FormatarNum(profile.ParametersClass.ksigma_FMz, 3)
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' Compression variant: the same layout as the tension variant, but drawn from the
                ' NMy and NMz classes and parameters.
                If MyfiEd <> 0 Then
                    value = value & T.T("\par {\ul Under Bending about y-y with Compression:}")
                    If profile.Type = clsSection.ProfileType.CHS Then
                        value = value & "\par section is Class " & classe
                    Else
                        value = value & "\par flange is Class " & profile.SectionClass.NMy_Flange
                        value = value & "\par web is Class " & profile.SectionClass.NMy_Web
                        ' As in the tension variant, no Iass test: alpha is always shown and psi
                        ' is added when NMy_Web is above 2.
                        If profile.SectionClass.NMy_Web <= 2 Then
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMy, 3)
                        Else
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMy, 3)
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_NMy, 3)
                        End If
                    End If
                End If
                If MzfiEd <> 0 And profile.Type <> clsSection.ProfileType.Iass Then
                    value = value & T.T("\par {\ul Under Bending about z-z with Compression:}")
                    If profile.Type = clsSection.ProfileType.CHS Then
                        value = value & "\par section is Class " & classe
                    Else
                        If profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            value = value & "\par flange is Class " & profile.SectionClass.NMz_Web
                            value = value & "\par web is Class " & profile.SectionClass.NMz_Flange
                            If profile.SectionClass.NMz_Web <= 2 Then
                                value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMz, 3)
                            Else
                                value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMz, 3)
                                value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_NMz, 3)
                            End If
                        Else
                            value = value & "\par flange is Class " & profile.SectionClass.NMz_Flange
                            ' For non-RHS types the order differs from the RHS branch. The flange
                            ' line comes first, then any psi and k sigma, and the web line is
                            ' written last.
                            If profile.SectionClass.NMz_Flange >= 3 Then
                                value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_NMz, 3)
                                value = value & "\par k\dn3\fs15\f1 s\up0\fs18\f0 " & " = " & FormatarNum(profile.ParametersClass.ksigma_NMz, 3)
                            End If
                            value = value & "\par web is Class " & profile.SectionClass.NMz_Web
                        End If
                    End If
                End If
            End If
        ElseIf opção6 = True Then
            value = value & T.T("\par\par {\b Classification}")
            value = value & "\par\f1 e\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.epsilon, 3)
            If momdef_y = True Then
                value = value & T.T("\par {\ul Under Bending about y-y with Compression:}")
                If profile.Type = clsSection.ProfileType.CHS Then
                    value = value & "\par section is Class " & classe
                Else
                    value = value & "\par flange is Class " & profile.SectionClass.NMy_Flange
                    value = value & "\par web is Class " & profile.SectionClass.NMy_Web
                    If profile.SectionClass.NMy_Web <= 2 Then
                        value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMy, 3)
                    Else
                        value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMy, 3)
                        value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_NMy, 3)
                    End If
                End If
            End If
            ' Only momdef_z controls this block. No profile-type test comes first, so every type
            ' that reaches it follows the CHS, RHS_or_SHS or other split below.
            If momdef_z = True Then
                value = value & T.T("\par {\ul Under Bending about z-z with Compression:}")
                If profile.Type = clsSection.ProfileType.CHS Then
                    value = value & "\par section is Class " & classe
                Else
                    If profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        value = value & "\par flange is Class " & profile.SectionClass.NMz_Web
                        value = value & "\par web is Class " & profile.SectionClass.NMz_Flange
                        If profile.SectionClass.NMz_Web <= 2 Then
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMz, 3)
                        Else
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_NMz, 3)
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_NMz, 3)
                        End If
                    Else
                        value = value & "\par flange is Class " & profile.SectionClass.NMz_Flange
                        If profile.SectionClass.NMz_Flange >= 3 Then
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_NMz, 3)
                            value = value & "\par k\dn3\fs15\f1 s\up0\fs18\f0 " & " = " & FormatarNum(profile.ParametersClass.ksigma_NMz, 3)
                        End If
                        value = value & "\par web is Class " & profile.SectionClass.NMz_Web
                    End If
                End If
            End If
        ElseIf opçãoB = True Then
            value = value & T.T("\par\par {\b Classification}")
            value = value & "\par\f1 e\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.epsilon, 3)
            If CS_BendingShear.RadioButton8.Checked = True Then
                value = value & T.T("\par {\ul Under Bending about y-y with Shear:}")
                If profile.Type = clsSection.ProfileType.CHS Then
                    value = value & "\par section is Class " & classe
                Else
                    value = value & "\par flange is Class " & profile.SectionClass.VMy_Flange
                    value = value & "\par web is Class " & profile.SectionClass.VMy_Web
                    ' The elastic distances and psi appear only for Iass with VMy_Web above 2;
                    ' Iass at class 2 or below gets the alpha line alone.
                    If profile.Type = clsSection.ProfileType.Iass Then
                        If profile.SectionClass.VMy_Web <= 2 Then
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_VMy, 3)
                        Else
                            value = value & "\par\f1 a\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.alfa_VMy, 3)
                            value = value & "\par v\dn3\fs15 el,inf.\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.vi_VMy, 3) & " mm"
                            value = value & "\par v\dn3\fs15 el,sup.\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.vs_VMy, 3) & " mm"
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_VMy, 3)
                        End If
                    End If
                End If
            Else
                value = value & T.T("\par {\ul Under Bending about z-z with Shear:}")
                If profile.Type = clsSection.ProfileType.CHS Then
                    value = value & "\par section is Class " & classe
                Else
                    value = value & "\par flange is Class " & profile.SectionClass.VMz_Flange
                    If profile.Type = clsSection.ProfileType.I And profile.ActualTipoAco <> clsSection.enumTiposAco.Carbono Then
                        If profile.SectionClass.VMz_Flange >= 3 Then
                            value = value & "\par\f1 y\dn3\f0\fs15\up0\fs18 " & " = " & FormatarNum(profile.ParametersClass.psi_VMz, 3)
                            value = value & "\par k\dn3\fs15\f1 s\up0\fs18\f0 " & " = " & FormatarNum(profile.ParametersClass.ksigma_VMz, 3)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Module
