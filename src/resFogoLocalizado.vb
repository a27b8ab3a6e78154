' Shows the results of a localized-fire calculation: flame length for each fire, whether the flame
' reaches the ceiling, whether the fire is controlled by ventilation or by fuel, temperatures and
' times, and the member resistance or required protection thickness for the chosen check. Inputs
' come from shared module-level flags and values and from other forms' controls, not from
' parameters. On activation the form shows one Chama button per separate fire and then calls
' Actualizar for the full refresh and ActualizarChamaApenas for the flame text of the selected
' fire. After that, changing the selection reruns only ActualizarChamaApenas. Actualizar also
' arranges the group boxes by protection state and ceiling contact, and menu and button handlers
' hide this form to pass control to other windows.
Imports System.Windows.Forms


Public Class resFogoLocalizado

    ''' <summary>
    ''' Backing field for DefInstance; a new form replaces it whenever it is Nothing or has been
    ''' disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As resFogoLocalizado
    ''' <summary>
    ''' Set to True around the constructor call in the DefInstance getter, so it is True only while
    ''' that construction runs.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' A read creates the form on first use and again after disposal, so it never returns a
    ''' disposed form; the setter just replaces the reference and does not dispose the old form.
    ''' </summary>
    Public Shared Property DefInstance() As resFogoLocalizado
        Get
            ' OrElse short-circuits, so IsDisposed is read only when an instance exists.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New resFogoLocalizado()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(value As resFogoLocalizado)
            ' Assigning Nothing makes the next read build a fresh form.
            m_vb6FormDefInstance = value
        End Set
    End Property

    ''' <summary>
    ''' Runs each time the window is activated, and also from VisibleChanged, so the fire buttons
    ''' and both refreshes are redone whenever the form comes back.
    ''' </summary>
    Private Sub resFogoLocalizado_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' All seven buttons are hidden first so that a smaller fire count than at the last
        ' activation leaves no stale buttons visible.
        Chama1.Visible = False
        Chama2.Visible = False
        Chama3.Visible = False
        Chama4.Visible = False
        Chama5.Visible = False
        Chama6.Visible = False
        Chama7.Visible = False

        ' Buttons are revealed in cumulative steps. With fl_NumSeparated = 3, the tests >1 and >2
        ' pass, so Chama1 to Chama3 show. With a single fire none appear, because there is nothing
        ' to choose.
        If _FogoLocalizado.fl_NumSeparated > 1 Then
            Chama1.Visible = True
            Chama2.Visible = True
        End If
        If _FogoLocalizado.fl_NumSeparated > 2 Then
            Chama3.Visible = True
        End If
        If _FogoLocalizado.fl_NumSeparated > 3 Then
            Chama4.Visible = True
        End If
        If _FogoLocalizado.fl_NumSeparated > 4 Then
            Chama5.Visible = True
        End If
        If _FogoLocalizado.fl_NumSeparated > 5 Then
            Chama6.Visible = True
        End If
        If _FogoLocalizado.fl_NumSeparated > 6 Then
            Chama7.Visible = True
        End If

        ' Selects the first fire as the default. If Chama1 was not already checked, setting it
        ' raises CheckedChanged, which runs ActualizarChamaApenas once before the explicit calls
        ' below.
        If Chama1.Visible Then Chama1.Checked = True

        ' Full refresh first, then the flame-only refresh. This order makes the flame labels end
        ' with the ActualizarChamaApenas wording, which for several fires adds the not-considered
        ' note.
        Actualizar()

        ActualizarChamaApenas()


    End Sub

    ''' <summary>
    ''' Refreshes only the flame-length, ceiling and fire-control labels for the selected fire,
    ''' without touching layout or resistances. It runs from Chama_CheckedChanged and after
    ''' Actualizar on activation.
    ''' </summary>
    Private Sub ActualizarChamaApenas()

        ' 1-based index of the selected fire. The tests run in order, so if several buttons were
        ' checked the highest number would win. With one fire the buttons are hidden, ii stays 1
        ' and fl_CurSeparated keeps its previous value.
        Dim ii As Integer = 1
        If Chama1.Visible Then
            If Chama1.Checked Then ii = 1
            If Chama2.Checked Then ii = 2
            If Chama3.Checked Then ii = 3
            If Chama4.Checked Then ii = 4
            If Chama5.Checked Then ii = 5
            If Chama6.Checked Then ii = 6
            If Chama7.Checked Then ii = 7

            ' fl_CurSeparated is written before calc_Lf runs, and the lookups below index by it.
            _FogoLocalizado.fl_CurSeparated = ii
        End If

        _FogoLocalizado.calc_Lf()

        ' A zero time-to-ceiling is treated as the flame never reaching the ceiling, so only the
        ' free length Lf and its time are shown. Times are divided by 60 before formatting, so a
        ' stored 750 becomes 12.5 minutes.
        If _FogoLocalizado.fl_Lf_H_t(_FogoLocalizado.fl_CurSeparated) = 0 Then
            Label38.Text = T.T("Maximum length, Lf: ") & FormatarNum(_FogoLocalizado.fl_Lf(_FogoLocalizado.fl_CurSeparated), 2) & T.T(" m at ") & FormatarNum(_FogoLocalizado.fl_Lf_t(_FogoLocalizado.fl_CurSeparated) / 60, 2) & " min"
            Label39.Text = T.T("The flame doesn't impact the ceiling of the compartment.")

            Label44.Visible = False

            ' With several fires, a fire whose flame stays below the ceiling is flagged as left
            ' out of the calculations. With one fire, Label44 stays hidden.
            If (_FogoLocalizado.fl_NumSeparated > 1) Then
                Label44.Visible = True
                Label44.Text = T.T("This fire was not considered in the calculations.")
            End If

        Else
            ' In the ceiling case the labels show, for fire ii, Lf, its time, the time the flame
            ' reaches the ceiling and the maximum horizontal length Lh with its time, each time
            ' divided by 60.
            Label38.Text = T.T("Maximum length without ceiling, Lf: ") & FormatarNum(_FogoLocalizado.fl_Lf(ii), 2) & T.T(" m at ") & FormatarNum(_FogoLocalizado.fl_Lf_t(ii) / 60, 2) & " min"
            Label39.Text = T.T("Time to reach the ceiling of the compartment: ") & FormatarNum(_FogoLocalizado.fl_Lf_H_t(ii) / 60, 2) & " min"

            Label44.Visible = True

            Label44.Text = T.T("Maximum horizontal length, Lh: ") & FormatarNum(_FogoLocalizado.fl_Lhmax(ii), 2) & T.T(" m at ") & FormatarNum(_FogoLocalizado.fl_Lhmax_t(ii) / 60, 2) & " min"

        End If

        Dim Power_HRR As Double = _FogoLocalizado.fl_Afi(ii) * _FogoLocalizado.fl_RHRf * 1000.0#
        ' Power_Hv is fl_Av times the square root of fl_heq, times a fixed factor and 1,000,000.
        ' When QfuncT is off, a fire whose peak fl_Qmax(ii) is exactly equal to it is labelled
        ' ventilation controlled and any other fire fuel controlled. When QfuncT is on, the label
        ' is blanked.
        Dim Power_Hv As Double = 1.4000000000000004 * _FogoLocalizado.fl_Av * Math.Sqrt(_FogoLocalizado.fl_heq) * 1000000.0#
        If Not _FogoLocalizado.QfuncT Then
            If _FogoLocalizado.fl_Qmax(ii) = Power_Hv Then
                Label3.Text = T.T("Ventilation controlled fire.")
            Else
                Label3.Text = T.T("Fuel controlled fire.")
            End If
        Else
            Label3.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Full refresh. With Relatorio True the result texts are rebuilt even while the form is hidden
    ''' or vaiSair is set, so a report can read them. The layout section after the big If runs on
    ''' every call. Its inputs are the shared opção flags, calctempo, calctemp, espCalcular,
    ''' CTemperature and profile.
    ''' </summary>
    Public Sub Actualizar(Optional Relatorio As Boolean = False)

        ' The moment-comparison labels appear only for opção9_3, while opção9_2 gets the taller
        ' window without them. Height and button tops change together: 492 with buttons at 433, or
        ' 521 with buttons at 458.
        If (Not opção9_3) And (Not opção9_2) Then
            lblMom1.Visible = False
            lblMom2.Visible = False
            lblMom3.Visible = False
            lblMom4.Visible = False
            lblMomfiEd.Visible = False
            lblMomfiRd.Visible = False
            lblMomSignal.Visible = False

            Me.Height = 492

            Command3.Top = 433
            Command4.Top = 433

        Else

            If opção9_3 Then
                lblMom1.Visible = True
                lblMom2.Visible = True
                lblMom3.Visible = True
                lblMom4.Visible = True
                lblMomfiEd.Visible = True
                lblMomfiRd.Visible = True
                lblMomSignal.Visible = True

            End If

            Me.Height = 521

            Command3.Top = 458
            Command4.Top = 458

        End If

        ' Raised above overlapping controls so these two labels stay readable.
        lblMom2.BringToFront()
        lblMom4.BringToFront()

        ' The brackets make the test "visible and not leaving" or "report", so a report refresh
        ' never depends on visibility.
        If (Me.Visible And vaiSair = False) Or Relatorio Then

            Label10.Text = profile.Designation
            Label11.Text = FormatarNum(massividade, 1)
            Label19.Text = FormatarNum(ksh_mass, 1)
            Label12.Text = FormatarNum(_Curvas.TmaxComp, 1) & " ºC "
            Label13.Text = FormatarNum(_Curvas.TmaxAço, 1) & " ºC "
            Label26.Text = FormatarNum(CTemperature, 1) & " ºC"
            ' Negative times are clamped to zero in _Curvas itself, not only in the label, so
            ' later readers of tempoMaxComp and tempoMaxAço also see 0.
            If _Curvas.tempoMaxComp < 0 Then _Curvas.tempoMaxComp = 0
            Label14.Text = FormatarNum(_Curvas.tempoMaxComp, 2) & " min"
            If _Curvas.tempoMaxAço < 0 Then _Curvas.tempoMaxAço = 0
            Label45.Text = FormatarNum(_Curvas.tempoMaxAço, 2) & " min"


            ' Same fire selection as in ActualizarChamaApenas. It is repeated here so that a call
            ' from Load or from a report also picks up the selected fire before calc_Lf.
            Dim ii As Integer = 1
            If Chama1.Visible Then
                If Chama1.Checked Then ii = 1
                If Chama2.Checked Then ii = 2
                If Chama3.Checked Then ii = 3
                If Chama4.Checked Then ii = 4
                If Chama5.Checked Then ii = 5
                If Chama6.Checked Then ii = 6
                If Chama7.Checked Then ii = 7

                _FogoLocalizado.fl_CurSeparated = ii
            End If

            _FogoLocalizado.calc_Lf()

            If _FogoLocalizado.fl_Lf_H_t(_FogoLocalizado.fl_CurSeparated) = 0 Then
                Label38.Text = T.T("Maximum length, Lf: ") & FormatarNum(_FogoLocalizado.fl_Lf(_FogoLocalizado.fl_CurSeparated), 2) & T.T(" m at ") & FormatarNum(_FogoLocalizado.fl_Lf_t(_FogoLocalizado.fl_CurSeparated) / 60, 2) & " min"
                Label39.Text = T.T("The flame doesn't impact the ceiling of the compartment.")

                ' Unlike ActualizarChamaApenas, this branch adds no not-considered note for
                ' several fires. On the Activated path, that method runs next and rewrites these
                ' labels.
                Label44.Visible = False

            Else

                Label38.Text = T.T("Maximum length without ceiling, Lf: ") & FormatarNum(_FogoLocalizado.fl_Lf(ii), 2) & T.T(" m at ") & FormatarNum(_FogoLocalizado.fl_Lf_t(ii) / 60, 2) & " min"
                Label39.Text = T.T("Time to reach the ceiling of the compartment: ") & FormatarNum(_FogoLocalizado.fl_Lf_H_t(ii) / 60, 2) & " min"

                Label44.Visible = True

                Label44.Text = T.T("Maximum horizontal length, Lh: ") & FormatarNum(_FogoLocalizado.fl_Lhmax(ii), 2) & T.T(" m at ") & FormatarNum(_FogoLocalizado.fl_Lhmax_t(ii) / 60, 2) & " min"

            End If

            Dim Power_HRR As Double = _FogoLocalizado.fl_Afi(ii) * _FogoLocalizado.fl_RHRf * 1000.0#
            Dim Power_Hv As Double = 1.4000000000000004 * _FogoLocalizado.fl_Av * Math.Sqrt(_FogoLocalizado.fl_heq) * 1000000.0#
            If Not _FogoLocalizado.QfuncT Then
                If _FogoLocalizado.fl_Qmax(ii) = Power_Hv Then
                    Label3.Text = T.T("Ventilation controlled fire.")
                Else
                    Label3.Text = T.T("Fuel controlled fire.")
                End If
            Else
                Label3.Text = ""
            End If

            ' Select Case True runs only the first Case whose flag is True, so the order sets
            ' priority: thickness for the whole fire, thickness for a given time, temperature
            ' never reached, time to a temperature, temperature at a time. If none is set, Label9
            ' keeps its old text.
            Panel1.Visible = False
            Select Case True

                Case espCalcular_allFire

                    Panel1.Visible = True
                    ' esp_prot is a thickness in metres printed in millimetres, so 0.015 shows as
                    ' 15 mm. Exactly zero means no protection is needed.
                    If esp_prot = 0 Then
                        Label36.Text = T.T("/  Doesn't require fire protection.")
                    Else
                        Label36.Text = T.T("/  Minimum required thickness: ") & FormatarNum(esp_prot * 1000.0#, 0) & " mm"
                    End If
                    ' Replace drops the "/ " prefix so the chart's Label2 reads as a standalone
                    ' sentence.
                    Gráfico.Label2.Text = Replace(Label36.Text, "/ ", "")

                Case espCalcular

                    Panel1.Visible = False
                    ' espTempoResist / 60 is concatenated without FormatarNum, so 1800 shows as 30
                    ' and 1750 shows its full decimal expansion. The same holds for the thickness
                    ' on Label9, while the chart copy is rounded to whole millimetres.
                    Label9.Text = T.T("Fire resistance time: ") & espTempoResist / 60 & T.T(" minutes    /    ")
                    If esp_prot = 0 Then
                        Label9.Text &= T.T("Doesn't require fire protection")
                        Gráfico.Label2.Text = T.T("Doesn't require fire protection")
                    Else
                        Label9.Text &= T.T("Minimum required thickness: ") & esp_prot * 1000.0# & " mm"
                        Gráfico.Label2.Text = T.T("Minimum required thickness: ") & FormatarNum(esp_prot * 1000.0#, 0) & " mm"
                    End If

                Case _Curvas.notTmax


                    ' HasThermalOnly switches the wording from "critical temperature" to a
                    ' sentence that names the temperature value.
                    If Navigation.HasThermalOnly = False Then
                        Label9.Text = T.T("The critical temperature is not reached during the fire.")
                    Else
                        Label9.Text = T.T("The temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is not reached during the fire.")
                    End If

                    Gráfico.Label2.Text = Label9.Text

                Case calctempo

                    If Navigation.HasThermalOnly = False Then
                        Label9.Text = T.T("The critical temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is reached after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes.")
                    Else
                        Label9.Text = T.T("The temperature of ") & FormatarNum(CTemperature, 1) & T.T(" °C is reached after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes.")
                    End If

                    ' The critical-temperature row is shown in the time case and hidden in the
                    ' temperature case below.
                    Label24.Visible = True
                    Label25.Visible = True
                    Label26.Visible = True

                    Gráfico.Label2.Text = Label9.Text

                Case calctemp


                    ' OnlyWeb swaps "the profile has" for OnlyWebText followed by "a temperature
                    ' of".
                    If Navigation.OnlyWeb = False Then
                        Label9.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the profile has a temperature of ") & FormatarNum(CTemperature, 1) & " ºC."
                    Else
                        Label9.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the ") & Navigation.OnlyWebText & T.T(" a temperature of ") & FormatarNum(CTemperature, 1) & " ºC."
                    End If

                    Label24.Visible = False
                    Label25.Visible = False
                    Label26.Visible = False

                    Gráfico.Label2.Text = Label9.Text


            End Select

            ' Second priority chain. opção7_1 and opção8_1 replace both result groups with the
            ' single Label30 sentence. Otherwise the groups return and GroupBox3 height is picked:
            ' 90 for a thickness result, 137 when the moment labels may show, 110 otherwise.
            GroupBox1.Visible = False
            GroupBox3.Visible = False
            Label30.Visible = True

            Select Case True


                Case opção7_1

                    If Navigation.HasLocalizedFire = False Then


                        ' The temperature is the last element of y_curva, located through
                        ' x_tempo's length, so y_curva must be at least as long as x_tempo.
                        ' HasLocalizedFire only changes whether the text says compartment or
                        ' flame.
                        Label30.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the compartment has a temperature of ") & FormatarNum(_Curvas.y_curva(_Curvas.x_tempo.Length - 1), 1) & "°C"
                    Else
                        Label30.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes, the flame has a temperature of ") & FormatarNum(_Curvas.y_curva(_Curvas.x_tempo.Length - 1), 1) & "°C"
                    End If

                    Gráfico.Label2.Text = Label30.Text

                Case opção8_1

                    Label30.Text = T.T("The flame has a temperature of ") & FormatarNum(CTemperature, 1) & T.T(" ºC after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes.")

                    Gráfico.Label2.Text = Label30.Text

                Case Else

                    GroupBox1.Visible = True
                    GroupBox3.Visible = True
                    Label30.Visible = False

                    If espCalcular Then
                        GroupBox3.Size = New Size(496, 90)
                    ElseIf opção9_3 Or opção9_2 Then
                        GroupBox3.Size = New Size(496, 137)
                    Else
                        GroupBox3.Size = New Size(496, 110)
                    End If

            End Select



            ' Label15 shows for the element checks 1, 12, 2, 3, 4 and 5, except when a thickness
            ' is being calculated.
            If (opção1 Or opção12 Or opção2 Or opção3 Or opção4 Or opção5) And Not espCalcular Then
                Label15.Visible = True
            Else
                Label15.Visible = False
            End If

            ' Each calculator is built afresh from the current profile on every refresh, so a
            ' changed profile is picked up without any other reset.
            Dim tension_1 As New clsTension(profile)
            Dim crosssection_2 As New clsCrossSection(profile)
            Dim shear_3 As New clsShear(profile)
            Dim bendshear_94 As New clsBendigShear(profile)
            Dim compression_5 As New clsCompression(profile)
            Dim bending_4and5 As New clsBending(profile)
            Dim continues_6 As New clsContinousBeams(profile)
            Dim Major As Boolean

            ' Shear axis comes from the CS_Shear form. If neither button is checked, Major keeps
            ' its default of False.
            If CS_Shear.RadioButton1.Checked Then
                Major = True
            ElseIf CS_Shear.RadioButton2.Checked Then
                Major = False
            End If

            ' In the opção8 or time case the member is checked at CTemperature. Inner order: the
            ' _1 variants and opção9_1 first, then tension, compression and buckling, then shear,
            ' then bending without opçãoB, then opção6 and opção10.
            If opção8 Or calctempo Then

                Select Case True

                    Case opção1_1 Or opção12_1 Or opção2_1 Or opção3_1 Or opção4_1 Or opção5_1 Or opção9_1

                        ' Forces come back in N and are shown in kN through the 0.001 factor, so
                        ' 245300 N reads as 245.300 kN.
                        If opção1 Then Label15.Text = T.T("Design axial load: ") & FormatarNum(tension_1.Nrd(CTemperature) * 0.001, 3) & " kN"
                        If opção12 Then Label15.Text = T.T("Design axial load: ") & FormatarNum(crosssection_2.Nrd(CTemperature) * 0.001, 3) & " kN"
                        ' For buckling, the line reuses the message already built on the Results
                        ' form instead of computing a value here.
                        If opção2 Then Label15.Text = Results.lb_kyApoioEsqValidateMsg.Text
                        If opção3 Then Label15.Text = T.T("Design shear: ") & FormatarNum(shear_3.Vrd(Major, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd * 0.001, 3) & " kN"
                        If opção4 Or opção5 Then

                            If RM_Bending.optMajorAxis.Checked Then
                                Major = True
                            Else
                                Major = False
                            End If

                            ' k1 and k2 are shared fields read back from the bending form's
                            ' labels. Val returns 0 for text that does not begin with a number,
                            ' including empty text.
                            k1 = Val(RM_Bending.lblK1.Text)
                            k2 = Val(RM_Bending.lblK2.Text)

                            ' Mcr is typed in kNm and is passed in N·mm through the 1,000,000
                            ' factor, matching the 0.000001 factor used when moments are shown.
                            Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                            Dim Mrd As Double
                            ' The design moment is the smaller of the fire value at CTemperature
                            ' and the value at 20 °C with the last flag True. With EncLat, Mcr and
                            ' the True flag are passed; otherwise Mcr is 0 and the flag is False.
                            If EncLat Then
                                Mrd = Math.Min(bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, CTemperature, False), bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, 20, True))
                            Else
                                Mrd = Math.Min(bending_4and5.Mrd(Major, 0.0#, k1, k2, False, CTemperature, False), bending_4and5.Mrd(Major, 0.0#, k1, k2, False, 20, True))
                            End If

                            Dim MrdV As String = ""

                            Dim Vz As Double = 0.0#
                            ' With opção9_3, the combined bending-and-shear result replaces Mrd.
                            ' Mrd_V is called twice with identical arguments, once for its text
                            ' and once for its moment.
                            If opção9_3 Then

                                Dim VEd0 As Double = Val(CS_BendingShear.Label30.Text) 'Value of Vzd calculated in the left Span
                                Dim VEd1 As Double = Val(CS_BendingShear.Label31.Text) 'Value of Vzd calculated in the center Span

                                If CS_BendingShear.RadioButton8.Checked Then
                                    Major = True
                                Else
                                    Major = False
                                End If
                                MrdV = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes
                                Mrd = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                                ' Vz holds the moment typed in TextBox3 in kNm, converted to N·mm,
                                ' and is shown as the design effect in lblMomfiEd.
                                Vz = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

                                ' Only a strictly greater resistance passes, so equal values count
                                ' as not verified and turn the comparison red. Example: Mrd 120e6
                                ' and Vz 95e6 show "95.000 kNm < 120.000 kNm" in black.
                                If Mrd > Vz Then

                                    lblMomSignal.Text = "<"
                                    lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                                    lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                    Label15.Text = T.T("Resistance verified (") & MrdV & ")"

                                    lblMom1.ForeColor = Color.Black
                                    lblMom2.ForeColor = Color.Black
                                    lblMom3.ForeColor = Color.Black
                                    lblMom4.ForeColor = Color.Black
                                    lblMomfiEd.ForeColor = Color.Black
                                    lblMomfiRd.ForeColor = Color.Black
                                    lblMomSignal.ForeColor = Color.Black
                                Else


                                    lblMomSignal.Text = ">"
                                    lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                                    lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                    Label15.Text = T.T("Resistance not verified (") & MrdV & ")"

                                    lblMom1.ForeColor = Color.Red
                                    lblMom2.ForeColor = Color.Red
                                    lblMom3.ForeColor = Color.Red
                                    lblMom4.ForeColor = Color.Red
                                    lblMomfiEd.ForeColor = Color.Red
                                    lblMomfiRd.ForeColor = Color.Red
                                    lblMomSignal.ForeColor = Color.Red
                                End If
                            Else
                                If EncLat Then
                                    ' An exact match with a fresh 20 °C result shows that the Min
                                    ' above took the normal-temperature value, so the text cites
                                    ' EN 1993-1-1. The value is recomputed instead of being kept
                                    ' from the Min.
                                    If Mrd = bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                                        Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                    Else
                                        Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                    End If
                                Else
                                    If Mrd = bending_4and5.Mrd(Major, 0.0#, k1, k2, False, 20, True) Then
                                        Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                    Else
                                        Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                    End If
                                End If
                            End If
                        End If

                    ' Reached only when none of the _1 variants or opção9_1 holds.
                    Case opção1 Or opção12 Or opção2

                        If opção1 Then Label15.Text = T.T("Design tension force resistance: ") & FormatarNum(tension_1.Nrd(CTemperature) * 0.001, 3) & " kN"
                        If opção12 Then Label15.Text = T.T("Design compression force resistance: ") & FormatarNum(crosssection_2.Nrd(CTemperature) * 0.001, 3) & " kN"

                        Dim A As Double = Val(RM_Compression.Text4.Text) * Val(RM_Compression.TextBox2.Text)
                        Dim I As Double = Val(RM_Compression.TextBox1.Text) * Val(RM_Compression.TextBox4.Text)
                        If opção2 Then Label15.Text = T.T("Design buckling resistance: ") & FormatarNum(compression_5.Nrd(CTemperature, A, I, False).Nrd * 0.001, 3) & " kN"

                    Case opção3

                        Label15.Text = T.T("Design shear resistance: ") & FormatarNum(shear_3.Vrd(Major, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd * 0.001, 3) & " kN"

                    ' Same bending path as above, skipped when opçãoB is set.
                    Case (opção4 Or opção5) And Not opçãoB

                        If RM_Bending.optMajorAxis.Checked Then
                            Major = True
                        Else
                            Major = False
                        End If

                        k1 = Val(RM_Bending.lblK1.Text)
                        k2 = Val(RM_Bending.lblK2.Text)

                        Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                        Dim Mrd As Double
                        If EncLat Then
                            Mrd = Math.Min(bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, CTemperature, False), bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, 20, True))
                        Else
                            Mrd = Math.Min(bending_4and5.Mrd(Major, 0.0#, k1, k2, False, CTemperature, False), bending_4and5.Mrd(Major, 0.0#, k1, k2, False, 20, True))
                        End If

                        Dim MrdV As String = ""

                        Dim Vz As Double = 0.0#
                        If opção9_3 Then

                            Dim VEd0 As Double = Val(CS_BendingShear.Label30.Text) 'Value of Vzd calculated in the left Span
                            Dim VEd1 As Double = Val(CS_BendingShear.Label31.Text) 'Value of Vzd calculated in the center Span

                            If CS_BendingShear.RadioButton8.Checked Then
                                Major = True
                            Else
                                Major = False
                            End If
                            MrdV = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes
                            Mrd = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                            Vz = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

                            If Mrd > Vz Then

                                lblMomSignal.Text = "<"
                                lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified (") & MrdV & ")"

                                lblMom1.ForeColor = Color.Black
                                lblMom2.ForeColor = Color.Black
                                lblMom3.ForeColor = Color.Black
                                lblMom4.ForeColor = Color.Black
                                lblMomfiEd.ForeColor = Color.Black
                                lblMomfiRd.ForeColor = Color.Black
                                lblMomSignal.ForeColor = Color.Black
                            Else


                                lblMomSignal.Text = ">"
                                lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified (") & MrdV & ")"

                                lblMom1.ForeColor = Color.Red
                                lblMom2.ForeColor = Color.Red
                                lblMom3.ForeColor = Color.Red
                                lblMom4.ForeColor = Color.Red
                                lblMomfiEd.ForeColor = Color.Red
                                lblMomfiRd.ForeColor = Color.Red
                                lblMomSignal.ForeColor = Color.Red
                            End If
                        Else
                            If EncLat Then
                                If Mrd = bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                End If
                            Else
                                If Mrd = bending_4and5.Mrd(Major, 0.0#, k1, k2, False, 20, True) Then
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                End If
                            End If
                        End If

                    Case opção6 Or opção10

                        ' At exactly 350 °C the line is blanked for opção6 and opção10. At any
                        ' other temperature Label15 keeps its earlier text.
                        If CTemperature = 350 Then Label15.Text = ""

                End Select

                ' Runs after the Select and overrides Label15 with the governing-case text from
                ' CriticalTemperature, scaling shear by 1000 and moment by 1,000,000 as elsewhere,
                ' and forces the label visible.
                If opção9_1 Then

                    Dim VEd0 As Double = Val(CS_BendingShear.Label30.Text) 'Value of Vzd calculated in the left Span
                    Dim VEd1 As Double = Val(CS_BendingShear.Label31.Text) 'Value of Vzd calculated in the center Span

                    If CS_BendingShear.RadioButton8.Checked Then
                        Major = True
                    Else
                        Major = False
                    End If

                    Dim VEd As Double = Val(CS_BendingShear.TextBox2.Text)
                    Dim MEd As Double = Val(CS_BendingShear.TextBox3.Text)

                    Dim x1 = bendshear_94.CriticalTemperature(Major, VEd0, VEd1, VEd * 1000.0#, MEd * 1000000.0#).TextRes

                    Label15.Text = T.T("It is due to the ") & x1
                    Label15.Visible = True

                End If

                ' For opção9_2 and opção9_3 the Results message replaces whatever the Select
                ' wrote. For opção9_3 the block further down overwrites it again.
                If opção9_2 Or opção9_3 Then
                    Label15.Text = Results.lb_kyApoioEsqValidateMsg.Text
                End If
            Else
                ' Any case other than opção8 or time-to-temperature. Resistances use CTemperature,
                ' and tension, compression and shear are rounded to one decimal here instead of
                ' three.
                Select Case True
                    Case opção1
                        Label15.Text = T.T("Design tension force resistance: ") & FormatarNum(tension_1.Nrd(CTemperature) * 0.001, 1) & " kN"
                    Case opção12
                        Label15.Text = T.T("Design compression force resistance: ") & FormatarNum(crosssection_2.Nrd(CTemperature) * 0.001, 1) & " kN"
                    Case opção2
                        Dim A As Double = Val(RM_Compression.Text4.Text) * Val(RM_Compression.TextBox2.Text)
                        Dim I As Double = Val(RM_Compression.TextBox1.Text) * Val(RM_Compression.TextBox4.Text)
                        Label15.Text = T.T("Design buckling resistance: ") & FormatarNum(compression_5.Nrd(CTemperature, A, I, False).Nrd * 0.001, 3) & " kN"
                    Case opção3
                        Label15.Text = T.T("Design shear resistance: ") & FormatarNum(shear_3.Vrd(Major, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Vrd * 0.001, 1) & " kN"
                    Case opção4 Or opção5

                        If RM_Bending.optMajorAxis.Checked Then
                            Major = True
                        Else
                            Major = False
                        End If

                        k1 = Val(RM_Bending.lblK1.Text)
                        k2 = Val(RM_Bending.lblK2.Text)

                        Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                        Dim Mrd As Double
                        If EncLat Then
                            Mrd = Math.Min(bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, CTemperature, False), bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, 20, True))
                        Else
                            Mrd = Math.Min(bending_4and5.Mrd(Major, 0.0#, k1, k2, False, CTemperature, False), bending_4and5.Mrd(Major, 0.0#, k1, k2, False, 20, True))
                        End If

                        Dim MrdV As String = ""

                        Dim Vz As Double = 0.0#
                        If opção9_3 Then

                            Dim VEd0 As Double = Val(CS_BendingShear.Label30.Text) 'Value of Vzd calculated in the left Span
                            Dim VEd1 As Double = Val(CS_BendingShear.Label31.Text) 'Value of Vzd calculated in the center Span

                            If CS_BendingShear.RadioButton8.Checked Then
                                Major = True
                            Else
                                Major = False
                            End If
                            MrdV = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes
                            Mrd = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                            Vz = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

                            If Mrd > Vz Then

                                lblMomSignal.Text = "<"
                                lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance verified (") & MrdV & ")"

                                lblMom1.ForeColor = Color.Black
                                lblMom2.ForeColor = Color.Black
                                lblMom3.ForeColor = Color.Black
                                lblMom4.ForeColor = Color.Black
                                lblMomfiEd.ForeColor = Color.Black
                                lblMomfiRd.ForeColor = Color.Black
                                lblMomSignal.ForeColor = Color.Black
                            Else


                                lblMomSignal.Text = ">"
                                lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                                lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                Label15.Text = T.T("Resistance not verified (") & MrdV & ")"

                                lblMom1.ForeColor = Color.Red
                                lblMom2.ForeColor = Color.Red
                                lblMom3.ForeColor = Color.Red
                                lblMom4.ForeColor = Color.Red
                                lblMomfiEd.ForeColor = Color.Red
                                lblMomfiRd.ForeColor = Color.Red
                                lblMomSignal.ForeColor = Color.Red
                            End If
                        Else
                            If EncLat Then
                                If Mrd = bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                End If
                            Else
                                If Mrd = bending_4and5.Mrd(Major, 0.0#, k1, k2, False, 20, True) Then
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                                Else
                                    Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                                End If
                            End If
                        End If
                End Select
            End If

            ' opção9_3 is handled last, so its moment comparison and Label15 text stand whatever
            ' branch ran above. The case text follows the word "verified" directly and ends with a
            ' full stop.
            If opção9_3 Then

                Dim Mrd As Double = 0.0#
                If opção9_3 Or opção9_2 Then

                    Dim VEd0 As Double = Val(CS_BendingShear.Label30.Text) 'Value of Vzd calculated in the left Span
                    Dim VEd1 As Double = Val(CS_BendingShear.Label31.Text) 'Value of Vzd calculated in the center Span

                    If CS_BendingShear.RadioButton8.Checked Then
                        Major = True
                    Else
                        Major = False
                    End If
                    Dim MrdV As String = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).TextRes
                    Mrd = bendshear_94.Mrd_V(Major, Val(CS_BendingShear.TextBox2.Text) * 1000.0#, VEd0, VEd1, CTemperature, eta_shear, ShearEC3_1_5, ShearEC3_1_5_Stiffeners).Mrd
                    Dim Vz As Double = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

                    If Mrd > Vz Then

                        lblMomSignal.Text = "<"
                        lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                        lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance verified ") & MrdV & "."

                        lblMom1.ForeColor = Color.Black
                        lblMom2.ForeColor = Color.Black
                        lblMom3.ForeColor = Color.Black
                        lblMom4.ForeColor = Color.Black
                        lblMomfiEd.ForeColor = Color.Black
                        lblMomfiRd.ForeColor = Color.Black
                        lblMomSignal.ForeColor = Color.Black
                    Else


                        lblMomSignal.Text = ">"
                        lblMomfiEd.Text = FormatarNum(Vz * 0.000001, 3) & " kNm"
                        lblMomfiRd.Text = FormatarNum(Mrd * 0.000001, 3) & " kNm"
                        Label15.Text = T.T("Resistance not verified ") & MrdV & "."

                        lblMom1.ForeColor = Color.Red
                        lblMom2.ForeColor = Color.Red
                        lblMom3.ForeColor = Color.Red
                        lblMom4.ForeColor = Color.Red
                        lblMomfiEd.ForeColor = Color.Red
                        lblMomfiRd.ForeColor = Color.Red
                        lblMomSignal.ForeColor = Color.Red
                    End If
                Else

                    If RM_Bending.optMajorAxis.Checked Then
                        Major = True
                    Else
                        Major = False
                    End If

                    k1 = Val(RM_Bending.lblK1.Text)
                    k2 = Val(RM_Bending.lblK2.Text)

                    Dim Mcr As Double = Val(RM_Bending.txtMcr.Text)

                    If EncLat Then
                        If Mrd = bending_4and5.Mrd(Major, Mcr * 1000000.0#, k1, k2, True, 20, True) Then
                            Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = T.T("Design LTB moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                        End If
                    Else
                        If Mrd = bending_4and5.Mrd(Major, 0.0#, k1, k2, False, 20, True) Then
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & T.T(" kNm (according to EN 1993-1-1)")
                        Else
                            Label15.Text = T.T("Design moment resistance: ") & FormatarNum(Mrd * 0.000001, 3) & " kNm"
                        End If
                    End If
                End If

            End If

            ' For shear checks only, a note names the section factor used.
            Label40.Visible = False
            If opção3 Then
                Dim OtherPT = T.T("Other")
                ' And binds tighter than Or, so the two OtherProfile buttons matter only when
                ' perfil is the translated "Other". The note is written for every other shape, web
                ' wording when cExposiçãoIH.RadioButton1 is checked and flanges wording otherwise.
                If Not (perfil = "CHS" Or perfil = "SHS" Or perfil = "RHS" Or perfil = OtherPT And (OtherProfile.RadioButton3.Checked Or OtherProfile.RadioButton2.Checked)) Then
                    If cExposiçãoIH.RadioButton1.Checked Then
                        Label40.Text = T.T("(web section factor)")
                    Else
                        Label40.Text = T.T("(flanges section factor)")
                    End If
                End If
                Label40.Visible = True
            End If

        End If

        Dim dd As Integer = 0

        If Not _FogoLocalizado.fl_Lf_H_t(_FogoLocalizado.fl_CurSeparated) = 0 Then dd = 20

        ' Layout runs on every call, visible or not. A protected member with non-zero thickness
        ' gets the " (protected)" suffix, "p" in Label2, the short GroupBox1 and hidden
        ' section-factor rows.
        If protecção And Not esp_prot = 0 Then

            Label10.Text &= T.T(" (protected)")

            Label2.Text = "p"

            GroupBox1.Size = New Size(496, 62)
            GroupBox4.Location = New Point(36, 111)

            ' The compact arrangement, with GroupBox4 68 high and the boxes below 20 pixels
            ' higher, is used only for one fire whose flame stays below the ceiling, when Label44
            ' is hidden. Otherwise GroupBox4 grows to 88 for the extra flame line.
            If _FogoLocalizado.fl_Lf_H_t(_FogoLocalizado.fl_CurSeparated) = 0 And _FogoLocalizado.fl_NumSeparated = 1 Then

                GroupBox2.Location = New Point(36, 193)
                GroupBox3.Location = New Point(36, 295)
                GroupBox4.Size = New Point(496, 68)
            Else

                GroupBox2.Location = New Point(36, 213)
                GroupBox3.Location = New Point(36, 315)
                GroupBox4.Size = New Point(496, 88)
            End If

            Label6.Visible = False
            Label8.Visible = False
            Label18.Visible = False
            Label19.Visible = False
            Label20.Visible = False
            Label21.Visible = False
            Label22.Visible = False
            Label28.Visible = False

        Else

            Label10.Text &= T.T(" (unprotected)")
            Label2.Text = "m"

            ' Unprotected: "m" in Label2. When defMassividade is False, GroupBox1 grows from 62 to
            ' 86 and GroupBox4 and GroupBox2 start lower (127 rather than 111, and 201 or 221
            ' rather than 193 or 213), while GroupBox3 keeps 295 or 315.
            If Not defMassividade Then

                GroupBox1.Size = New Size(496, 86)
                GroupBox4.Location = New Point(36, 127)

                If _FogoLocalizado.fl_Lf_H_t(_FogoLocalizado.fl_CurSeparated) = 0 And _FogoLocalizado.fl_NumSeparated = 1 Then

                    GroupBox2.Location = New Point(36, 201)
                    GroupBox3.Location = New Point(36, 295)
                    GroupBox4.Size = New Point(496, 68)
                Else

                    GroupBox2.Location = New Point(36, 221)
                    GroupBox3.Location = New Point(36, 315)
                    GroupBox4.Size = New Point(496, 88)
                End If

            Else
                GroupBox1.Size = New Size(496, 62)
                GroupBox4.Location = New Point(36, 111)

                If _FogoLocalizado.fl_Lf_H_t(_FogoLocalizado.fl_CurSeparated) = 0 And _FogoLocalizado.fl_NumSeparated = 1 Then

                    GroupBox2.Location = New Point(36, 193)
                    GroupBox3.Location = New Point(36, 295)
                    GroupBox4.Size = New Point(496, 68)
                Else

                    GroupBox2.Location = New Point(36, 213)
                    GroupBox3.Location = New Point(36, 315)
                    GroupBox4.Size = New Point(496, 88)
                End If
            End If


            ' These rows are shown exactly when defMassividade is False, which matches the taller
            ' GroupBox1 chosen above.
            Label6.Visible = Not defMassividade
            Label8.Visible = Not defMassividade
            Label18.Visible = Not defMassividade
            Label19.Visible = Not defMassividade
            Label20.Visible = Not defMassividade
            Label21.Visible = Not defMassividade
            Label22.Visible = Not defMassividade
            Label28.Visible = Not defMassividade

        End If

        ' pbResultados is closed at the end of every refresh in which it is visible, whether or
        ' not the texts were rebuilt.
        If pbResultados.Visible Then pbResultados.Close()
    End Sub

    ''' <summary>
    ''' Hides this form while About is shown modally, then shows and focuses it again once the
    ''' dialog closes.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click

        ' relatorio1 runs with this form hidden through HideWindow, and the form is shown and
        ' raised only after it returns.
        HideWindow(Me)
        relatorio1()

        Me.Show()
        Me.BringToFront()


    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The menu exit uses the same ExitAll that a user close of the window reaches.
        ExitAll()
    End Sub


    ''' <summary>
    ''' Closing is cancelled except on shutdown, a task-manager close or application exit, so the
    ''' shared DefInstance is otherwise never disposed this way. A user close is sent to ExitAll,
    ''' and any other close reason just keeps the window shown.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True

        If e.CloseReason = CloseReason.UserClosing Then
            Show()
            Focus()
            ExitAll()

        Else
            Show()
            Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the chart form, whose Label2 carries the summary sentence that Actualizar wrote.
    ''' </summary>
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        HideWindow(Me)
        Gráfico.Show()
        Gráfico.BringToFront()
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click

        ' Only the value being solved for is cleared: tempo_critico in the time case, CTemperature
        ' in the temperature case. The maxima and notTmax are also reset, so a stale notTmax
        ' cannot win the priority chain in Actualizar on the next run.
        If calctempo Then tempo_critico = 0
        If calctemp Then CTemperature = 0
        _Curvas.notTmax = False
        _Curvas.TmaxAço = 0
        _Curvas.TmaxComp = 0
        Me.Hide()

        Curvas.Show()
        Curvas.BringToFront()

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        ' message and title are shared fields set before Dialog4 is filled, so they also hold this
        ' warning after the method ends.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")

        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim response As DialogResult

        response = Dialog4.ShowDialog()

        ' Only Yes goes on to clear everything; No or closing the dialog cancels the restart.
        If response <> Windows.Forms.DialogResult.Yes Then


            Exit Sub

        End If

        ' Data is cleared before the initial menu is shown, and this form is hidden last.
        reiniciarTUDO()

        InitialMenu.Show()
        InitialMenu.BringToFront()

        Me.Hide()

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' A change of selected fire refreshes only the flame labels, not the layout or the
    ''' resistances.
    ''' </summary>
    Private Sub Chama_CheckedChanged(sender As Object, e As EventArgs) Handles Chama6.CheckedChanged, Chama4.CheckedChanged, Chama3.CheckedChanged, Chama2.CheckedChanged, Chama1.CheckedChanged
        ActualizarChamaApenas()
    End Sub

    Private Sub resFogoLocalizado_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Builds the results once when the form first loads. Activated and VisibleChanged repeat
        ' the refresh afterwards.
        Actualizar()
    End Sub

    Private Sub resFogoLocalizado_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Mono without a window manager raises no Activated when the hidden window is shown again.
        If Visible Then resFogoLocalizado_Activated(sender, e)
    End Sub
End Class
