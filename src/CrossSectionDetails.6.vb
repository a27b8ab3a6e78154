' Shows the classification and section properties of one steel profile in a form with tabbed
' panels, a drawing of the section and a details pane. Calculate drives the work. It reruns the
' class checks on the shared profile object, builds the class 4 properties from
' profile.SectionClass, and then refills the property and classification panels. The label and
' menu clicks set m_draw to choose which section drawing is shown, or switch to the details pane,
' which ShowDetails fills through ShowPlate. The clipboard commands export either the text of the
' property panel or a bitmap drawn again through Redraw. The opção flags, RadioButton5 of
' CS_BendingAxial and the actions NfiEd, MyfiEd and MzfiEd steer both the calculation and which
' classification rows appear.
Partial Public Class CrossSectionDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the 20 ºC classification panel row by row through AddInfoLabel2, using the values in
    ''' profile.SectionClass and the profile's class functions. The profile type decides which
    ''' flange and web rows appear, and the opção flags with RadioButton5 decide which load block
    ''' follows. The Boolean passed last is True for the basic cases; in the combined blocks it is
    ''' bClassEff, bClassEffY or bClassEffZ, and some rows get a literal False.
    ''' </summary>
    Private Sub ShowClass()
        Dim bClassEff, bClassEffY, bClassEffZ As Boolean
        ' The rows start at the top of the panel on every call, whichever branch below returns.
        m_AddInfoLabel2Y = 20
        ' The old rows are disposed and then cleared only when ProfileTypeChanged reports true;
        ' otherwise the controls already in the panel stay.
        If ProfileTypeChanged() Then
            DisposePanelControls(panelClassification20C)
            panelClassification20C.Controls.Clear()
        End If
        ' Nothing is added to the panel when profile.FireCondition is False.
        If profile.FireCondition Then
            ' With opção1 or opção3 set, the 20 ºC tab and its panel are hidden and no rows are
            ' built.
            If (opção1 Or opção3) Then
                lblClass20.Visible = False
                panelClassification20C.Visible = False
            Else
                lblClass20.Visible = True
                panelClassification20C.Visible = True
                AddInfoLabel2("lbl1", "Under Compression", True)
                If profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                    AddInfoLabel2("N_Flange", "flange is ", "Class " & CInt(profile.SectionClass.N_Flange1), , True)
                ElseIf profile.Type = clsSection.ProfileType.CHS Then
                    AddInfoLabel2("N_Flange", "section is ", "Class " & CInt(profile.ClasseCompr), , True)
                Else
                    AddInfoLabel2("N_Flange1", "upper flange is ", "Class " & CInt(profile.SectionClass.N_Flange1), , True)
                    AddInfoLabel2("N_Flange2", "lower flange is ", "Class " & CInt(profile.SectionClass.N_Flange2), , True)
                End If
                ' CHS gets no web row, because the section row above already covers it.
                If profile.Type <> clsSection.ProfileType.CHS Then
                    AddInfoLabel2("N_Web", "web is ", "Class " & CInt(profile.SectionClass.N_Web), , True)
                End If
                AddInfoLabel2()
                AddInfoLabel2("lbl2", "Under Bending about y-y", True)
                If profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                    AddInfoLabel2("MY_Flange", "flange is ", "Class " & CInt(profile.SectionClass.My_Flange), , True)
                ElseIf profile.Type = clsSection.ProfileType.CHS Then
                    ' For CHS the y-y class comes straight from classeMy instead of from
                    ' SectionClass.
                    AddInfoLabel2("MY_Flange", "section is ", "Class " & CInt(profile.classeMy), , True)
                Else
                    AddInfoLabel2("MY_Flange", "upper flange is ", "Class " & CInt(profile.SectionClass.My_Flange), , True)
                End If
                If profile.Type <> clsSection.ProfileType.CHS Then
                    AddInfoLabel2("MY_Web", "web is ", "Class " & CInt(profile.SectionClass.My_Web), , True)
                End If

                AddInfoLabel2()

                ' Iass profiles get no z-z bending block.
                If profile.Type <> clsSection.ProfileType.Iass Then
                    AddInfoLabel2("lbl3", "Under Bending about z-z", True)
                    If profile.Type = clsSection.ProfileType.CHS Then
                        AddInfoLabel2("MZ_Flange", "section is ", "Class " & CInt(profile.classeMz), , True)
                    ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        AddInfoLabel2("MZ_Flange", "flange is ", "Class " & CInt(profile.SectionClass.Mz_Web), , True)
                    Else
                        AddInfoLabel2("MZ_Flange", "flange is ", "Class " & CInt(profile.SectionClass.Mz_Flange), , True)
                    End If
                    If profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        AddInfoLabel2("MZ_Web", "web is ", "Class " & CInt(profile.SectionClass.Mz_Flange), , True)
                    End If

                    AddInfoLabel2()

                End If

                ' All three flags start True. In the RadioButton5 case, bClassEffY or bClassEffZ
                ' is cleared when the moment about that axis is exactly zero.
                bClassEff = True
                bClassEffY = True
                bClassEffZ = True

                If opção1 Or opção3 Then
                    bClassEff = False
                End If

                If bClassEff Then
                    ' Example: opção10 True, opção10b False, RadioButton5 checked, MyfiEd = 0 and
                    ' MzfiEd = 3. This clears bClassEffY and keeps bClassEffZ, which selects the
                    ' z-z tension block further down.
                    If opção10 And (Not opção10b) And CS_BendingAxial.RadioButton5.Checked And MyfiEd = 0 Then
                        bClassEffY = False
                    End If
                    If opção10 And (Not opção10b) And CS_BendingAxial.RadioButton5.Checked And MzfiEd = 0 Then
                        bClassEffZ = False
                    End If
                Else
                    bClassEffY = False : bClassEffZ = False
                End If

                ' Compression with bending is shown for opção6, or for opção10 without opção10b
                ' while RadioButton5 is unchecked. CHS rows call classeNMy or classeNMz here with
                ' NfiEd times 1000, so NfiEd = 2.5 passes 2500. The other types show the values
                ' Calculate left in SectionClass.
                If opção6 Or (opção10 And Not opção10b And Not CS_BendingAxial.RadioButton5.Checked) Then
                    AddInfoLabel2("lbl4", "Under Bending y-y w/Compression", bClassEff)
                    If profile.Type = clsSection.ProfileType.CHS Then
                        AddInfoLabel2("NMy_Flange", "section is ", "Class " & CInt(profile.classeNMy(NfiEd * 1000)), , bClassEff)
                    Else
                        AddInfoLabel2("NMy_Flange", "flange is ", "Class " & CInt(profile.SectionClass.NMy_Flange), , bClassEff)
                        AddInfoLabel2("NMy_Web", "web is ", "Class " & CInt(profile.SectionClass.NMy_Web), , bClassEff)
                    End If
                    AddInfoLabel2()
                    ' The z-z compression block is listed only for I, RHS/SHS and CHS profiles.
                    If profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.RHS_or_SHS Or profile.Type = clsSection.ProfileType.CHS Then
                        AddInfoLabel2("lbl5", "Under Bending z-z w/Compression", bClassEff)
                        If profile.Type = clsSection.ProfileType.CHS Then
                            AddInfoLabel2("NMz_Flange", "section is ", "Class " & CInt(profile.classeNMz(NfiEd * 1000)), , bClassEff)
                        ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            ' As in the plain z-z block, the RHS/SHS flange row reads NMz_Web and
                            ' the web row reads NMz_Flange.
                            AddInfoLabel2("NMz_Flange", "flange is ", "Class " & CInt(profile.SectionClass.NMz_Web), , bClassEff)
                            AddInfoLabel2("NMz_Web", "web is ", "Class " & CInt(profile.SectionClass.NMz_Flange), , bClassEff)
                        Else
                            AddInfoLabel2("NMz_Flange", "flange is ", "Class " & CInt(profile.SectionClass.NMz_Flange), , bClassEff)
                            AddInfoLabel2("NMz_Web", "web is ", "Class " & CInt(profile.SectionClass.NMz_Web), , bClassEff)
                        End If
                    End If
                ElseIf opção10 And (Not opção10b) And CS_BendingAxial.RadioButton5.Checked Then
                    'Flexão y-y, ou z-z ou Flexão desviada
                    If bClassEffZ And Not bClassEffY Then
                        ' Reached only when MzfiEd is non-zero and MyfiEd is zero. Both the lbl4
                        ' and the lbl5 groups then show z-z tension classes; only the first flange
                        ' row follows bClassEffZ, and the other rows are passed False.
                        If profile.Type = clsSection.ProfileType.CHS Then
                            AddInfoLabel2("lbl4", "Under Bending z-z w/Tension", bClassEffZ)
                            ' classeFTz gets NfiEd times 1000 and MzfiEd times 1000000, the same
                            ' scaling Calculate uses. For example, MzfiEd = 0.4 passes 400000.
                            AddInfoLabel2("NMy_Flange", "section is ", "Class " & CInt(profile.classeFTz(NfiEd * 1000, MzfiEd * 1000000)), , bClassEffZ)
                            AddInfoLabel2()
                            AddInfoLabel2("lbl5", "Under Bending z-z w/Tension", False)
                            AddInfoLabel2("NMz_Flange", "section is ", "Class " & CInt(profile.classeFTz(NfiEd * 1000, MzfiEd * 1000000)), , False)
                            Exit Sub
                        ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            AddInfoLabel2("lbl4", "Under Bending z-z w/Tension", bClassEffZ)
                            ' When FTMz_Web is NotClassified, the row reads "in tension" instead
                            ' of a class number.
                            If Not profile.SectionClass.FTMz_Web = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMy_Flange", "flange is ", "Class " & Replace(CStr(CInt(profile.SectionClass.FTMz_Web)), CStr(CInt(clsSection.ClassMember.NotClassified)), "n.a."), , bClassEffZ)
                            Else
                                AddInfoLabel2("NMy_Flange", "flange is ", "in tension", , bClassEffZ)
                            End If
                            AddInfoLabel2("NMy_Web", "web is ", "Class " & CInt(profile.SectionClass.NMz_Flange), , False)
                            AddInfoLabel2()
                            AddInfoLabel2("lbl5", "Under Bending z-z w/Tension", False)
                            If Not profile.SectionClass.FTMz_Web = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMz_Flange", "flange is ", "Class " & Replace(CStr(CInt(profile.SectionClass.FTMz_Web)), CStr(CInt(clsSection.ClassMember.NotClassified)), "n.a."), , False)
                            Else
                                AddInfoLabel2("NMz_Flange", "flange is ", "in tension", , False)
                            End If
                            AddInfoLabel2("NMz_Web", "web is ", "Class " & CInt(profile.SectionClass.FTMz_Flange), , False)
                            Exit Sub
                        Else
                            ' The remaining profile types read FTMz_Flange for the flange rows and
                            ' NMz_Web for the web rows.
                            AddInfoLabel2("lbl4", "Under Bending z-z w/Tension", bClassEffZ)

                            If Not profile.SectionClass.FTMz_Flange = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMy_Flange", "flange is ", "Class " & Replace(CStr(CInt(profile.SectionClass.FTMz_Flange)), CStr(CInt(clsSection.ClassMember.NotClassified)), "n.a."), , bClassEffZ)
                            Else
                                AddInfoLabel2("NMy_Flange", "flange is ", "in tension", , bClassEffZ)
                            End If
                            AddInfoLabel2("NMy_Web", "web is ", "Class " & CInt(profile.SectionClass.NMz_Web), , False)
                            AddInfoLabel2()
                            AddInfoLabel2("lbl5", "Under Bending z-z w/Tension", False)
                            If Not profile.SectionClass.FTMz_Flange = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMz_Flange", "flange is ", "Class " & Replace(CStr(CInt(profile.SectionClass.FTMz_Flange)), CStr(CInt(clsSection.ClassMember.NotClassified)), "n.a."), , False)
                            Else
                                AddInfoLabel2("NMz_Flange", "flange is ", "in tension", , False)
                            End If
                            AddInfoLabel2("NMz_Web", "web is ", "Class " & CInt(profile.SectionClass.NMz_Web), , False)
                            Exit Sub
                        End If

                    Else
                        'Flexão y-y
                        AddInfoLabel2("lbl4", "Under Bending y-y w/Tension", bClassEffY)
                        ' This branch covers a non-zero MyfiEd, and also the case where both
                        ' moments are zero. The y-y group follows bClassEffY and the z-z group
                        ' follows bClassEffZ.
                        If profile.Type = clsSection.ProfileType.CHS Then
                            ' CHS takes its y-y tension class from classeFTy, with MyfiEd times
                            ' 1000000.
                            AddInfoLabel2("NMy_Flange", "section is ", "Class " & CInt(profile.classeFTy(NfiEd * 1000, MyfiEd * 1000000)), , bClassEffY)
                            AddInfoLabel2()
                            AddInfoLabel2("lbl5", "Under Bending z-z w/Tension", bClassEffZ)
                            AddInfoLabel2("NMz_Flange", "section is ", "Class " & CInt(profile.classeFTz(NfiEd * 1000, MzfiEd * 1000000)), , bClassEffZ)
                        ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                            AddInfoLabel2("NMy_Flange", "flange is ", "Class " & CInt(profile.SectionClass.FTMy_Flange), , bClassEffY)
                            ' A NotClassified FTMy_Web is shown as a web in tension.
                            If Not profile.SectionClass.FTMy_Web = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMy_Web", "web is ", "Class " & CInt(profile.SectionClass.FTMy_Web), , bClassEffY)
                            Else
                                AddInfoLabel2("NMy_Web", "web is ", "in tension", , bClassEffY)
                            End If

                            AddInfoLabel2()
                            AddInfoLabel2("lbl5", "Under Bending z-z w/Tension", bClassEffZ)
                            If Not profile.SectionClass.FTMz_Web = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMz_Flange", "flange is ", "Class " & Replace(CStr(CInt(profile.SectionClass.FTMz_Web)), CStr(CInt(clsSection.ClassMember.NotClassified)), "n.a."), , bClassEffZ)
                            Else
                                AddInfoLabel2("NMz_Flange", "flange is ", "in tension", , bClassEffZ)
                            End If
                            ' The closing z-z web row is passed False whatever the axis flags are.
                            AddInfoLabel2("NMz_Web", "web is ", "Class " & CInt(profile.SectionClass.FTMz_Flange), , False)
                        Else
                            AddInfoLabel2("NMy_Flange", "flange is ", "Class " & CInt(profile.SectionClass.FTMy_Flange), , bClassEffY)
                            If Not profile.SectionClass.FTMy_Web = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMy_Web", "web is ", "Class " & CInt(profile.SectionClass.FTMy_Web), , bClassEffY)
                            Else
                                AddInfoLabel2("NMy_Web", "web is ", "in tension", , bClassEffY)
                            End If

                            AddInfoLabel2()
                            AddInfoLabel2("lbl5", "Under Bending z-z w/Tension", bClassEffZ)
                            If Not profile.SectionClass.FTMz_Flange = clsSection.ClassMember.NotClassified Then
                                AddInfoLabel2("NMz_Flange", "flange is ", "Class " & Replace(CStr(CInt(profile.SectionClass.FTMz_Flange)), CStr(CInt(clsSection.ClassMember.NotClassified)), "n.a."), , bClassEffZ)
                            Else
                                AddInfoLabel2("NMz_Flange", "flange is ", "in tension", , bClassEffZ)
                            End If
                            AddInfoLabel2("NMz_Web", "web is ", "Class " & CInt(profile.SectionClass.NMz_Web), , False)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while Updating is set. Otherwise it marks Changed, reruns the basic class
    ''' functions and then the fire-case combined checks. Only after that does it build the class 4
    ''' properties and refill both panels, because Class4_Properties takes profile.SectionClass and
    ''' ShowClass reads from it.
    ''' </summary>
    Private Sub Calculate()
        If Updating Then Exit Sub
        Changed = True
        profile.ClasseCompr()
        profile.classeMy()
        profile.classeMz()
        profile.classeVMy()
        profile.classeVMz()

        If profile.FireCondition Then
            If opção10 And Not opção10b Then
                If (CS_BendingAxial.RadioButton5.Checked) Then
                    ' classeFTy and classeFTz run only for an axis with a non-zero moment, the
                    ' same test ShowClass uses to drop that axis. With MyfiEd = 0, classeFTy is
                    ' not called at all.
                    If MyfiEd <> 0 Then
                        profile.classeFTy(NfiEd * 1000, MyfiEd * 1000000)
                    End If
                    If MzfiEd <> 0 Then
                        profile.classeFTz(NfiEd * 1000, MzfiEd * 1000000)
                    End If
                Else
                    ' Without RadioButton5, only the axial force, NfiEd times 1000, is passed to
                    ' classeNMy and classeNMz.
                    profile.classeNMy(NfiEd * 1000)
                    profile.classeNMz(NfiEd * 1000)
                End If
            End If
            ' opção6 runs the compression-with-bending checks on its own test, separate from the
            ' opção10 branch above.
            If opção6 Then
                profile.classeNMy(NfiEd * 1000)
                profile.classeNMz(NfiEd * 1000)
            End If
        End If

        ' The class 4 properties are built from the classes just set, before ShowProperties and
        ' ShowClass display them.
        profile.Class4_Properties(profile.SectionClass)
        ShowProperties()
        ShowClass()

        ' Repaints the whole form so the section drawing matches the new results.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Builds text from panelProperties in control order, under a heading with the designation.
    ''' bConteudo alternates ccLabel controls between starting a new line and following a tab. Other
    ''' controls that are not buttons add a tab and their text without changing bConteudo. Example:
    ''' ccLabels "A =" then "12 cm" add a new line, "A", a tab and "12cm". Label text loses its sub
    ''' and sup tags, its "=" signs and all spaces.
    ''' </summary>
    Sub Copy2Clipboard(sender As Object, e As EventArgs)
        Dim clipText As String = "Properties of " + profile.Designation + vbNewLine + "Steel: "

        Dim bConteudo As Boolean = True
        For Each objeto As Control In panelProperties.Controls
            If TypeOf objeto Is ccLabelUserControl.ccLabel Then
                If clipText <> "" And bConteudo Then clipText += vbNewLine
                If Not bConteudo Then clipText += vbTab
                clipText += objeto.Text.Replace("<sub>", "").Replace("</sub>", "").Replace("<sup>", "").Replace("</sup>", "").Replace(" =", "").Replace("=", "").Replace(" ", "")
                bConteudo = Not bConteudo
            ElseIf Not (TypeOf objeto Is Button) Then
                ' Only ccLabel text is stripped; text from these other controls is copied
                ' unchanged.
                clipText += vbTab + objeto.Text
            End If
        Next
        Clipboard.SetText(clipText)

        MsgBox("Properties of the profile " + profile.Designation + " copied to clipboard!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Runs the full Calculate pass, which returns at once while Updating is set.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Calculate()
    End Sub

    ''' <summary>
    ''' Shared by five labels and five menu items. Every marker is reset first, and then sender.Tag
    ''' picks the view; a Tag matching no case leaves everything unmarked. Tag and Font are read
    ''' late bound from sender, so every sender must expose both.
    ''' </summary>
    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click, Label2.Click, Label3.Click, Label4.Click, Label5.Click, EffectiveNToolStripMenuItem.Click, EffectiveMzToolStripMenuItem.Click, EffectiveMyToolStripMenuItem.Click, SectionDetailsToolStripMenuItem.Click, GrossCrossSectionToolStripMenuItem.Click

        GrossCrossSectionToolStripMenuItem.Checked = False
        EffectiveNToolStripMenuItem.Checked = False
        EffectiveMzToolStripMenuItem.Checked = False
        EffectiveMyToolStripMenuItem.Checked = False
        SectionDetailsToolStripMenuItem.Checked = False

        picSelectN.BackColor = Me.BackColor
        picSelectMy.BackColor = Me.BackColor
        picSelectMz.BackColor = Me.BackColor
        picSelectGross.BackColor = Me.BackColor
        picSelectDetails.BackColor = Me.BackColor

        Label1.BackColor = Me.BackColor
        Label2.BackColor = Me.BackColor
        Label3.BackColor = Me.BackColor
        Label4.BackColor = Me.BackColor
        Label5.BackColor = Me.BackColor

        Select Case sender.tag
            Case "gross"
                m_draw = DrawSectionType.Gross
                GrossCrossSectionToolStripMenuItem.Checked = True
                picSelectGross.BackColor = Color.White

                Label1.BackColor = Color.White
                ' The chosen label takes the sender's font name and size in regular style, so a
                ' menu click gives the label the menu item's font.
                Label1.Font = New Font(CStr(sender.font.name), sender.font.size, FontStyle.Regular)
                Label1.Cursor = Cursors.Arrow

                ' The four drawing views set m_draw and show PictureBox1. Only the details view
                ' hides the picture and shows paneDetails.
                PictureBox1.Visible = True
                paneDetails.Visible = False

            Case "n"
                m_draw = DrawSectionType.N_Effective
                EffectiveNToolStripMenuItem.Checked = True
                picSelectN.BackColor = Color.White

                Label2.BackColor = Color.White
                Label2.Font = New Font(CStr(sender.font.name), sender.font.size, FontStyle.Regular)
                Label2.Cursor = Cursors.Arrow

                PictureBox1.Visible = True
                paneDetails.Visible = False

            Case "my"
                m_draw = DrawSectionType.My_Effective
                EffectiveMyToolStripMenuItem.Checked = True
                picSelectMy.BackColor = Color.White

                Label3.BackColor = Color.White
                Label3.Font = New Font(CStr(sender.font.name), sender.font.size, FontStyle.Regular)
                Label3.Cursor = Cursors.Arrow

                PictureBox1.Visible = True
                paneDetails.Visible = False

            Case "mz"
                m_draw = DrawSectionType.Mz_Effective
                EffectiveMzToolStripMenuItem.Checked = True
                picSelectMz.BackColor = Color.White

                Label4.BackColor = Color.White
                Label4.Font = New Font(CStr(sender.font.name), sender.font.size, FontStyle.Regular)
                Label4.Cursor = Cursors.Arrow

                PictureBox1.Visible = True
                paneDetails.Visible = False

            Case "details"
                ' The boxes are filled before the pane is made visible.
                ShowDetails()
                SectionDetailsToolStripMenuItem.Checked = True
                picSelectDetails.BackColor = Color.White

                Label5.BackColor = Color.White
                Label5.Font = New Font(CStr(sender.font.name), sender.font.size, FontStyle.Regular)
                Label5.Cursor = Cursors.Arrow

                PictureBox1.Visible = False
                paneDetails.Visible = True
        End Select

        ' The repaint picks up the new m_draw setting.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Fills the details pane with the effective widths of the class 4 section, plate by plate, from
    ''' profile.Class4Properties.
    ''' </summary>
    Private Sub ShowDetails()
        ' The flange rows pass Nothing for be1 and a spare box for be2. Their beff box therefore
        ' shows ro × b, and the spare box shows be2. The N web row passes no beff box, so it fills
        ' only be1 and be2.
        With profile.Class4Properties
            ShowPlate(.N_Flange, txtNf_b, txtNf_t, txtNf_phi, txtNf_ksigma, txtNf_lambdap, txtNf_ro, txtNf_beff, Nothing, TextBox10)
            ShowPlate(.N_Flange2, txtNf2_b, txtNf2_t, txtNf2_phi, txtNf2_ksigma, txtNf2_lambdap, txtNf2_ro, txtNf2_beff)
            ShowPlate(.N_Web, txtNw_b, txtNw_t, txtNw_phi, txtNw_ksigma, txtNw_lambdap, txtNw_ro, Nothing, txtNw_be1, txtNw_be2)
            ShowPlate(.My_Flange, txtMyf_b, txtMyf_t, txtMyf_phi, txtMyf_ksigma, txtMyf_lambdap, txtMyf_ro, txtMyf_beff, Nothing, TextBox11)
            ShowPlate(.My_Web, txtMyw_b, txtMyw_t, txtMyw_phi, txtMyw_ksigma, txtMyw_lambdap, txtMyw_ro, txtMyw_bc, txtMyw_be1, txtMyw_be2)
            ShowPlate(.Mz_Flange, txtMzf_b, txtMzf_t, txtMzf_phi, txtMzf_ksigma, txtMzf_lambdap, txtMzf_ro, txtMzf_beff, Nothing, TextBox12)
            ShowPlate(.Mz_Web, TextBox4, TextBox5, TextBox6, TextBox8, TextBox7, TextBox9, TextBox1, TextBox3, TextBox2)
            ' Epsilon is taken from the N flange plate only.
            txtEpsilon.Text = Format(.N_Flange.epsilon, g_Fmt)
        End With
    End Sub

    ''' <summary>
    ''' One plate's row of boxes; an outstand (a row without be1) shows its effective width ro x b in beff, an internal plate its compressed
    ''' width bc and the parts be1 and be2.
    ''' </summary>
    Private Sub ShowPlate(p As clsSection.Class4Plate, b As TextBox, t As TextBox, phi As TextBox, ksigma As TextBox, lambdap As TextBox, ro As TextBox, beff As TextBox, Optional be1 As TextBox = Nothing, Optional be2 As TextBox = Nothing)
        b.Text = Format(p.b, g_Fmt)
        t.Text = Format(p.t, g_Fmt)
        phi.Text = Format(p.phi, g_Fmt)
        ksigma.Text = Format(p.kSigma, g_Fmt)
        lambdap.Text = Format(p.lambdap, g_Fmt)
        ro.Text = Format(p.ro, g_Fmt)
        ' IIf writes ro × b when no be1 box was given, and bc otherwise. With ro = 0.75 and b =
        ' 120 it writes 90. IIf evaluates both arguments, so p.bc and the product are both read
        ' either way.
        If beff IsNot Nothing Then beff.Text = Format(IIf(be1 Is Nothing, p.ro * p.b, p.bc), g_Fmt)
        If be1 IsNot Nothing Then be1.Text = Format(p.be1, g_Fmt)
        If be2 IsNot Nothing Then be2.Text = Format(p.be2, g_Fmt)
    End Sub

    Private Sub CopyPropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyPropertiesToolStripMenuItem.Click
        Copy2Clipboard(sender, e)
    End Sub

    Private Sub CopyImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyImageToolStripMenuItem.Click
        ' The bitmap takes PictureBox1's current size and is drawn fresh by Redraw, not copied
        ' from the screen. The Graphics is disposed before the bitmap goes to the clipboard.
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Using gr = Graphics.FromImage(bmp)
            Redraw(gr, bmp.Width, bmp.Height)
        End Using
        Clipboard.SetImage(bmp)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' The About window opens modally, so this form waits until it closes.
        About.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' The window closes, and a window opened again recalculates for the current profile.
    ''' </summary>
    Private Sub CrossSectionDetails_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        m_Activated = False
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            m_Panning = True
            ' Only the left button starts panning. The press point is stored shifted by the
            ' current offsets m_Cx and m_Cy, so it already includes the pan in effect when the
            ' drag began.
            m_PanningStartPoint = New Point(e.X + m_Cx, e.Y + m_Cy)
        End If
    End Sub

    ''' <summary>
    ''' The three tabs over the classification at 20 ºC, the classification in fire and the properties: the one clicked
    ''' brings its panel to the front and is marked white.
    ''' </summary>
    Private Sub lblTab_Click(sender As Object, e As EventArgs) Handles lblClass20.Click, lblClassFire.Click, lblProp.Click
        ' All three tabs go back to grey 224, 224, 224 before the clicked one, reached late bound
        ' through sender, turns white. A Tag outside the three cases changes only the colours.
        lblClass20.BackColor = Color.FromArgb(224, 224, 224)
        lblClassFire.BackColor = lblClass20.BackColor
        lblProp.BackColor = lblClass20.BackColor
        sender.BackColor = Color.White
        Select Case sender.Tag
            Case "class20"
                panelClassification20C.BringToFront()
            Case "classfire"
                panelClassificationFire.BringToFront()
            Case "properties"
                panelProperties.BringToFront()
        End Select
    End Sub

End Class
