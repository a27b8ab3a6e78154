' Rebuilds the form's read-only property readouts and switches the display between gross and
' effective section views. ShowProperties empties panelProperties and refills it through
' AddInfoLabel1 with geometry, area, shear-area, inertia and modulus rows chosen by profile type
' and by whether classe is 4. It then enables or hides the effective-section selectors and menu
' items, falls back to the gross view when effective data no longer applies, and calls
' ShowDetails. The AddInfoLabel2 overloads update rows in panelClassification20C by control name
' or, when none exists, append a new one at m_AddInfoLabel2Y and advance it by
' m_AddInfoLabel2Spacing. AddInfoLabel builds each caption, value and units triple, and
' DisposePanelControls frees a panel's controls and their own fonts.
Partial Public Class CrossSectionDetails
    Inherits System.Windows.Forms.Form

#Region "Variables"
#Region "Local"
    'Variable to know what type of section to draw

    ' Designer positions of Label5 and picSelectDetails, saved before the Iass layout moves them.
    Private m_DetailsPositionSaved As Boolean = False
    ''' <summary>
    ''' Captured only on the first ShowProperties call, while the flag is still False, so they keep
    ''' the designer values even after the Iass branch shifts the controls.
    ''' </summary>
    Private m_Label5Left As Integer
    Private m_picSelectDetailsLeft As Integer



#End Region


#End Region

#Region "Methods"
    ''' <summary>
    ''' Add info label
    ''' </summary>
    ''' <param name="Name"></param>
    ''' <param name="caption"></param>
    ''' <param name="txt"></param>
    ''' <param name="units"></param>
    ''' <param name="isVisible"></param>
    ''' <remarks></remarks>
    Private Sub AddInfoLabel2(ByVal Name As String, ByVal caption As String, ByVal txt As String, Optional ByVal units As String = "", Optional ByVal isVisible As Boolean = True)

        ' Set only when a TextBox named exactly Name already exists; in that case no new row is
        ' created.
        Dim pos As Boolean

        For Each ctrl As Windows.Forms.Control In Me.panelClassification20C.Controls
            If TypeOf ctrl Is Windows.Forms.TextBox Then
                If ctrl.Name = Name Then
                    ctrl.Text = txt
                    ctrl.Visible = isVisible
                    pos = True
                End If
            ElseIf TypeOf ctrl Is ccLabelUserControl.ccLabel Then
                ' Matches both the caption (Name_cclbl) and units (Name_lbl) labels made by
                ' AddInfoLabel, so the whole row is shown or hidden together; their texts keep
                ' whatever was set when the row was first created.
                If ctrl.Name = Name & "_cclbl" Or ctrl.Name = Name & "_lbl" Then
                    ctrl.Visible = isVisible
                End If
            ElseIf TypeOf ctrl Is Windows.Forms.Label Then
                If ctrl.Name = Name & "_lbl" Then
                    ctrl.Visible = isVisible
                End If
            End If
        Next

        ' Only a missing value box causes a new row: it is placed with x 90, so the caption ends
        ' at 90 and the box starts at 95, and DoFormat False leaves txt unformatted.
        If pos Then
        Else
            'Put a new info label here...

            AddInfoLabel(Me.panelClassification20C, Name, caption, txt, units, 90, m_AddInfoLabel2Y, False, isVisible)
            ' Only newly created rows advance the cursor; rows found by name keep their position.
            m_AddInfoLabel2Y += m_AddInfoLabel2Spacing
        End If
    End Sub

    ''' <summary>
    ''' Heading overload: it looks only for a ccLabel named exactly Name, which cannot collide with
    ''' row captions because those carry the _cclbl suffix; Exit Sub stops at the first match.
    ''' </summary>
    Private Sub AddInfoLabel2(ByVal Name As String, ByVal txt As String, Optional ByVal isVisible As Boolean = True)

        For Each ctrl As Windows.Forms.Control In Me.panelClassification20C.Controls
            If TypeOf ctrl Is ccLabelUserControl.ccLabel Then
                If ctrl.Name = Name Then
                    ctrl.Text = txt
                    ctrl.Visible = isVisible
                    Exit Sub
                End If
            End If
        Next

        'Put a new Label here
        Dim lbl As ccLabelUserControl.ccLabel
        Dim y As Integer
        lbl = New Fidesc4.ccLabelUserControl.ccLabel
        y = m_AddInfoLabel2Y

        lbl.AutoSize = True
        ' Builds a bold font from the label's current font name and size.
        lbl.Font = New Font(lbl.Font.Name, lbl.Font.Size, Drawing.FontStyle.Bold)
        lbl.Text = txt
        ' Centred horizontally using the width the label reports after its text is set, and
        ' vertically within an 18-pixel band; with a panel width of 200, a label width of 60 and a
        ' height of 14, x = 70 and y = m_AddInfoLabel2Y + 2. Fractional results are rounded to
        ' Integer.
        lbl.Location = New Point((panelClassification20C.Width - lbl.Width) / 2, y + (18 - lbl.Height) / 2)
        lbl.Name = Name
        lbl.Visible = isVisible

        ' A heading takes one row slot, the same as a data row.
        m_AddInfoLabel2Y += m_AddInfoLabel2Spacing

        panelClassification20C.Controls.Add(lbl)
    End Sub

    ''' <summary>
    ''' Creates one row as three controls: a caption whose right edge is at x, a 60-pixel read-only
    ''' value box starting at x + 5, and a units label after the box. Their names (Name_cclbl, Name,
    ''' Name_lbl) are what AddInfoLabel2 later searches for.
    ''' </summary>
    Private Sub AddInfoLabel(ByVal c As Panel, ByVal Name As String, ByVal caption As String, ByVal txt As String, ByVal units As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal DoFormat As Boolean = True, Optional ByVal isVisible As Boolean = True)
        Dim lbl As ccLabelUserControl.ccLabel
        Dim txtBx As TextBox
        Dim lblUnits As ccLabelUserControl.ccLabel

        lbl = New Fidesc4.ccLabelUserControl.ccLabel
        txtBx = New TextBox
        lblUnits = New ccLabelUserControl.ccLabel


        lbl.AutoSize = True
        lbl.Text = caption
        ' Subtracting the label width right-aligns the caption at x; (18 - height) / 2 centres it
        ' vertically in the 18-pixel row.
        lbl.Location = New Point(x - lbl.Width, y + (18 - lbl.Height) / 2)
        lbl.Name = Name & "_cclbl"


        txtBx.Name = Name
        ' The units label's position depends on this width: with x = 90 the box spans 95 to 155
        ' and the units start at 160.
        txtBx.Size = New Size(60, 18)
        txtBx.BorderStyle = BorderStyle.None
        txtBx.Cursor = Cursors.Arrow

        ' Reformatting happens only for numeric text that contains the current decimal separator
        ' or a dot and only when DoFormat is True. For example "12.3456" goes through Format(CDbl,
        ' g_Fmt), while "250" or any text with DoFormat False is shown as given.
        If IsNumeric(txt) Then
            If (txt.Contains(DecimalSeparator) Or txt.Contains(".")) And DoFormat Then
                txtBx.Text = Format(CDbl(txt), g_Fmt)
            Else
                txtBx.Text = txt
            End If
        Else
            txtBx.Text = txt
        End If

        ' The box is for display only: it is read-only, borderless and shows the arrow cursor.
        txtBx.ReadOnly = True
        txtBx.BackColor = Color.White
        txtBx.TextAlign = HorizontalAlignment.Center
        txtBx.Location = New Point(x + 5, y + 2)

        ' This font is given to the box itself, so DisposePanelControls treats it as the control's
        ' own font and disposes it.
        txtBx.Font = New Font("Microsoft Sans Serif", 6.75)
        lblUnits.AutoSize = True
        lblUnits.Text = units
        lblUnits.Location = New Point(x + 10 + txtBx.Width, y + (18 - lblUnits.Height) / 2)
        lblUnits.Name = Name & "_lbl"


        ' All three controls take the same visibility so the row appears or disappears as a unit.
        lbl.Visible = isVisible
        lblUnits.Visible = isVisible
        txtBx.Visible = isVisible


        c.Controls.Add(lbl)
        c.Controls.Add(txtBx)
        c.Controls.Add(lblUnits)

    End Sub

    ''' <summary>
    ''' Disposes every control held by the given panel, which also removes it from the panel, and
    ''' the font a control was given of its own.
    ''' </summary>
    Private Sub DisposePanelControls(ByVal c As Panel)
        ' Iterates backwards because disposing a control removes it from the collection; a forward
        ' loop would shift indexes and skip controls. The font is read before Dispose, and a
        ' control using the panel's own font instance is skipped so the shared panel font stays
        ' alive.
        For i As Integer = c.Controls.Count - 1 To 0 Step -1
            Dim f As Font = c.Controls(i).Font
            c.Controls(i).Dispose()
            If f IsNot c.Font Then f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Show cross-section properties
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowProperties()
        Dim isClass4 As Boolean = False

        If profile.FireCondition Then
            ' In a fire condition with option 1 or 3, the shared classe field itself is set to 0,
            ' so the section is never treated as class 4 here and later readers of classe see 0.
            If opção1 Or opção3 Then classe = 0
        Else

        End If


        ' Only a class value of exactly 4 turns on the effective-property rows and controls.
        If classe = 4 Then
            isClass4 = True
        End If

        Dim sect As clsSection

        Dim Reset As Boolean = False
        Dim profType As Boolean = False

        'Do some kind of checks in order to check if we are displaying different profile shapes
        If m_PropertiesClass4 <> isClass4 Then
            ' A change in class 4 status since the last call clears the panel and records the new
            ' state; profType then skips the profile-type check below.
            panelProperties.Controls.Clear()
            profType = True
            m_PropertiesClass4 = isClass4
            Reset = True
        End If
        If Not profType Then
            ' The panel is also cleared when ProfileTypeChanged reports True.
            If ProfileTypeChanged() Then
                panelProperties.Controls.Clear()
            End If
        End If

        ' Whatever happened above, the panel ends up empty before any row is added, so the readout
        ' is rebuilt completely on every call.
        DisposePanelControls(panelProperties)
        panelProperties.Controls.Clear()

        'Start by displaying the Geometrical Properties
        If profile.Type = clsSection.ProfileType.I Then
            AddInfoLabel1("profileH", "h =", profile.h, "mm", False)
            AddInfoLabel1("profileB", "b =", profile.b, "mm", False)
            AddInfoLabel1("profileTw", "t <sub>w</sub>=", profile.tw, "mm", False)
            AddInfoLabel1("profileTf", "t <sub>f</sub> =", profile.tf, "mm", False)
            ' The same profile.r value is captioned "r" for rolled sections and "a" otherwise.
            If profile.Fabrication = clsSection.ProfileFabrication.Rolled Then
                AddInfoLabel1("profileR", "r =", profile.r, "mm", False)
            Else
                AddInfoLabel1("profileR", "a =", profile.r, "mm", False) 'weld thickness is displayed as caption, even if it is stored as profile.r
            End If

        ElseIf profile.Type = clsSection.ProfileType.RHS_or_SHS Then

            AddInfoLabel1("profileH", "h =", profile.h, "mm", False)
            AddInfoLabel1("profileB", "b =", profile.b, "mm", False)
            AddInfoLabel1("profileTw", "t =", profile.tw, "mm", False)
            ' The r0 and ri rows appear only when profile.r is nonzero.
            If profile.r <> 0 Then
                AddInfoLabel1("profileR0", "r <sub>0</sub>=", profile.r0, "mm", False)
                AddInfoLabel1("profileRi", "r <sub>i</sub>=", profile.ri, "mm", False)
            End If
        ElseIf profile.Type = clsSection.ProfileType.CHS Then
            ' CHS reuses the row names profileH and profileB for diameter and thickness.
            AddInfoLabel1("profileH", "d =", profile.h, "mm", False)
            AddInfoLabel1("profileB", "t =", profile.tw, "mm", False)

        Else
            ' Every type other than I, RHS/SHS and CHS, Iass included, gets the two-flange
            ' geometry rows.
            AddInfoLabel1("profileH", "h =", profile.h, "mm", False)
            AddInfoLabel1("profileB1", "b <sub>1</sub>=", profile.b1, "mm", False)
            AddInfoLabel1("profileB2", "b <sub>2</sub>=", profile.b2, "mm", False)
            AddInfoLabel1("profileTw", "t <sub>w</sub>=", profile.tw, "mm", False)
            AddInfoLabel1("profileT1", "t <sub>1</sub> =", profile.t1, "mm", False)
            AddInfoLabel1("profileT2", "t <sub>2</sub> =", profile.t2, "mm", False)

            If profile.Fabrication = clsSection.ProfileFabrication.Rolled Then
                AddInfoLabel1("profileR", "r =", profile.r, "mm", False)
            Else
                AddInfoLabel1("profileR", "a =", profile.r, "mm", False) 'weld thickness is displayed as caption, even if it is stored as profile.r
            End If
        End If

        AddInfoLabel1() 'Empty line

        sect = profile

        'Sectional properties
        AddInfoLabel1("profileA", "A =", FormatarNum(sect.Class4Properties.A * 1, 0), "mm<sup>2</sup>", True)

        If isClass4 Then
            AddInfoLabel1("profileAeff", "A <sub>eff</sub>=", FormatarNum(sect.Class4Properties.Aeff * 1, 0), "mm<sup>2</sup>", True)
        End If

        If profile.Type = clsSection.ProfileType.Iass Then
            AddInfoLabel1("zgg", "Z <sub>g</sub>=", Format(profile.zgg, "#0.#0"), "mm", False)
            AddInfoLabel1("zs", "Z <sub>s</sub>=", Format(profile.zs, "#0.#0"), "mm", False)
            AddInfoLabel1("zpl", "Z <sub>pl</sub>=", Format(profile.zpl, "#0.#0"), "mm", False)
            If isClass4 Then
                ' The eccentricity is the gross minus the effective centroid position; for example
                ' zgg 150 and zgg_eff 142.5 give 7.50 with the "#0.#0" format.
                AddInfoLabel1("eNy", "e <sub>N,y</sub>=", Format(profile.zgg - sect.Class4Properties.zgg_eff, "#0.#0"), "mm", False)
            End If
        End If


        ' Shear areas are computed and shown for every type except CHS.
        If profile.Type <> clsSection.ProfileType.CHS Then
            'Definição do Eta para o cálculo do vz, vy, Vz e Vy

            If (opçãoEta And opção3 And MajorAxis) Or (opçãoEta And opçãoB And opção4 And MajorAxis) Or (opçãoEta And opçãoShear And Not opção4) Or (opçãoEta And Not opçãoShear And Not opção4) Then
                ' When one of these option combinations holds, eta_shear keeps the value it
                ' already had.
                eta_shear = eta_shear
            Else
                ' Otherwise the default is derived: carbon steel with fy20 up to 460·MPa_units
                ' gets 1.2 (for example 355), stronger carbon steel gets 1.0 (for example 500),
                ' and any other steel type gets 1.2.
                If profile.ActualTipoAco = clsSection.enumTiposAco.Carbono Then
                    If profile.fy20 <= 460 * MPa_units Then
                        eta_shear = 1.2
                    Else
                        eta_shear = 1
                    End If
                Else
                    eta_shear = 1.2
                End If
            End If

            ' The first argument to Av is True for the row labelled A_vz and False for A_vy, with
            ' the same eta_shear for both.
            AddInfoLabel1("Avz", "A <sub>vz</sub>=", FormatarNum(profile.Av(True, eta_shear), 0), "mm<sup>2</sup>", True)
            AddInfoLabel1("Avy", "A <sub>vy</sub>=", FormatarNum(profile.Av(False, eta_shear), 0), "mm<sup>2</sup>", True)
        End If

        If profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.Iass Then
            AddInfoLabel1("It", "I <sub>T</sub>=", Format(profile.It * 1, "#0.0E0"), "mm<sup>4</sup>", False)
            AddInfoLabel1("Iw", "I <sub>W</sub>=", Format(profile.Iw * 1 * 1, "#0.0E0"), "mm<sup>6</sup>", False)
        End If

        'Inertia moments
        AddInfoLabel1() 'Empty line

        AddInfoLabel1("profileIy", "I <sub>y</sub>=", FormatarNum(sect.Class4Properties.Iy * 1, 0), "mm<sup>4</sup>", True)
        If isClass4 Then
            AddInfoLabel1("profileIyeff", "I <sub>eff,y</sub>=", FormatarNum(sect.Class4Properties.IyEff * 1, 0), "mm<sup>4</sup>", True)
        End If

        AddInfoLabel1("profileWply", "W <sub>pl,y</sub>=", FormatarNum(profile.Wply * 1, 0), "mm<sup>3</sup>", True)

        'Elastic modulus
        If profile.Type = clsSection.ProfileType.Iass Then

            ' Iass shows separate top and bottom elastic moduli; the minimum comes from
            ' Class4Properties.Wy.
            AddInfoLabel1("profileWelysup", "W <sub>el,y,sup</sub>=", FormatarNum(profile.Wy_sup * 1, 0), "mm<sup>3</sup>", True)

            AddInfoLabel1("profileWelyinf", "W <sub>el,y,inf</sub>=", FormatarNum(profile.Wy_inf * 1, 0), "mm<sup>3</sup>", True)
            AddInfoLabel1("profileWely", "W <sub>el,y,min</sub>=", FormatarNum(sect.Class4Properties.Wy * 1, 0), "mm<sup>3</sup>", True)

            If isClass4 Then
                AddInfoLabel1("profileWeffysup", "W <sub>eff,y,sup</sub>=", FormatarNum(sect.Class4Properties.WyEff_sup * 1, 0), "mm<sup>3</sup>", True)
                AddInfoLabel1("profileWeffyinf", "W <sub>eff,y,inf</sub>=", FormatarNum(sect.Class4Properties.WyEff_inf * 1, 0), "mm<sup>3</sup>", True)
                AddInfoLabel1("profileWeffy", "W <sub>eff,y,min</sub>=", FormatarNum(sect.Class4Properties.WyEff * 1, 0), "mm<sup>3</sup>", True)

            End If

        Else
            AddInfoLabel1("profileWely", "W <sub>el,y</sub>=", FormatarNum(sect.Class4Properties.Wy * 1, 0), "mm<sup>3</sup>", True)
            If isClass4 Then
                AddInfoLabel1("profileWeffy", "W <sub>eff,y,min</sub>=", FormatarNum(sect.Class4Properties.WyEff * 1, 0), "mm<sup>3</sup>", True)
            End If
        End If

        AddInfoLabel1("profileGiry", "i <sub>y</sub>=", FormatarNum(profile.iy * 1, 0), "mm", True)

        AddInfoLabel1() 'Empty line

        ' Only I, RHS/SHS and CHS show effective z-axis values for class 4; other types show the
        ' gross z values alone.
        If profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.RHS_or_SHS Or profile.Type = clsSection.ProfileType.CHS Then
            AddInfoLabel1("profileIz", "I <sub>z</sub>=", FormatarNum(sect.Class4Properties.Iz * 1, 0), "mm<sup>4</sup>", True)
            If isClass4 Then
                AddInfoLabel1("profileIzeff", "I <sub>eff,z</sub>=", FormatarNum(sect.Class4Properties.IzEff * 1, 0), "mm<sup>4</sup>", True)
            End If

            AddInfoLabel1("profileWplz", "W <sub>pl,z</sub>=", FormatarNum(profile.Wplz * 1, 0), "mm<sup>3</sup>", True)
            AddInfoLabel1("profileWelz", "W <sub>el,z</sub>=", FormatarNum(sect.Class4Properties.Wz * 1, 0), "mm<sup>3</sup>", True)

            If isClass4 Then
                AddInfoLabel1("profileWeffz", "W <sub>eff,z,min</sub>=", FormatarNum(sect.Class4Properties.WzEff * 1, 0), "mm<sup>3</sup>", True)
            End If
            AddInfoLabel1("profileGirz", "i <sub>z</sub>=", FormatarNum(profile.iz * 1, 0), "mm", True)
        Else
            AddInfoLabel1("profileIz", "I <sub>z</sub>=", FormatarNum(sect.Class4Properties.Iz * 1, 0), "mm<sup>4</sup>", True)

            AddInfoLabel1("profileWplz", "W <sub>pl,z</sub>=", FormatarNum(profile.Wplz * 1, 0), "mm<sup>3</sup>", True)
            AddInfoLabel1("profileWelz", "W <sub>el,z</sub>=", FormatarNum(sect.Class4Properties.Wz * 1, 0), "mm<sup>3</sup>", True)

            AddInfoLabel1("profileGirz", "i <sub>z</sub>=", FormatarNum(profile.iz * 1, 0), "mm", True)
        End If

        'Set the visibility of some components
        picSelectN.Visible = isClass4
        picSelectMy.Visible = isClass4
        picSelectMz.Visible = isClass4
        picSelectDetails.Visible = isClass4
        Label2.Visible = isClass4
        Label3.Visible = isClass4
        ' Saves the designer positions once so the Iass branch can move the controls and later
        ' calls can undo the move.
        If Not m_DetailsPositionSaved Then
            m_Label5Left = Label5.Left
            m_picSelectDetailsLeft = picSelectDetails.Left
            m_DetailsPositionSaved = True
        End If
        ' Restored on each call before the type branches, so leaving Iass puts Label5 and
        ' picSelectDetails back in place.
        Label5.Left = m_Label5Left
        picSelectDetails.Left = m_picSelectDetailsLeft
        If profile.Type = clsSection.ProfileType.I Or profile.Type = clsSection.ProfileType.RHS_or_SHS Then
            Label4.Visible = isClass4
            Label5.Visible = isClass4
        ElseIf profile.Type = clsSection.ProfileType.Iass Then
            ' For Iass, Label5 and the details selector take over Label4's and picSelectMz's
            ' positions, and Label4 is hidden.
            Label5.Left = Label4.Left
            picSelectDetails.Left = picSelectMz.Left
            Label4.Visible = False
            Label5.Visible = isClass4
        ElseIf profile.Type = clsSection.ProfileType.CHS Then
            ' CHS hides both labels; types not listed in these branches leave Label4 and Label5 as
            ' they were.
            Label4.Visible = False
            Label5.Visible = False
        End If

        EffectiveNToolStripMenuItem.Enabled = isClass4
        EffectiveMyToolStripMenuItem.Enabled = isClass4
        EffectiveMzToolStripMenuItem.Enabled = isClass4
        SectionDetailsToolStripMenuItem.Enabled = isClass4

        ' And binds tighter than Or, so this reads (not gross And not class 4) Or (details shown
        ' And not class 4): whenever the section is not class 4 but an effective or details view
        ' is active, the form reverts to the gross view.
        If m_draw <> DrawSectionType.Gross And Not isClass4 Or (paneDetails.Visible And Not isClass4) Then

            m_draw = DrawSectionType.Gross
            Me.picSelectGross.BackColor = Color.White
            Label1.BackColor = Color.White
            PictureBox1.Visible = True
            paneDetails.Visible = False

            picSelectN.BackColor = Me.BackColor
            picSelectMy.BackColor = Me.BackColor
            picSelectMz.BackColor = Me.BackColor
            picSelectDetails.BackColor = Me.BackColor
            Label2.BackColor = Me.BackColor
            Label3.BackColor = Me.BackColor
            Label4.BackColor = Me.BackColor
            Label5.BackColor = Me.BackColor

            ' Only the gross menu item stays checked, matching the highlighted gross selector.
            GrossCrossSectionToolStripMenuItem.Checked = True
            EffectiveNToolStripMenuItem.Checked = False
            EffectiveMyToolStripMenuItem.Checked = False
            EffectiveMzToolStripMenuItem.Checked = False
            SectionDetailsToolStripMenuItem.Checked = False
        End If

        SectionDetailsToolStripMenuItem.Enabled = isClass4


        'Display the DETAILS of the effective cross-section.
        ShowDetails()
        ' The AddInfoLabel1 row cursor goes back to 20 after ShowDetails, so the next call starts
        ' its rows at the top again.
        m_AddInfoLabel1Y = 20
    End Sub


#End Region


End Class
