' Builds the steel, profile and effective-section part of the report as RTF text, appended to the
' shared module string value. r_perfil writes the steel family and grade first, then the PROFILE
' heading with the designation and class. It then writes the geometry and calls r_properties, and
' for class 4 sections it adds the effective widths for axial load, y-bending and z-bending. It
' reads shared module state (profile, perfil, classe, isClass4, defMassividade, OtherProfile's
' radio buttons, Navigation.HasThermalOnly) and never resets value, so everything here is appended
' after whatever the caller already placed there. The call order fixes the printed order:
' r_classification runs before classe is tested, and r_properties sits between the geometry block
' and the effective-properties block.
Imports Microsoft.VisualBasic.Strings
Imports System.Drawing.Printing
Imports RichTextBoxPrintCtrl
Partial Module mdlReport


    ''' <summary>
    ''' Appends one fixed sequence of RTF paragraphs to value, picking text by steel type, profile
    ''' shape and section class. Numbers are joined with &amp;, so they take the current culture's
    ''' format; a Portuguese culture, for example, prints a decimal comma.
    ''' </summary>
    Sub r_perfil()
        ' When either option flag is set, the sub returns before writing anything, so value is
        ' left exactly as the caller passed it and neither r_classification nor r_properties is
        ' called from here.
        If opção7_1 Or opção8_1 Then
            Exit Sub
        End If
        ' perfil is later compared with this returned string to recognise a user-defined profile.
        ' A custom profile only matches when perfil holds exactly the same text T.T returns for
        ' "Other".
        Dim steelKind = T.T("Other")
        ' Starts empty and stays empty if ActualTipoAco is not 1 to 4. A stainless line would then
        ' read "Stainless Steel , Grade 1.4301 (...)", with nothing before the comma.
        Dim grade = ""

        value = value & T.T("\par\par {\b\ul STEEL}")

        ' Anything that is not the Carbono enum value goes down the stainless path, including a
        ' type value outside 1 to 4, which only leaves grade empty.
        If profile.ActualTipoAco <> clsSection.enumTiposAco.Carbono Then
            ' The cases compare ActualTipoAco with plain integers, not with enum names, so they
            ' depend on the enum's underlying numbers 1 to 4 keeping these meanings.
            Select Case profile.ActualTipoAco
                Case 1
                    grade = "Cold rolled strip"
                Case 2
                    grade = "Hot rolled strip"
                Case 3
                    grade = "Hot rolled plate"
                Case 4
                    grade = "Bars, rods and sections"
            End Select

            Dim linhas As Integer

            If (profile.Type <> clsSection.ProfileType.I And profile.Type <> clsSection.ProfileType.Iass) Then
                linhas = 18
            Else
                linhas = 16
            End If

            ' A full run prints the grade and the Young modulus. A thermal-only run prints just
            ' the family, in the Else below.
            If Not Navigation.HasThermalOnly Then
                ' There is no Case Else here. A selected_steel outside these five strings appends
                ' no grade line at all, and the Young modulus line is still written.
                Select Case profile.selected_steel
                    Case "Grade 1.4301"
                        ' Example: grade "Hot rolled plate" and fy20 of 230 give "\par\par
                        ' Stainless Steel Hot rolled plate, Grade 1.4301 (230 MPa)".
                        value = value & "\par\par Stainless Steel " & grade & ", Grade 1.4301 (" & profile.fy20 & " MPa)"
                    Case "Grade 1.4401/1.4404"
                        ' The key to match has no spaces around the slash, while the printed text
                        ' has spaces, so editing one side does not change the other.
                        value = value & "\par\par Stainless Steel " & grade & ", Grade 1.4401 / 1.4404 (" & profile.fy20 & " MPa)"
                    Case "Grade 1.4571"
                        value = value & "\par\par Stainless Steel " & grade & ", Grade 1.4571 (" & profile.fy20 & " MPa)"
                    Case "Grade 1.4003"
                        value = value & "\par\par Stainless Steel " & grade & ", Grade 1.4003 (" & profile.fy20 & " MPa)"
                    Case "Grade 1.4462"
                        value = value & "\par\par Stainless Steel " & grade & ", Grade 1.4462 (" & profile.fy20 & " MPa)"
                End Select
                ' E is multiplied by 0.001 and labelled GPa, with no rounding. An E of 200000
                ' shows as about 200, and any floating-point residue from the product is printed
                ' as it is.
                value = value & "\par\par Young modulus: " & profile.E * 0.001 & " GPa"
            Else
                value = value & "\par\par Stainless Steel"
            End If
        Else
            ' As in the stainless branch, thermal-only runs print just the steel family, with no
            ' grade or Young modulus lines.
            If Navigation.HasThermalOnly Then
                value = value & "\par\par Carbon Steel"
            Else
            ' In the carbon path, grade holds the "Carbon steel, " prefix instead of a product
            ' form. Every line below starts with it, including the "Other (" fallback.
            grade = T.T("Carbon steel, ")
            ' VB's And binds tighter than Or, so this reads as CHS, RHS or SHS, or (custom profile
            ' with RadioButton3), or (custom profile with RadioButton2). And and Or do not
            ' short-circuit, so both radio buttons are read on every call.
            If perfil = "CHS" Or perfil = "RHS" Or perfil = "SHS" Or (perfil = steelKind And OtherProfile.RadioButton3.Checked Or perfil = steelKind And OtherProfile.RadioButton2.Checked) Then
                ' The hollow-section list matches only the exact strings with their standard in
                ' brackets. A plain "S355" chosen for a hollow profile falls through to Case Else.
                Select Case profile.selected_steel
                    Case "S235 H (EN 10210-1)"
                        value = value & "\par\par " & grade & "S235 H (EN 10210-1)"
                    Case "S275 H (EN 10210-1)"
                        value = value & "\par\par " & grade & "S275 H (EN 10210-1)"
                    Case "S355 H (EN 10210-1)"
                        value = value & "\par\par " & grade & "S355 H (EN 10210-1)"
                    Case "S275 NH/NLH (EN 10210-1)"
                        value = value & "\par\par " & grade & "S275 NH/NLH (EN 10210-1)"
                    Case "S355 NH/NLH (EN 10210-1)"
                        value = value & "\par\par " & grade & "S355 NH/NLH (EN 10210-1)"
                    Case "S420 NH/NLH (EN 10210-1)"
                        value = value & "\par\par " & grade & "S420 NH/NLH (EN 10210-1)"
                    Case "S460 NH/NLH (EN 10210-1)"
                        value = value & "\par\par " & grade & "S460 NH/NLH (EN 10210-1)"
                    Case "S235 H (EN 10219-1)"
                        value = value & "\par\par " & grade & "S235 H (EN 10219-1)"
                    Case "S275 H (EN 10219-1)"
                        value = value & "\par\par " & grade & "S275 H (EN 10219-1)"
                    Case "S355 H (EN 10219-1)"
                        value = value & "\par\par " & grade & "S355 H (EN 10219-1)"
                    Case "S275 NH/NLH (EN 10219-1)"
                        value = value & "\par\par " & grade & "S275 NH/NLH (EN 10219-1)"
                    Case "S355 NH/NLH (EN 10219-1)"
                        value = value & "\par\par " & grade & "S355 NH/NLH (EN 10219-1)"
                    Case "S460 NH/NLH (EN 10219-1)"
                        value = value & "\par\par " & grade & "S460 NH/NLH (EN 10219-1)"
                    Case "S275 MH/MLH (EN 10219-1)"
                        value = value & "\par\par " & grade & "S275 MH/MLH (EN 10219-1)"
                    Case "S355 MH/MLH (EN 10219-1)"
                        value = value & "\par\par " & grade & "S355 MH/MLH (EN 10219-1)"
                    Case "S420 MH/MLH (EN 10219-1)"
                        value = value & "\par\par " & grade & "S420 MH/MLH (EN 10219-1)"
                    Case "S460 MH/MLH (EN 10219-1)"
                        value = value & "\par\par " & grade & "S460 MH/MLH (EN 10219-1)"
                    ' Any unmatched grade prints "Other (" followed by fy20 and " MPa)". With fy20
                    ' of 300, for example, the line ends "Other (300 MPa)", so custom yield
                    ' strengths still reach the report.
                    Case Else
                        value = value & "\par\par " & grade & T.T("Other (") & profile.fy20 & " MPa)"
                End Select
            Else
                ' Used for every carbon profile the hollow test above rejects, such as I, L, or a
                ' custom profile whose RadioButton3 and RadioButton2 are both unchecked.
                Select Case profile.selected_steel
                    Case "S235"
                        value = value & "\par\par " & grade & "S235"
                    Case "S275"
                        value = value & "\par\par " & grade & "S275"
                    Case "S355"
                        value = value & "\par\par " & grade & "S355"
                    Case "S450"
                        value = value & "\par\par " & grade & "S450"
                    Case "S275 N/NL"
                        value = value & "\par\par " & grade & "S275 N/NL"
                    Case "S355 N/NL"
                        value = value & "\par\par " & grade & "S355 N/NL"
                    Case "S420 N/NL"
                        value = value & "\par\par " & grade & "S420 N/NL"
                    Case "S460 N/NL"
                        value = value & "\par\par " & grade & "S460 N/NL"
                    Case "S275 M/ML"
                        value = value & "\par\par " & grade & "S275 M/ML"
                    Case "S355 M/ML"
                        value = value & "\par\par " & grade & "S355 M/ML"
                    Case "S420 M/ML"
                        value = value & "\par\par " & grade & "S420 M/ML"
                    Case "S460 M/ML"
                        value = value & "\par\par " & grade & "S460 M/ML"
                    Case "S235 W"
                        value = value & "\par\par " & grade & "S235 W"
                    Case "S355 W"
                        value = value & "\par\par " & grade & "S355 W"
                    Case "S460 Q/QL/QL1"
                        value = value & "\par\par " & grade & "S460 Q/QL/QL1"
                    ' The same fallback as the hollow list, so an unrecognised name is shown as
                    ' "Other" with its fy20 value, not as its own name.
                    Case Else
                        value = value & "\par\par " & grade & T.T("Other (") & profile.fy20 & " MPa)"
                End Select
            End If
            ' Written once after either grade list, so each non-thermal carbon report gets exactly
            ' one modulus line, whichever grade branch was taken.
            value = value & "\par\par Young modulus: " & profile.E * 0.001 & " GPa"
            End If

        End If

        'section
        value = value & T.T("\par\par {\b\ul PROFILE}")

        ' Runs after the PROFILE heading and before the designation line, and before classe is
        ' tested below. Anything r_classification appends to value lands between those two.
        Call r_classification()

        ' Opens a bold RTF group that stays open through the optional class text. The closing
        ' brace comes at the "}\par" append, so the designation and the class are both bold.
        value = value & "\par\par {\b " & profile.Designation

        ' An empty classe leaves out the whole bracket. Otherwise classe "3" gives " (Class 3)".
        If classe <> "" Then
            value = value & " (Class"
            ' Adding "e" turns "Class" into "Classe" for the pt setting. Any other language keeps
            ' "Class".
            If My.Settings.UserLanguagePreference = "pt" Then
                value = value & "e"
            End If
            value = value & " " & classe & ")"
        End If

        ' Closes the bold group opened with the designation. Without this brace, the rest of value
        ' would stay bold.
        value = value & "}\par"

        ' When defMassividade is True, the whole Geometry block is skipped and the sub goes
        ' straight to r_properties.
        If Not defMassividade Then
            value = value & T.T("\par {\b Geometry}")

            ' The first matching branch wins, and each test accepts either the perfil text or
            ' profile.Type. A CHS therefore prints d and t and never reaches the solid branches
            ' below.
            If (perfil = "CHS" Or perfil = steelKind And OtherProfile.RadioButton3.Checked) Or profile.Type = clsSection.ProfileType.CHS Then
                value = value & "\par d = " & profile.h & " mm"
                value = value & "\par t = " & profile.tw & " mm"
            ElseIf (perfil = steelKind And OtherProfile.RadioButton5.Checked) Or profile.Type = clsSection.ProfileType.CHS_solid Then
                ' A solid round section prints only the diameter from profile.h, with no
                ' thickness.
                value = value & "\par d = " & profile.h & " mm"
            ElseIf (perfil = steelKind And OtherProfile.RadioButton4.Checked) Or profile.Type = clsSection.ProfileType.RHS_or_SHS_solid Then 'RHS_or_SHS_solid  
                ' A solid rectangular section prints h and b only. A custom profile reaches this
                ' branch through RadioButton4.
                value = value & "\par h = " & profile.h & " mm"
                value = value & "\par b = " & profile.b & " mm"
            ElseIf (perfil = "SHS" Or perfil = "RHS" Or perfil = steelKind And OtherProfile.RadioButton2.Checked) Or profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                ' Hollow rectangular and square sections print h, b and the wall thickness taken
                ' from profile.tw.
                value = value & "\par h = " & profile.h & " mm"
                value = value & "\par b = " & profile.b & " mm"
                value = value & "\par t = " & profile.tw & " mm"
                ' r is printed only when perfil is neither "SHS" nor "RHS", so it appears for
                ' custom hollow profiles and for sections matched by profile.Type alone.
                If perfil <> "SHS" And perfil <> "RHS" Then
                    value = value & "\par r = " & profile.r & " mm"
                End If
            ElseIf perfil = "L" Or profile.Type = clsSection.ProfileType.L Then
                ' Angles print both thicknesses as subscripted tw and tf. Both are always printed,
                ' even if they hold the same value.
                value = value & "\par h = " & profile.h & " mm"
                value = value & "\par b = " & profile.b & " mm"
                value = value & "\par t\dn3\fs15 w\up0\fs18  = " & profile.tw & " mm"
                value = value & "\par t\dn3\fs15 f\up0\fs18  = " & profile.tf & " mm"
            ElseIf profile.Type = clsSection.ProfileType.Iass Then
                ' The Iass branch uses separate widths b1 and b2 and flange thicknesses t1 and t2,
                ' because its two flanges can differ.
                value = value & "\par h = " & profile.h & " mm"
                value = value & "\par b\dn3\fs15 1\up0\fs18 = " & profile.b1 & " mm"
                value = value & "\par b\dn3\fs15 2\up0\fs18 = " & profile.b2 & " mm"
                value = value & "\par t\dn3\fs15 w\up0\fs18  = " & profile.tw & " mm"
                value = value & "\par t\dn3\fs15 1\up0\fs18  = " & profile.t1 & " mm"
                value = value & "\par t\dn3\fs15 2\up0\fs18  = " & profile.t2 & " mm"
                ' Both labels print profile.r. Rolled sections call it r and other fabrications
                ' call it a, but the value is the same.
                If profile.Fabrication = clsSection.ProfileFabrication.Rolled Then
                    value = value & "\par r = " & profile.r & " mm"
                Else
                    value = value & "\par a = " & profile.r & " mm"
                End If
            Else
                ' The fallback covers every other profile type with the I-style set h, b, tw and
                ' tf.
                value = value & "\par h = " & profile.h & " mm"
                value = value & "\par b = " & profile.b & " mm"
                value = value & "\par t\dn3\fs15 w\up0\fs18  = " & profile.tw & " mm"
                value = value & "\par t\dn3\fs15 f\up0\fs18  = " & profile.tf & " mm"
                ' The same label rule as for Iass: r when Rolled, otherwise a, both read from
                ' profile.r.
                If profile.Fabrication = clsSection.ProfileFabrication.Rolled Then
                    value = value & "\par r = " & profile.r & " mm"
                Else
                    value = value & "\par a = " & profile.r & " mm"
                End If
            End If
        End If

        ' Called after the geometry and before the effective block, so its output sits between
        ' them whether or not defMassividade skipped the geometry.
        Call r_properties()

        If isClass4 Then
            value = value & T.T("\par\par {\b Effective Properties}")

            ' Iass reports the two flanges separately (N_Flange1 and N_Flange2) and prints upper
            ' and lower effective moduli. The other layouts use a single N_Flange.
            If profile.Type = clsSection.ProfileType.Iass Then
                ' The line labelled A_eff prints profile.A, rounded to a whole mm². Math.Round
                ' rounds halves to even, so 2.25 rounded to one place gives 2.2.
                value = value & "\par A\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.A, 0) & " mm²"

                ' The shift is the gross centroid minus the effective one. For example, zgg 150
                ' and zgg_eff 147.5 give 2.5 mm, which the text describes as positive downward.
                value = value & "\par e\dn3\fs15 N,y\up0\fs18  = " & Math.Round(profile.zgg - profile.Class4Properties.zgg_eff, 2) & T.T(" mm (shift of the centroid of the effective area ") & "A\dn3\fs15 eff\up0\fs18 " & T.T(" relative to the centre of gravity of the gross cross section. (+) positive downward and (-) negative upward ).")

                value = value & "\par I\dn3\fs15 eff,y\up0\fs18  = " & Math.Round(profile.Class4Properties.IyEff, 0) & " mm\fs12\up5 4\fs18\dn0"
                value = value & "\par W\dn3\fs15 eff,y,sup\up0\fs18  = " & Math.Round(profile.Class4Properties.WyEff_sup, 0) & " mm³"
                value = value & "\par W\dn3\fs15 eff,y,inf\up0\fs18  = " & Math.Round(profile.Class4Properties.WyEff_inf, 0) & " mm³"
                ' The W_eff,y,min line reads profile.Wy, not one of the two Class4Properties
                ' moduli printed just above.
                value = value & "\par W\dn3\fs15 eff,y,min\up0\fs18  = " & Math.Round(profile.Wy, 0) & " mm³"
                ' The area block lists width, thickness, stress ratio, buckling factor,
                ' slenderness and reduction factor for each plate, then the effective width.
                value = value & T.T("\par\par {\b For Effective Area - A\dn3\fs15 eff\up0\fs18}")
                value = value & T.T("\par {\ul Upper Flange:}")
                ' The upper flange's c and t come from the b1 and t1 fields of N_Flange1. The
                ' lower flange below uses the b2 and t2 fields of N_Flange2.
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.N_Flange1.b1, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Flange1.t1, 1) & " mm"
                ' \f1 switches to font 1 for the single symbol letter and \f0 switches back.
                ' Changing the font table would change which glyphs these letters show.
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Flange1.phi1, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange1.kSigma1, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange1.lambdap1, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Flange1.ro1, 2)
                ' The effective width is worked out here as ro1 times b1, not read from a field.
                ' For example, ro1 0.85 and b1 120 give 102.0 mm.
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange1.ro1 * profile.Class4Properties.N_Flange1.b1, 1) & " mm"
                ' The total effective width is read directly from b1total, so it is not recomputed
                ' from the line above.
                value = value & "\par b\dn3\fs15 eff,total\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange1.b1total, 1) & " mm"
                ' Same layout as the upper flange, but every value comes from N_Flange2 with its
                ' numbered fields b2, t2, phi2, kSigma2, lambdap2, ro2 and b2total.
                value = value & T.T("\par {\ul Lower Flange:}")
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.N_Flange2.b2, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Flange2.t2, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Flange2.phi2, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange2.kSigma2, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange2.lambdap2, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Flange2.ro2, 2)
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange2.ro2 * profile.Class4Properties.N_Flange2.b2, 1) & " mm"
                value = value & "\par b\dn3\fs15 eff,total\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange2.b2total, 1) & " mm"

                ' The web's effective width is split into be1 and be2, each rounded to 0.1 mm,
                ' with totals read from their own fields.
                value = value & T.T("\par {\ul Web:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.N_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Web.ro, 2)
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be2, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1,total\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be1total, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2,total\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be2total, 1) & " mm"

                ' The y-bending block uses My_Flange and My_Web. Only one flange is listed for it,
                ' under Upper Flange.
                value = value & T.T("\par\par {\b For Effective Section Modulus - W\dn3\fs15 eff,y\up0\fs18}")
                value = value & T.T("\par {\ul Upper Flange:}")
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.My_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Flange.ro, 2)
                ' Worked the same way as the area block: ro times b. For example, ro 0.7 and b 100
                ' give 70.0 mm.
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.ro * profile.Class4Properties.My_Flange.b, 1) & " mm"
                value = value & "\par b\dn3\fs15 eff,total\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.b1total, 1) & " mm"
                value = value & T.T("\par {\ul Web:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.My_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Web.ro, 2)
                ' bc is printed before be1 and be2, and all three are read directly from My_Web.
                value = value & "\par b\dn3\fs15 c\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.bc, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be2, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1,total\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be1total, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2,total\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be2total, 1) & " mm"
            ElseIf profile.Type = clsSection.ProfileType.I Then
                value = value & "\par A\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.A, 0) & " mm²"
                value = value & "\par I\dn3\fs15 eff,y\up0\fs18  = " & Math.Round(profile.Class4Properties.IyEff, 0) & " mm\fs12\up5 4\fs18\dn0"
                ' Like the Iass branch, the W_eff line shows profile.Wy rounded to a whole mm³.
                value = value & "\par W\dn3\fs15 eff,y\up0\fs18  = " & Math.Round(profile.Wy, 0) & " mm³"
                value = value & "\par I\dn3\fs15 eff,z\up0\fs18  = " & Math.Round(profile.Class4Properties.IzEff, 0) & " mm\fs12\up5 4\fs18\dn0"
                value = value & "\par W\dn3\fs15 eff,z\up0\fs18  = " & Math.Round(profile.Wz, 0) & " mm³"

                value = value & T.T("\par\par {\b For Effective Area - A\dn3\fs15 eff\up0\fs18}")
                value = value & T.T("\par {\ul Flanges:}")
                ' Both flanges share the single N_Flange entry, so one set of values is printed
                ' under Flanges.
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.N_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Flange.ro, 2)
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.ro * profile.Class4Properties.N_Flange.b, 1) & " mm"
                ' The total comes from b1total, the same field name the Iass upper flange uses.
                value = value & "\par b\dn3\fs15 eff,total\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.b1total, 1) & " mm"

                value = value & T.T("\par {\ul Web:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.N_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Web.ro, 2)
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be2, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1,total\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be1total, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2,total\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be2total, 1) & " mm"

                ' The y-bending part repeats the Iass layout, with Upper Flange and Web from
                ' My_Flange and My_Web.
                value = value & T.T("\par\par {\b For Effective Section Modulus - W\dn3\fs15 eff,y\up0\fs18}")
                value = value & T.T("\par {\ul Upper Flange:}")
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.My_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Flange.ro, 2)
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.ro * profile.Class4Properties.My_Flange.b, 1) & " mm"
                value = value & "\par b\dn3\fs15 eff,total\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.b1total, 1) & " mm"

                value = value & T.T("\par {\ul Web:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.My_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Web.ro, 2)
                value = value & "\par b\dn3\fs15 c\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.bc, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be2, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1,total\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be1total, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2,total\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be2total, 1) & " mm"

                ' The z-bending part lists only the flanges, because Mz_Flange is the only Mz
                ' entry read in this branch.
                value = value & T.T("\par\par {\b For Effective Flexural Modulus - W\dn3\fs15 eff,z\up0\fs18}")
                value = value & T.T("\par {\ul Flanges:}")
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.Mz_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.Mz_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.Mz_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.Mz_Flange.ro, 2)
                ' ro times b again. For example, ro 0.9 and b 80 give 72.0 mm.
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.ro * profile.Class4Properties.Mz_Flange.b, 1) & " mm"
                value = value & "\par b\dn3\fs15 eff,total\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.b1total, 1) & " mm"

            ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                value = value & "\par A\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.A, 0) & " mm²"
                value = value & "\par I\dn3\fs15 eff,y\up0\fs18  = " & Math.Round(profile.Class4Properties.IyEff, 0) & " mm\fs12\up5 4\fs18\dn0"
                value = value & "\par W\dn3\fs15 eff,y\up0\fs18  = " & Math.Round(profile.Wy, 0) & " mm³"
                value = value & "\par I\dn3\fs15 eff,z\up0\fs18  = " & Math.Round(profile.Class4Properties.IzEff, 0) & " mm\fs12\up5 4\fs18\dn0"
                value = value & "\par W\dn3\fs15 eff,z\up0\fs18  = " & Math.Round(profile.Wz, 0) & " mm³"

                value = value & T.T("\par\par {\b For Effective Area - A\dn3\fs15 eff\up0\fs18}")
                value = value & T.T("\par {\ul Flanges:}")
                ' RHS flanges are labelled b, not c, and have no printed effective total. Their
                ' two halves are derived below.
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.N_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Flange.ro, 2)
                ' be1 and be2 are both half of ro times b, so they are always equal. For example,
                ' ro 0.8 and b 200 give 80.0 mm each.
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(0.5 * profile.Class4Properties.N_Flange.ro * profile.Class4Properties.N_Flange.b, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(0.5 * profile.Class4Properties.N_Flange.ro * profile.Class4Properties.N_Flange.b, 1) & " mm"

                ' Webs print be1 and be2 read from N_Web rather than split evenly like the
                ' flanges, so the two can differ.
                value = value & T.T("\par {\ul Webs:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.N_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Web.ro, 2)
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be2, 1) & " mm"

                ' Same pattern for y-bending: flanges split evenly by ro times b divided by 2, and
                ' webs from their fields, with bc added.
                value = value & T.T("\par\par {\b For Effective Section Modulus - W\dn3\fs15 eff,y\up0\fs18}")
                value = value & T.T("\par {\ul Flanges:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.My_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Flange.ro, 2)
                ' For example, My_Flange ro 0.75 and b 160 give 60.0 mm for each half.
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(0.5 * profile.Class4Properties.My_Flange.ro * profile.Class4Properties.My_Flange.b, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(0.5 * profile.Class4Properties.My_Flange.ro * profile.Class4Properties.My_Flange.b, 1) & " mm"

                value = value & T.T("\par {\ul Webs:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.My_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Web.ro, 2)
                value = value & "\par b\dn3\fs15 c\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.bc, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be2, 1) & " mm"

                ' Under the z-axis heading, the Web: block prints Mz_Flange values and the Flange:
                ' block after it prints Mz_Web values. The labels are the opposite of the field
                ' names.
                value = value & T.T("\par\par {\b For Effective Flexural Modulus - W\dn3\fs15 eff,z\up0\fs18}")
                value = value & T.T("\par {\ul Web:}")
                ' This block follows the even split rule of the RHS flanges: be1 and be2 below are
                ' each half of ro times b.
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.Mz_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.Mz_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.Mz_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.Mz_Flange.ro, 2)
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(0.5 * profile.Class4Properties.Mz_Flange.ro * profile.Class4Properties.Mz_Flange.b, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(0.5 * profile.Class4Properties.Mz_Flange.ro * profile.Class4Properties.Mz_Flange.b, 1) & " mm"

                ' Prints Mz_Web with bc, be1 and be2 read directly from it, following the web
                ' layout used above.
                value = value & T.T("\par {\ul Flange:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.Mz_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.Mz_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.Mz_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.Mz_Web.ro, 2)
                value = value & "\par b\dn3\fs15 c\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Web.bc, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Web.be2, 1) & " mm"

            Else
                value = value & "\par A\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.A, 0) & " mm²"
                value = value & "\par I\dn3\fs15 eff,y\up0\fs18  = " & Math.Round(profile.Class4Properties.IyEff, 0) & " mm\fs12\up5 4\fs18\dn0"
                value = value & "\par W\dn3\fs15 eff,y\up0\fs18  = " & Math.Round(profile.Wy, 0) & " mm³"
                value = value & "\par I\dn3\fs15 eff,z\up0\fs18  = " & Math.Round(profile.Class4Properties.IzEff, 0) & " mm\fs12\up5 4\fs18\dn0"
                value = value & "\par W\dn3\fs15 eff,z\up0\fs18  = " & Math.Round(profile.Wz, 0) & " mm³"

                value = value & T.T("\par\par {\b For Effective Area - A\dn3\fs15 eff\up0\fs18}")
                value = value & T.T("\par {\ul Flanges:}")
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.N_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Flange.ro, 2)
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Flange.ro * profile.Class4Properties.N_Flange.b, 1) & " mm"
                value = value & T.T("\par {\ul Web:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.N_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.N_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.N_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.N_Web.ro, 2)
                ' Only be1 and be2 are printed for the web here, with no e1,total or e2,total
                ' lines.
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.N_Web.be2, 1) & " mm"

                value = value & T.T("\par\par {\b For Effective Section Modulus - W\dn3\fs15 eff,y\up0\fs18}")
                value = value & T.T("\par {\ul Upper Flange:}")
                value = value & "\par c  = " & Math.Round(profile.Class4Properties.My_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Flange.ro, 2)
                ' For example, My_Flange ro 0.6 and b 90 give 54.0 mm. There is no total line
                ' after it.
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Flange.ro * profile.Class4Properties.My_Flange.b, 1) & " mm"

                value = value & T.T("\par {\ul Web:}")
                value = value & "\par b  = " & Math.Round(profile.Class4Properties.My_Web.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.My_Web.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.My_Web.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.My_Web.ro, 2)
                value = value & "\par b\dn3\fs15 c\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.bc, 1) & " mm"
                value = value & "\par b\dn3\fs15 e1\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be1, 1) & " mm"
                value = value & "\par b\dn3\fs15 e2\up0\fs18  = " & Math.Round(profile.Class4Properties.My_Web.be2, 1) & " mm"

                ' The z-bending part of this fallback lists the flanges only, from Mz_Flange.
                value = value & T.T("\par\par {\b For Effective Flexural Modulus - W\dn3\fs15 eff,z\up0\fs18}")

                value = value & T.T("\par {\ul Flanges:}")

                value = value & "\par c  = " & Math.Round(profile.Class4Properties.Mz_Flange.b, 1) & " mm"
                value = value & "\par t  = " & Math.Round(profile.Class4Properties.Mz_Flange.t, 1) & " mm"
                value = value & "\par\f1 y\f0  = " & Math.Round(profile.Class4Properties.Mz_Flange.phi, 2)
                value = value & "\par k\dn3\f1\fs15 s\f0\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.kSigma, 2)
                value = value & "\par\f1 l\dn3\f0\fs15 p\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.lambdap, 2)
                value = value & "\par\f1 r\f0  = " & Math.Round(profile.Class4Properties.Mz_Flange.ro, 2)
                ' The last line the sub appends. For example, ro 0.95 and b 50 give 47.5 mm, and
                ' value then ends with this paragraph for the caller to continue.
                value = value & "\par b\dn3\fs15 eff\up0\fs18  = " & Math.Round(profile.Class4Properties.Mz_Flange.ro * profile.Class4Properties.Mz_Flange.b, 1) & " mm"

            End If
        End If
    End Sub

End Module
