' Drives a results window for a fire-exposure calculation. Actualizar reads shared flags, shared
' results such as CTemperature, tempo_critico, massividade and esp_prot, and the controls of other
' forms (Curvas, Results, RM_Compression, RM_Bending, CS_Shear, CS_BendingShear, OtherProfile),
' then fills and lays out this form's labels. Actualizar runs whenever the form is shown or
' hidden. The flags opção1, opção12, opção2, opção3, opçãoB, opção4 and opção5 pick which
' resistance is reported, while opção8, calctempo, opção7_1 and opção8_1 pick the wording of the
' temperature sentence. DefInstance hands out one shared instance that is rebuilt only after
' disposal, and the closing handler cancels ordinary closes so that instance survives.
Option Explicit On

Partial Public Class resNormal

    ''' <summary>
    ''' Shared instance returned by DefInstance. It is replaced only when it is Nothing or disposed,
    ''' or through the setter.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As resNormal
    ''' <summary>
    ''' True only while DefInstance is running the constructor of a new instance, False otherwise.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As resNormal
        Get
            ' Builds a new form lazily when none exists or the previous one was disposed.
            ' Otherwise every caller gets the same object, so its controls keep their state
            ' between shows.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New resNormal()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal value As resNormal)
            ' Stores the given instance as is, with no disposal check. Assigning Nothing makes the
            ' next Get build a new form.
            m_vb6FormDefInstance = value
        End Set
    End Property

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ExitAll()
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click

        ' Curvas is shown with tempo_critico and/or CTemperature set to zero when the matching
        ' flag is set. When both flags are set, both values are cleared.
        If calctempo = True Then
            tempo_critico = 0
        End If

        If calctemp = True Then
            CTemperature = 0
        End If

        ' The two maxima on _Curvas are cleared on every return, whatever the flags are.
        _Curvas.TmaxAço = 0
        _Curvas.TmaxComp = 0

        ' Hiding fires VisibleChanged, so Actualizar runs here again. It only updates the moment
        ' labels, because Me.Visible is then False.
        Me.Hide()
        Curvas.Show()
        Curvas.BringToFront()

    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        ' Label15 is made visible before switching to Gráfico. The next Actualizar on show
        ' recomputes its visibility in the layout block anyway.
        Call HideWindow(Me)
        Me.Label15.Visible = True
        Gráfico.Show()
        Gráfico.BringToFront()
    End Sub

    ''' <summary>
    ''' Runs on both showing and hiding. When hiding, the guard in Actualizar skips everything after
    ''' the moment labels.
    ''' </summary>
    Private Sub resNormal_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Actualizar()
    End Sub

    ''' <summary>
    ''' Rebuilds the result labels from shared state. Relatorio = True forces the full rebuild even
    ''' while the form is hidden or vaiSair is set. Otherwise only the moment-label part at the top
    ''' runs in those cases.
    ''' </summary>
    Public Sub Actualizar(Optional ByVal Relatorio As Boolean = False)

        ' The seven moment labels are shown or hidden together, following opção9_3, on every call
        ' regardless of the guard below.
        If opção9_3 = False Then
            lblMom1.Visible = False
            lblMom2.Visible = False
            lblMom3.Visible = False
            lblMom4.Visible = False
            lblMomfiEd.Visible = False
            lblMomfiRd.Visible = False
            lblMomSignal.Visible = False
        Else
            lblMom1.Visible = True
            lblMom2.Visible = True
            lblMom3.Visible = True
            lblMom4.Visible = True
            lblMomfiEd.Visible = True
            lblMomfiRd.Visible = True
            lblMomSignal.Visible = True
        End If

        ' lblMom2 and lblMom4 are raised to the top of this form's z-order.
        lblMom2.BringToFront()
        lblMom4.BringToFront()

        ' The block runs when the form is visible and vaiSair is False, or when a report refresh
        ' is requested through Relatorio.
        If (Me.Visible = True And vaiSair = False) Or Relatorio = True Then

            ' Select Case True takes the first checked option. If none of the four is checked, the
            ' caption keeps its previous text.
            Select Case True
                Case Curvas.Option1.Checked
                    Me.Text = T.T("Standard fire curve, ISO 834")
                Case Curvas.Option3.Checked
                    Me.Text = T.T("Hydrocarbon fire curve")
                Case Curvas.Option5.Checked
                    Me.Text = T.T("User defined fire curve")
                Case Curvas.Option6.Checked
                    Me.Text = T.T("Localised fire")
            End Select

            ' Label4 is reset here on every full refresh. Because of this, the " (protected)" or "
            ' (unprotected)" suffix appended near the end never accumulates across calls.
            If defMassividade = True Then
                Me.Label4.Text = T.T("Other")
            Else
                Me.Label4.Text = profile.Designation
            End If

            ' Both values are formatted with one decimal. Label10 normally shows ksh_mass.
            Me.Label5.Text = FormatarNum(massividade, 1)
            Me.Label10.Text = FormatarNum(ksh_mass, 1)

            ' With protection and a non-zero thickness, Label10 shows massividade instead of
            ' ksh_mass.
            If protecção = True And esp_prot <> 0 Then
                Me.Label10.Text = FormatarNum(massividade, 1)
            End If

            ' There are three layouts. Any listed flag or espCalcular gives a tall GroupBox2 with
            ' both labels shown. Otherwise opção7 or opção8 gives a 42-pixel GroupBox2 with both
            ' labels hidden and the groups moved down. Anything else keeps the tall box with only
            ' Label17 shown. The first branch wins when flags from both lists are set.
            If opção1 = True Or opção12 = True Or opção2 = True Or opção3 = True Or opção4 = True Or opção5 = True Or espCalcular = True Then
                Me.GroupBox2.Size = New Size(521, 108)
                Me.Label15.Visible = True
                Me.Label17.Visible = True
                Me.GroupBox1.Location = New Point(17, 126)
                Me.GroupBox2.Location = New Point(17, 218)

            ElseIf opção7 = True Or opção8 = True Then
                Me.GroupBox2.Size = New Size(521, 42)
                Me.Label15.Visible = False
                Me.Label17.Visible = False
                Me.GroupBox1.Location = New Point(17, 145)
                Me.GroupBox2.Location = New Point(17, 255)

            Else
                Me.GroupBox2.Size = New Size(521, 108)
                Me.Label15.Visible = False
                Me.Label17.Visible = True
                Me.GroupBox1.Location = New Point(17, 126)
                Me.GroupBox2.Location = New Point(17, 218)

            End If

            ' Each calculator is built from the same shared profile. Only the ones matching the
            ' selected case are queried below.
            Dim f As New clsTension(profile)
            Dim d As New clsCrossSection(profile)
            Dim c As New clsCompression(profile)
            Dim v As New clsShear(profile)
            Dim b As New clsBendigShear(profile)
            Dim bending As New clsBending(profile)
            Dim cb As New clsContinousBeams(profile)

            ' Compression-member path, taken when opção8 or calctempo is set. Time is shown as
            ' tempo_critico / 60 with two decimals, so 1830 displays as 30.50 minutes.
            If opção8 = True Or calctempo = True Then 'CRITICAL TEMPERATURE OF A COMPRESSION MEMBER 
                ' HasThermalOnly only changes the wording between "critical temperature" and
                ' "temperature".
                If Navigation.HasThermalOnly = False Then
                    Label3.Text = T.T("A critical temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is reached after ") & FormatarNum(tempo_critico / 60, 2) & T.T(" minutes")
                Else
                    Label3.Text = T.T("A temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is reached after ") & FormatarNum(tempo_critico / 60, 2) & T.T(" minutes")
                End If
                ' Label15 shows espTempoResist in minutes with one decimal. Label17 shows esp_prot
                ' × 1000 in mm with no decimals, so 0.012 displays as 12 mm. A zero thickness
                ' shows the no-protection message instead.
                If espCalcular = True Then 'calculate insulation thickness for critical temperature
                    Label15.Text = T.T("Fire resistance time: ") & FormatarNum(espTempoResist / 60, 1) & T.T(" minutes")
                    If esp_prot <> 0 Then Label17.Text = T.T("Minimum required thickness: ") & FormatarNum(esp_prot * 1000, 0) & " mm" Else Label17.Text = T.T("Doesn't require fire protection.")
                End If

                ' Without thickness calculation, res_label9 and res_label5 decide whether each
                ' label copies text from another form or is hidden.
                If espCalcular = False Then

                    'Obsolete labels cleaning:
                    If res_label9 = True Then
                        If opção12 = True Then
                            ' Nrd is scaled by 0.001 for display in kN, so it is held in N. For
                            ' example, 245000 displays as 245 kN with three decimals.
                            Label15.Text = T.T("Design axial force: ") & FormatarNum(d.Nrd(CTemperature) * 0.001, 3) & " kN"
                            Label15.Visible = True
                        Else
                            ' Reuses the message text already on the Results form rather than
                            ' recomputing it.
                            Label15.Text = Results.lb_kyApoioEsqValidateMsg.Text
                            Label15.Visible = True
                        End If
                    Else
                        Label15.Visible = False
                    End If

                    If res_label5 = True Then
                        If opção12 = True Then
                            Label17.Visible = False
                        Else
                            ' Label17 joins the texts of Results.Label5 and Results.Label10 with a
                            ' space.
                            Label17.Text = Results.Label5.Text & " " & Results.Label10.Text
                            Label17.Visible = True
                        End If
                    Else
                        Label17.Visible = False
                    End If

                    ' When Val(classe) is 4, Label17 is hidden, and Label15 too when opção6 or
                    ' opção10 is set, overriding the choices just made.
                    If Val(classe) = 4 Then 'Fix havin a slender web in Class 4
                        If opção6 = True Or opção10 = True Then Label15.Visible = False ' quando é só uma verificação, esta label não deve ser mostradda
                        Label17.Visible = False
                    End If

                End If

                ' opção8_1 replaces the sentence and hides both groups and both labels. An x_tempo
                ' longer than 21600 entries (360 × 60) selects the "not reached before 360
                ' minutes" message.
                If opção8_1 = True Then
                    If _Curvas.x_tempo.Length > 21600 Then
                        Label3.Text = T.T("The critical temperature was not reached before 360 minutes.")
                    Else
                        Label3.Text = T.T("The compartment has a temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C after ") & FormatarNum(tempo_critico / 60, 2) & T.T(" minutes.")
                    End If

                    GroupBox3.Visible = False
                    GroupBox1.Visible = False
                    Label17.Visible = False
                    Label15.Visible = False
                ElseIf (opção8 = True) And espCalcular = False Then
                    Label17.Visible = False
                    Label15.Visible = False
                    GroupBox3.Visible = True
                    GroupBox1.Visible = True
                Else

                    GroupBox3.Visible = True
                    GroupBox1.Visible = True
                End If

                ' The tv suffix is appended after every other change to Label3, so it survives the
                ' opção8_1 rewrite. For example, tv = 12.4 appends " (tv = 12 min)".
                If calcTempoAtraso Then
                    Me.Label3.Text += " (tv = " & FormatarNum(tv, 0) & " min)"
                End If

            Else 'CRITICAL TEMPERATURE OF NOT A COMPRESSION MEMBER

                ' Non-compression path. The time is shown with one decimal, and OnlyWeb swaps "the
                ' profile has" for the text of Navigation.OnlyWebText.
                If Navigation.OnlyWeb = False Then
                    Label3.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the profile has a temperature of ") & FormatarNum(CTemperature, 1) & " °C"
                Else
                    Label3.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the ") & Navigation.OnlyWebText & T.T(" a temperature of ") & FormatarNum(CTemperature, 1) & " °C"
                End If

                ' Ratio of a resistance at CTemperature to the same resistance at 20 °C, set per
                ' case below. For example, 400 kN over 1000 kN gives 0.4. Cases that do not assign
                ' it leave it at 0.
                Dim ReductionFactor As Double

                ' Only the first case whose value is True runs, so flag order settles ties. Case
                ' opção4 Or opção5 matches when either flag is True.
                Select Case True
                    Case opção1

                        ReductionFactor = f.Nrd(CTemperature) / f.Nrd(20)

                        Label15.Text = T.T("Design tension force resistance: ") & FormatarNum(f.Nrd(CTemperature) * 0.001, 3) & " kN"

                    Case opção12

                        ReductionFactor = d.Nrd(CTemperature) / d.Nrd(20)

                        Label15.Text = T.T("Design compression force resistance: ") & FormatarNum(d.Nrd(CTemperature) * 0.001, 3) & " kN"

                    Case opção2

                        ' Both areas are products of two text-box values read with Val, so a blank
                        ' or non-numeric box counts as 0.
                        Dim A_eff As Double = Val(RM_Compression.Text4.Text) * Val(RM_Compression.TextBox2.Text)
                        Dim A As Double = Val(RM_Compression.TextBox1.Text) * Val(RM_Compression.TextBox4.Text)

                        ' c.Nrd returns a result structure, and only its Nrd field is used. The
                        ' CTemperature call is repeated for the label.
                        ReductionFactor = c.Nrd(CTemperature, A_eff, A, False).Nrd / c.Nrd(20, A_eff, A, False).Nrd

                        Label15.Text = T.T("Design buckling resistance: ") & FormatarNum(c.Nrd(CTemperature, A_eff, A, False).Nrd * 0.001, 3) & " kN"

                    Case opção3

                        Dim ShearCalculated As Boolean

                        ' RadioButton1 gives True (marked Vz). If neither button is checked, the
                        ' flag keeps its default False.
                        If CS_Shear.RadioButton1.Checked = True Then
                            ShearCalculated = True 'Vz
                        ElseIf CS_Shear.RadioButton2.Checked = True Then
                            ShearCalculated = False
                        End If

                        Dim VrdArray As clsGeneric.DevolverResultadosS
                        Dim VrdArray20 As clsGeneric.DevolverResultadosS

                        ' The two calls differ only in temperature, which gives the reduction
                        ' ratio. The label repeats the CTemperature call.
                        VrdArray = v.Vrd(ShearCalculated, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        VrdArray20 = v.Vrd(ShearCalculated, 20, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)

                        ReductionFactor = VrdArray.Vrd / VrdArray20.Vrd

                        Label15.Text = T.T("Design shear resistance: ") & FormatarNum(v.Vrd(ShearCalculated, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd * 0.001, 3) & " kN"

                    Case opçãoB

                        ' Label30 and Label31 are parsed with Val, so any text after the leading
                        ' number is ignored.
                        Dim Mymax_Ed As Double = Val(CS_BendingShear.Label30.Text) 'em kNm
                        Dim Mzmax_Ed As Double = Val(CS_BendingShear.Label31.Text) 'em kNm
                        Dim ShearCalculated As Boolean
                        Dim TextRes As String
                        Dim MC8_4_1, Mfi_Ed As Double
                        Mfi_Ed = 0

                        If CS_BendingShear.RadioButton8.Checked = True Then 'My
                            ShearCalculated = True
                        Else 'Mz
                            ShearCalculated = False
                        End If

                        ' The shear from TextBox2 is multiplied by 1000 before being passed.
                        ' MC8_4_1 takes the Mrd field of the result.
                        With b.Mrd_V(ShearCalculated, (Val(CS_BendingShear.TextBox2.Text)) * 1000, Mymax_Ed, Mzmax_Ed, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                            MC8_4_1 = .Mrd
                        End With

                        If opção9_3 = True Or opção9_2 = True Then 'RM Shear

                            With b.Mrd_V(ShearCalculated, (Val(CS_BendingShear.TextBox2.Text)) * 1000, Mymax_Ed, Mzmax_Ed, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                                TextRes = .TextRes
                            End With

                            With b.Mrd_V(ShearCalculated, (Val(CS_BendingShear.TextBox2.Text)) * 1000, Mymax_Ed, Mzmax_Ed, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                                MC8_4_1 = .Mrd
                            End With

                            ' TextBox3 is multiplied by 1,000,000 to match Mrd, which is displayed
                            ' after × 0.000001 as kNm. For example, "120" becomes 1.2e8 and
                            ' displays as 120 kNm.
                            Mfi_Ed = (Val(CS_BendingShear.TextBox3.Text)) * 1000000

                            ' The comparison is strict, so a resistance equal to Mfi_Ed counts as
                            ' not verified and gets the red ">" styling. For example, MC8_4_1 =
                            ' 1.5e8 against 1.2e8 shows "<" with 150 and 120 kNm in black.
                            If (MC8_4_1 > Mfi_Ed) Then
                                Me.lblMomSignal.Text = "<"
                                Me.lblMomfiEd.Text = FormatarNum(Mfi_Ed * 0.000001, 3) & " kNm"
                                Me.lblMomfiRd.Text = FormatarNum((MC8_4_1) * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified (") & TextRes & ")"
                                Me.lblMom1.ForeColor = Color.Black
                                Me.lblMom2.ForeColor = Color.Black
                                Me.lblMom3.ForeColor = Color.Black
                                Me.lblMom4.ForeColor = Color.Black
                                Me.lblMomfiEd.ForeColor = Color.Black
                                Me.lblMomfiRd.ForeColor = Color.Black
                                Me.lblMomSignal.ForeColor = Color.Black

                            Else
                                Me.lblMomSignal.Text = ">"
                                Me.lblMomfiEd.Text = FormatarNum(Mfi_Ed * 0.000001, 3) & " kNm"
                                Me.lblMomfiRd.Text = FormatarNum((MC8_4_1) * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified (") & TextRes & ")"
                                Me.lblMom1.ForeColor = Color.Red
                                Me.lblMom2.ForeColor = Color.Red
                                Me.lblMom3.ForeColor = Color.Red
                                Me.lblMom4.ForeColor = Color.Red
                                Me.lblMomfiEd.ForeColor = Color.Red
                                Me.lblMomfiRd.ForeColor = Color.Red
                                Me.lblMomSignal.ForeColor = Color.Red
                            End If

                        Else
                            ' Without opção9_3 or opção9_2, only the resistance is reported. McrA
                            ' from txtMcr is scaled by 1,000,000 when EncLat is set.
                            Dim McrA As Double = Val(RM_Bending.txtMcr.Text)

                            If EncLat = True Then
                                ' The EN 1993-1-1 suffix is added only when MC8_4_1 exactly equals
                                ' the bending.Mrd value at 20 °C with the last argument True. Any
                                ' other value gets the plain text.
                                If MC8_4_1 = bending.Mrd(ShearCalculated, McrA * 1000000, Mymax_Ed, Mzmax_Ed, True, 20, True) Then
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MC8_4_1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(MC8_4_1 * 0.000001, 3) & " kNm"
                                End If
                            Else
                                If MC8_4_1 = bending.Mrd(ShearCalculated, 0, Mymax_Ed, Mzmax_Ed, False, 20, True) Then
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MC8_4_1 * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(MC8_4_1 * 0.000001, 3) & " kNm"
                                End If
                            End If
                        End If

                    Case opção4 Or opção5

                        Dim ShearCalculated As Boolean
                        Dim Mfi_0_Rd, Mfi_Ed As Double

                        With RM_Bending
                            ' optMajorAxis checked gives True, otherwise False, for the bending
                            ' calls below.
                            If .optMajorAxis.Checked = True Then
                                ShearCalculated = True
                            Else
                                ShearCalculated = False
                            End If
                        End With

                        ' k1 and k2 are assigned, not declared, in this method, so the values read
                        ' from lblK1 and lblK2 stay set after Actualizar returns.
                        k1 = Val(RM_Bending.lblK1.Text)
                        k2 = Val(RM_Bending.lblK2.Text)

                        Dim McrA As Double

                        McrA = Val(RM_Bending.txtMcr.Text)

                        If EncLat = True Then

                            ' The reduction ratio uses the last argument False at both
                            ' temperatures.
                            ReductionFactor = bending.Mrd(ShearCalculated, McrA * 1000000, k1, k2, True, CTemperature, False) / bending.Mrd(ShearCalculated, McrA * 1000000, k1, k2, True, 20, False)
                            ' Mfi_0_Rd is the smaller of two values: the CTemperature value with
                            ' the last argument False, and the 20 °C value with the last argument
                            ' True. The equality tests below tell which one was taken, to choose
                            ' the suffix. For example, 80 kNm against 95 kNm keeps 80 kNm with the
                            ' plain label.
                            Mfi_0_Rd = Math.Min(bending.Mrd(ShearCalculated, McrA * 1000000, k1, k2, True, CTemperature, False), bending.Mrd(ShearCalculated, McrA * 1000000, k1, k2, True, 20, True))
                        Else

                            ReductionFactor = bending.Mrd(ShearCalculated, 0, k1, k2, False, CTemperature, False) / bending.Mrd(ShearCalculated, 0, k1, k2, False, 20, False)
                            Mfi_0_Rd = Math.Min(bending.Mrd(ShearCalculated, 0, k1, k2, False, CTemperature, False), bending.Mrd(ShearCalculated, 0, k1, k2, False, 20, True))
                        End If

                        Mfi_Ed = 0

                        ' With opção9_3 or opção9_2, the minimum above is replaced by the Mrd_V
                        ' result. ShearCalculated is then re-read from CS_BendingShear instead of
                        ' optMajorAxis.
                        If opção9_3 = True Or opção9_2 = True Then 'RM Shear

                            Dim TextRes As String

                            Dim Mymax_Ed As Double = Val(CS_BendingShear.Label30.Text) 'em kNm
                            Dim Mzmax_Ed As Double = Val(CS_BendingShear.Label31.Text) 'em kNm

                            If CS_BendingShear.RadioButton8.Checked = True Then 'My
                                ShearCalculated = True
                            Else 'Mz
                                ShearCalculated = False
                            End If

                            With b.Mrd_V(ShearCalculated, (Val(CS_BendingShear.TextBox2.Text)) * 1000, Mymax_Ed, Mzmax_Ed, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                                TextRes = .TextRes
                            End With

                            With b.Mrd_V(ShearCalculated, (Val(CS_BendingShear.TextBox2.Text)) * 1000, Mymax_Ed, Mzmax_Ed, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                                Mfi_0_Rd = .Mrd
                            End With

                            Mfi_Ed = (Val(CS_BendingShear.TextBox3.Text)) * 1000000

                            ' Same strict test and colouring as the opçãoB branch, with TextRes
                            ' wrapped in parentheses in Label15.
                            If (Mfi_0_Rd > Mfi_Ed) Then
                                Me.lblMomSignal.Text = "<"
                                Me.lblMomfiEd.Text = FormatarNum(Mfi_Ed * 0.000001, 3) & " kNm"
                                Me.lblMomfiRd.Text = FormatarNum((Mfi_0_Rd) * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified (") & TextRes & ")"
                                Me.lblMom1.ForeColor = Color.Black
                                Me.lblMom2.ForeColor = Color.Black
                                Me.lblMom3.ForeColor = Color.Black
                                Me.lblMom4.ForeColor = Color.Black
                                Me.lblMomfiEd.ForeColor = Color.Black
                                Me.lblMomfiRd.ForeColor = Color.Black
                                Me.lblMomSignal.ForeColor = Color.Black

                            Else
                                Me.lblMomSignal.Text = ">"
                                Me.lblMomfiEd.Text = FormatarNum(Mfi_Ed * 0.000001, 3) & " kNm"
                                Me.lblMomfiRd.Text = FormatarNum((Mfi_0_Rd) * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified (") & TextRes & ")"
                                Me.lblMom1.ForeColor = Color.Red
                                Me.lblMom2.ForeColor = Color.Red
                                Me.lblMom3.ForeColor = Color.Red
                                Me.lblMom4.ForeColor = Color.Red
                                Me.lblMomfiEd.ForeColor = Color.Red
                                Me.lblMomfiRd.ForeColor = Color.Red
                                Me.lblMomSignal.ForeColor = Color.Red

                            End If

                        ElseIf EncLat = True Then

                            If Mfi_0_Rd = bending.Mrd(ShearCalculated, McrA * 1000000, k1, k2, True, 20, True) Then
                                Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                            Else
                                Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & " kNm"
                            End If
                        Else
                            If Mfi_0_Rd = bending.Mrd(ShearCalculated, 0, k1, k2, False, 20, True) Then
                                Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                            Else
                                Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & " kNm"
                            End If
                        End If

                End Select

                ' opção7_1 replaces Label3 with the entry of y_curva at the last index of x_tempo.
                ' This needs x_tempo to be non-empty and y_curva to be at least as long. Both
                ' groups are then hidden.
                If opção7_1 = True Then
                    Label3.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the compartment has a temperature of ") & FormatarNum(_Curvas.y_curva(_Curvas.x_tempo.Length - 1), 1) & " °C."
                    GroupBox3.Visible = False
                    GroupBox1.Visible = False
                Else
                    GroupBox3.Visible = True
                    GroupBox1.Visible = True
                End If

                If calcTempoAtraso Then
                    Me.Label3.Text += " (tv = " & FormatarNum(tv, 0) & " min)"
                End If

                ' Label17 is always hidden on this path, whatever the layout block chose.
                Label17.Visible = False

            End If

            ' Runs after either path when opção9_3 is set and rewrites Label15 and the moment
            ' labels. Its text, with TextRes followed by a period and no parentheses, is what ends
            ' up shown.
            If opção9_3 = True Then

                'RM shear moment verification

                Dim Mfi_0_Rd, Mfi_Ed As Double

                Mfi_Ed = 0

                If opção9_3 = True Or opção9_2 = True Then 'RM Shear

                    Dim TextRes As String

                    Dim Mymax_Ed As Double = Val(CS_BendingShear.Label30.Text) 'em kNm
                    Dim Mzmax_Ed As Double = Val(CS_BendingShear.Label31.Text) 'em kNm
                    Dim ShearCalculated As Boolean

                    If CS_BendingShear.RadioButton8.Checked = True Then 'My
                        ShearCalculated = True
                    Else 'Mz
                        ShearCalculated = False
                    End If

                    With b.Mrd_V(ShearCalculated, (Val(CS_BendingShear.TextBox2.Text)) * 1000, Mymax_Ed, Mzmax_Ed, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        TextRes = .TextRes
                    End With

                    With b.Mrd_V(ShearCalculated, (Val(CS_BendingShear.TextBox2.Text)) * 1000, Mymax_Ed, Mzmax_Ed, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners)
                        Mfi_0_Rd = .Mrd
                    End With

                    Mfi_Ed = (Val(CS_BendingShear.TextBox3.Text)) * 1000000

                    If (Mfi_0_Rd > Mfi_Ed) Then
                        Me.lblMomSignal.Text = "<"
                        Me.lblMomfiEd.Text = FormatarNum(Mfi_Ed * 0.000001, 3) & " kNm"
                        Me.lblMomfiRd.Text = FormatarNum((Mfi_0_Rd) * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance verified ") & TextRes & "."
                        Me.lblMom1.ForeColor = Color.Black
                        Me.lblMom2.ForeColor = Color.Black
                        Me.lblMom3.ForeColor = Color.Black
                        Me.lblMom4.ForeColor = Color.Black
                        Me.lblMomfiEd.ForeColor = Color.Black
                        Me.lblMomfiRd.ForeColor = Color.Black
                        Me.lblMomSignal.ForeColor = Color.Black

                    Else
                        Me.lblMomSignal.Text = ">"
                        Me.lblMomfiEd.Text = FormatarNum(Mfi_Ed * 0.000001, 3) & " kNm"
                        Me.lblMomfiRd.Text = FormatarNum((Mfi_0_Rd) * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance not verified ") & TextRes & "."
                        Me.lblMom1.ForeColor = Color.Red
                        Me.lblMom2.ForeColor = Color.Red
                        Me.lblMom3.ForeColor = Color.Red
                        Me.lblMom4.ForeColor = Color.Red
                        Me.lblMomfiEd.ForeColor = Color.Red
                        Me.lblMomfiRd.ForeColor = Color.Red
                        Me.lblMomSignal.ForeColor = Color.Red

                    End If

                Else
                    Dim ShearCalculated As Boolean

                    If RM_Bending.optMajorAxis.Checked = True Then
                        ShearCalculated = True
                    Else
                        ShearCalculated = False
                    End If

                    k1 = Val(RM_Bending.lblK1.Text)
                    k2 = Val(RM_Bending.lblK2.Text)

                    Dim McrA As Double

                    McrA = Val(RM_Bending.txtMcr.Text)

                    If EncLat = True Then
                        If Mfi_0_Rd = bending.Mrd(ShearCalculated, McrA * 1000000, k1, k2, True, 20, True) Then
                            Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & " kNm"
                        End If
                    Else
                        If Mfi_0_Rd = bending.Mrd(ShearCalculated, 0, k1, k2, False, 20, True) Then
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mfi_0_Rd * 0.000001, 3) & " kNm"
                        End If

                    End If

                End If
            End If

            ' Copied after every change to Label3, including the tv suffix, so Gráfico shows the
            ' same sentence.
            Gráfico.Label2.Text = Label3.Text

            ' Label20 is hidden on each refresh and shown again only in the opção3 case below.
            Label20.Visible = False

            If opção3 = True Then
                Dim Other As String = T.T("Other")

                ' And binds tighter than Or here. The test therefore excludes CHS, SHS, RHS, and
                ' "Other" with RadioButton2 or RadioButton3 of OtherProfile checked. Label20 also
                ' needs cExposiçãoIH.RadioButton1.
                If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or perfil = Other And (OtherProfile.RadioButton3.Checked = True Or OtherProfile.RadioButton2.Checked = True)) Then 'user defined I profile
                    If cExposiçãoIH.RadioButton1.Checked = True Then
                        If CS_Shear.RadioButton1.Checked = True Then 'DIRECÇÃO ZZ
                            Label20.Text = T.T("(web section factor)")
                        Else
                            Label20.Text = T.T("(flanges section factor)")
                        End If

                        Label20.Visible = True
                    End If
                End If
            End If

            ' Protected layout: the ksh-related labels are hidden, the remaining row moves to y 29
            ' (Label2 to 33, Label7 to 25), and Label2 shows "p".
            If protecção = True And esp_prot <> 0 Then

                Label8.Visible = False
                Label9.Visible = False
                Label10.Visible = False
                Label11.Visible = False
                lblKshUsed.Visible = False
                Label13.Visible = False
                Label14.Visible = False
                Label19.Visible = False

                Label2.Location = New Point(101, 33)
                Label5.Location = New Point(140, 29)
                Label6.Location = New Point(179, 29)
                Label20.Location = New Point(209, 29)
                Label7.Location = New Point(189, 25)

                Label4.Text = Label4.Text & T.T(" (protected)")

                Label18.Location = New Point(88, 29)
                Label16.Location = New Point(8, 29)

                Label2.Text = "p"

            Else

                ' Unprotected: the ksh-related labels are visible only when defMassividade is
                ' False.
                Label8.Visible = Not defMassividade
                Label9.Visible = Not defMassividade
                Label10.Visible = Not defMassividade
                Label11.Visible = Not defMassividade
                lblKshUsed.Visible = Not defMassividade
                Label13.Visible = Not defMassividade
                Label14.Visible = Not defMassividade
                Label19.Visible = Not defMassividade

                If defMassividade = True Then
                    Label2.Location = New Point(101, 33)
                    Label5.Location = New Point(140, 29)
                    Label6.Location = New Point(179, 29)
                    Label20.Location = New Point(209, 29)
                    Label7.Location = New Point(189, 25)

                    ' The defMassividade layout matches the protected one but is labelled "
                    ' (unprotected)".
                    Label4.Text = Label4.Text & T.T(" (unprotected)")

                    Label18.Location = New Point(88, 29)
                    Label16.Location = New Point(8, 29)

                Else

                    ' These standard positions sit 13 pixels higher than the defMassividade ones
                    ' (y 20/16/12 against 33/29/25). Both unprotected layouts end with Label2
                    ' showing "m".
                    Label2.Location = New Point(101, 20)
                    Label5.Location = New Point(140, 16)
                    Label6.Location = New Point(179, 16)
                    Label20.Location = New Point(209, 16)
                    Label7.Location = New Point(189, 12)

                    Label4.Text = Label4.Text & T.T(" (unprotected)")

                    Label18.Location = New Point(88, 16)
                    Label16.Location = New Point(8, 16)

                End If

                Label2.Text = "m"

            End If

            ' pbResultados is closed, if visible, only after all labels have been filled.
            If pbResultados.Visible = True Then pbResultados.Close()

        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The form is hidden while About is shown modally, then shown and focused again after
        ' About closes.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    ''' <summary>
    ''' Closing is cancelled except on Windows shutdown, a task-manager close or an application exit
    ''' call, so this form is never disposed through the close box and DefInstance keeps returning
    ''' the same instance. A user close goes to ExitAll. Any other close reason is refused and the
    ''' form is shown again.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When GoingExit is True, the close goes ahead without being cancelled.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        ' Cancel is set before ExitAll runs. If ExitAll returns without ending the application,
        ' this form stays alive and visible.
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If

    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        ' relatorio1 runs while this form is hidden. Afterwards the form is shown and brought to
        ' the front again.
        Call HideWindow(Me)
        Call relatorio1()
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' message and title are assigned, not declared, here. They become Dialog4's label text and
        ' caption.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")

        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim result As DialogResult = Dialog4.ShowDialog

        ' No, Cancel or closing the dialog aborts. Any other dialog result resets all data.
        If result = Windows.Forms.DialogResult.No Or result = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            ' reiniciarTUDO runs before InitialMenu is shown. Hiding this form last fires
            ' VisibleChanged, where Actualizar only refreshes the moment labels.
            Call reiniciarTUDO()

            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub

    Private Sub resNormal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
