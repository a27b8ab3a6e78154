Module mdlGlobal

    ''' <summary>
    ''' Every field from here down to the CreateDC declaration is Public, so code anywhere in the
    ''' project can read or write it by name. No routine in this module reads or writes any of them,
    ''' so their meaning and units come from the code that assigns them.
    ''' </summary>
    Public gamaM1 As Double
    ''' <summary>
    ''' In a VB declaration list the As clause covers every name before it, so lyc, lzc and lTc are
    ''' all Double and start at 0. The same holds for every multi-name declaration in this module.
    ''' </summary>
    Public lyc, lzc, lTc As Double
    Public alfa_y, alfa_z, alfa_T As Double
    Public lambda_T, fi_T, chi_T As Double
    ''' <summary>
    ''' Enum fields start at the member whose value is 0, here a0, until something assigns them.
    ''' </summary>
    Public LTBCurve_y, LTBCurve_z As LTBCurveEnum
    Public Steel_curve As Boolean = True
    Public MEd, lcontr, kc, lambda_lt0, beta As Double
    Public MyEd, MzEd, NEd, VyEd, VzEd, VEd As Double
    Public GeralCase As Boolean = True
    Public LtbCurve20ºC, LtbCurve As LTBCurveEnum
    Public alfa, chi_ltmod, factor_f As Double
    Public Factor_kc As Boolean = False
    Public Cyy, Cyz, Czy, Czz, wy, wz, uy1, uz1 As Double
    Public OptTorsional As Boolean
    Public Ncry, Ncrz, NcrT, NcrTF As Double
    Public Method1 As Boolean
    Public NRk, MyRk, MzRk, Mpl_Rdy, Mpl_Rdz As Double
    Public kyy, kyz, kzy, kzz1 As Double
    Public Cmy, Cmz, CmLT, Cmy0, Cmz0 As Double
    Public lambda0, epsilon_y As Double
    Public aLT, bLT, cLT, dLT, eLT, nLT, lambda_max As Double
    Public defy, defz, defy_x, defz_x As Double
    ''' <summary>
    ''' Both start at NoMoments, the member with value 0.
    ''' </summary>
    Public MomentDiagramM1y, MomentDiagramM1Z As MomentDiagramM1Enum
    Public u0_a As Double = 0
    Public u0_b As Double = 0
    ''' <summary>
    ''' String fields without an initialiser start as Nothing. VB's = operator treats Nothing like
    ''' an empty string, but calling a method such as Contains on these fields throws until they are
    ''' assigned.
    ''' </summary>
    Public class_CS_right, class_CS_left As String
    Public alfa_s_y, alfa_h_y, alfa_s_z, alfa_h_z, alfa_s_LT, alfa_h_LT As Double
    Public psi_Cmy, psi_Cmz, psi_CmLT As Double
    Public Ms_y, Mh_y, Ms_z, Mh_z, Ms_LT, Mh_LT As Double
    Public psiM1y_Cm, psiM1z_Cm, Lltb As Double
    Public Ms_max_y, Ms_max_z, Ms_max_LT As Double
    ''' <summary>
    ''' These start at DiagramCase1, whose value is 0, and not at DiagramCase0, whose value is 3.
    ''' </summary>
    Public MomentDiagram_y, MomentDiagram_z, MomentDiagram_LT As MomentDiagramEnum
    Public Mcr0 As Double
    Public optCmy, optCmz, optkijManual As Boolean
    Public optkyy, optkyz, optkzy, optkzz As Double
    Public MyRd, MzRd, Mnyrd, Mnzrd, beta_cs, alfa_cs As Double
    Public NbyRd, NbzRd, MbyRd, MbzRd As Double
    Public Med_y, Med_z, Med_lt As Double
    Public NRk_l, MyRd_l, MzRd_l, NRk_r, MyRd_r, MzRd_r As Double
    Public Mnyrd_l, Mnzrd_l, Mnyrd_r, Mnzrd_r As Double
    Public beta_cs_l, alfa_cs_l, beta_cs_r, alfa_cs_r As Double
    Public opt_hollow_cold, opçãoShear_20ºC As Boolean
    Public zpl_NM_20ºC, eta_shear As Double
    Public opçãoViewProfile As Boolean

    ''' <summary>
    ''' Declared Ansi and bound to CreateDCA, so the string arguments are marshalled as ANSI.
    ''' </summary>
    Public Declare Ansi Function CreateDC Lib "gdi32.dll" Alias "CreateDCA" (ByVal lpszDriver As String, ByVal lpszDevice As String, ByVal lpszOutput As String, ByVal lpInitData As IntPtr) As IntPtr

    ''' <summary>
    ''' Formats with VB's Format in the current culture, then turns any comma into a point, so
    ''' results always use '.' whatever the regional settings. The formats have no group separator,
    ''' so the only comma is the decimal one. NumCasasDecimais outside 1 to 5, including 0 and
    ''' negatives, gives a whole number. Example: 12.34 with one decimal gives "12,3" under a comma
    ''' culture and is returned as "12.3".
    ''' </summary>
    Public Function FormatarNum(ByVal num As Object, Optional ByVal NumCasasDecimais As Integer = 1) As String
        ' Each pattern ends its decimal part with a 0 placeholder, and that placeholder makes
        ' every decimal position up to it print, so the number of decimals is fixed: 2.5 with
        ' three decimals gives "2.500". The "##0" integer part always shows at least one digit, so
        ' 0.4 with one decimal gives "0.4".
        Dim szFmt As String = ""
        Select Case NumCasasDecimais
            Case 5
                szFmt = "##0.####0"
            Case 4
                szFmt = "##0.###0"
            Case 3
                szFmt = "##0.##0"
            Case 2
                szFmt = "##0.#0"
            Case 1
                szFmt = "##0.0"
            Case Else
                szFmt = "##0"
        End Select

        Return Replace(Format(num, szFmt), ",", ".")
    End Function
    ''' <summary>
    ''' Translation object. T.T(text) is used for every user-facing string in this module, including
    ''' dialog texts, form captions and the series titles of the chart tables.
    ''' </summary>
    Public T As New clsTranslation

    ''' <summary>
    ''' Folder whose write access HasWritePermissions checks. CommonApplicationData is shared by all
    ''' users of the machine.
    ''' </summary>
    Public dataFolder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\FIDESC4\data"

    ''' <summary>
    ''' Folder holding the running executable, as reported by My.Application.Info.
    ''' </summary>
    Public ElefirDir As String = My.Application.Info.DirectoryPath


    ''' <summary>
    ''' Only kfy reads the property below that uses this type: Interpolation selects its carbon
    ''' steel table and Expression its closed-form curve.
    ''' </summary>
    Public Enum HowToEvaluateCriticalTemperatureEnum
        Interpolation = 0
        Expression = 1
    End Enum

    ''' <summary>
    ''' Chooses how kfy builds the carbon steel curve outside the class 4 tables: tabulated points
    ''' or the closed-form expression. Defaults to Interpolation, the enum's 0.
    ''' </summary>
    Public Property HowToEvaluateCriticalTemperature As HowToEvaluateCriticalTemperatureEnum

    Public ComboBox3SelectedIndex As Integer = 0

    ''' <summary>
    ''' Unit multipliers to MPa: a GPa value is multiplied by 1000.
    ''' </summary>
    Public GPa_units As Integer = 1000
    ''' <summary>
    ''' Multiplying by MPa_units leaves an MPa value unchanged.
    ''' </summary>
    Public MPa_units As Integer = 1

    Public byPassExitProgram As Boolean = False

    ''' <summary>
    ''' Takes the first character of the current culture's decimal separator. It is read once when
    ''' the module initialises, so a later culture change is not seen.
    ''' </summary>
    Public DecimalSeparator As Char = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    ''' <summary>
    ''' Same pattern FormatarNum uses for two decimals, so numbers formatted with it always show
    ''' exactly two decimal places.
    ''' </summary>
    Public g_Fmt As String = "##0.#0"

    ''' <summary>
    ''' A single ToolTip serves every box that TextValueOk checks, so showing the tip on one box and
    ''' hiding it on another act on the same component.
    ''' </summary>
    Public geraltooltip1 As New ToolTip
    ''' <summary>
    ''' Validates a TextBox against rules written in its Tag and colours it: WindowText when valid,
    ''' red otherwise, returning False when red. Tag forms are "" or "onlypositive" (no negatives),
    ''' "between&lt;min&gt;to&lt;max&gt;", "maximum&lt;max&gt;", "minimum&lt;min&gt;" and "any"
    ''' (always valid, colour untouched). Any other Tag allows negatives. Example: Tag "between0to1"
    ''' gives v1 = 0 and v = 1.
    ''' </summary>
    Public Function TextValueOk(ByVal obj As TextBox, ByVal txt As String) As Boolean

        Dim temp As Double
        ' v holds the upper bound and v1 the lower bound read from the Tag; each stays 0 when the
        ' Tag does not set it.
        Dim v, v1 As Double
        Dim AllowOnlyPositive As Boolean = False
        Dim ValueBetween As Boolean = False
        Dim ValueMaximum As Boolean = False
        Dim ValueMinimum As Boolean = False
        Dim tip As String = ""

        ' An empty Tag and "onlypositive" are the same rule. Or does not short-circuit, so both
        ' comparisons run every time.
        If obj.Tag = "" Or obj.Tag = "onlypositive" Then
            AllowOnlyPositive = True
        ElseIf CStr(obj.Tag).Contains("between") Then
            ValueBetween = True
            Dim mySplitList() As String
            ' Substring(7) drops the seven letters of "between", "maximum" or "minimum", which
            ' assumes the keyword opens the Tag. Val reads each piece up to its first non-numeric
            ' character.
            mySplitList = Split(CStr(obj.Tag).Substring(7), "to")
            ' After the split the second piece is the upper bound and the first the lower bound,
            ' so the Tag needs "to" after the keyword for index 1 to exist.
            v = Val(mySplitList(1))
            v1 = Val(mySplitList(0))
            tip = "Please enter a number between " & v1 & " and " & v & "!"
        ElseIf CStr(obj.Tag).Contains("maximum") Then
            ValueMaximum = True
            Dim mySplitList() As String
            mySplitList = Split(CStr(obj.Tag).Substring(7), "to")
            ' Only the first piece is read: "maximum100" gives v = 100 and leaves v1 at 0, which
            ' this rule does not use.
            v = Val(mySplitList(0))
            tip = "Maximum value = " & v & "!"
        ElseIf CStr(obj.Tag).Contains("minimum") Then
            ValueMinimum = True
            Dim mySplitList() As String
            mySplitList = Split(CStr(obj.Tag).Substring(7), "to")
            ' Same shape as the maximum rule: "minimum5" gives v1 = 5.
            v1 = Val(mySplitList(0))
            tip = "Minimum value = " & v1 & "!"
        Else
            ' No range rule applies, and negative numbers are allowed. A Tag of "any" also arrives
            ' here and is then handled by the test that follows.
            AllowOnlyPositive = False
        End If

        ' Checked only after the Tag parse. "any" matches none of the keywords, so it returns here
        ' without recolouring the box or touching the tooltip.
        If obj.Tag = "any" Then Return True


        ' Commas become points because Val only accepts '.', and this lets it read the decimals.
        ' Assigning Text moves the caret to the start, so it is put back at the end.
        If obj.Text.Contains(",") Then
            obj.Text = obj.Text.Replace(",", ".")
            obj.SelectionStart = Len(obj.Text)
        End If

        ' Text that IsNumeric accepts is read with Val. Text that fails is red, except a lone
        ' minus sign, which is what the box holds while a user starts typing a negative number.
        If IsNumeric(obj.Text) Then
            temp = Val(obj.Text)
            If ValueBetween Then
                ' Both bounds are inclusive: with "between0to1", 0 and 1 stay in WindowText colour
                ' and 1.01 turns red.
                If Val(temp) >= v1 And Val(temp) <= v Then
                    obj.ForeColor = Color.FromName("WindowText")
                Else
                    obj.ForeColor = Color.Red
                End If
            ElseIf ValueMaximum Then
                If Val(temp) <= v Then
                    obj.ForeColor = Color.FromName("WindowText")
                Else
                    obj.ForeColor = Color.Red
                End If
            ElseIf ValueMinimum Then
                If Val(temp) >= v1 Then
                    obj.ForeColor = Color.FromName("WindowText")
                Else
                    obj.ForeColor = Color.Red
                End If
            ElseIf temp < 0 Then
                If AllowOnlyPositive Then
                    obj.ForeColor = Color.Red
                Else
                    obj.ForeColor = Color.FromName("WindowText")
                End If
            Else
                obj.ForeColor = Color.FromName("WindowText")
            End If
        ElseIf obj.Text = "-" Then
            If AllowOnlyPositive Then
                obj.ForeColor = Color.Red
            Else
                obj.ForeColor = Color.FromName("WindowText")
            End If
        Else
            ' Every other non-numeric text is red, the empty string included.
            obj.ForeColor = Color.Red
        End If

        ' Empty text is red and returns False, but no tooltip is shown for it. ShowAlways lets the
        ' tooltip appear even when the form is not active. tip stays empty for Tags without a
        ' range.
        If obj.ForeColor = Drawing.Color.Red And obj.Text <> "" Then
            '''''''''' DISPLAY TOOLTIP
            geraltooltip1.ToolTipIcon = 0
            ' ToolTipIcon 0 is ToolTipIcon.None, so with the empty title the balloon shows only
            ' the text held in tip.
            geraltooltip1.ToolTipTitle = ""
            geraltooltip1.ShowAlways = True
            ' Show ties the tip to obj, so it appears next to the box that was just validated.
            geraltooltip1.Show(tip, obj)


        Else
            ' Runs for valid values and for empty text, so a tip left by an earlier invalid entry
            ' disappears once the entry is corrected or cleared.
            geraltooltip1.Hide(obj)
        End If

        ' Every path except the "any" Tag ends here, so the return value always matches the colour
        ' set above.
        If obj.ForeColor = Drawing.Color.Red Then Return False Else Return True

    End Function

    ''' <summary>
    ''' True maps to 1 and False to 0; Num2Bool reads 1 back as True.
    ''' </summary>
    Public Function Bool2Num(ByVal b As Boolean) As Short
        If b Then Return 1 Else Return 0
    End Function

    ''' <summary>
    ''' Any value other than 1, including negatives and 2, maps to False.
    ''' </summary>
    Public Function Num2Bool(ByVal Num As Short) As Boolean
        If Num = 1 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Reads the colour that TextValueOk left, so TextValueOk has to run on the current text first.
    ''' Hidden, disabled and empty boxes count as valid here, even though TextValueOk returns False
    ''' for empty text.
    ''' </summary>
    Public Function TextValueValid(ByVal x As TextBox) As Boolean

        ' Hidden or disabled boxes pass before their colour is read, so a box left red and then
        ' hidden or disabled no longer makes this check fail.
        If Not (x.Visible) Or Not (x.Enabled) Then
            Return True
        End If
        If x.Text = "" Then
            Return True
        ElseIf x.ForeColor = (Color.Red) Then
            Return False
        Else
            Return True
        End If
    End Function

    Public SSActive As Boolean = False

    ''' <summary>
    ''' GoingExit is set before Application.Exit, so it is already True while the open forms receive
    ''' their closing events. Only a Yes result exits.
    ''' </summary>
    Public Sub ExitAll()


        ' message and title are module fields, so the question stays in message after the dialog
        ' closes and title no longer holds "FIDESC4" for any later reader.
        message = T.T("Are you sure you want to exit?")
        title = T.T("Exit")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim DR As System.Windows.Forms.DialogResult
        ' ShowDialog blocks until the dialog closes; any result other than Yes leaves the program
        ' running and GoingExit unchanged.
        DR = Dialog4.ShowDialog
        If DR = Windows.Forms.DialogResult.Yes Then
            GoingExit = True
            Application.Exit()
            ' Application.Exit returns to its caller after asking the open forms to close, so
            ' Splash.Close still runs.
            Splash.Close()
        End If
    End Sub
    ''' <summary>
    ''' The section whose ActualTipoAco and selected_steel kfy, kE and the stainless steel tables
    ''' read on every call. reiniciarTUDO and reiniciarTUDO20ºC set its grade back to "S235".
    ''' </summary>
    Public profile As New clsSection

    Public other_profile As Byte
    Public momLT_MQ As Double = 0

    Public demo As Boolean = False


    ''' <summary>
    ''' Starts as "FIDESC4"; ExitAll overwrites it with the translated word "Exit".
    ''' </summary>
    Public title As String = "FIDESC4"

    Public OptionsMenuVisible As Boolean = True


    Public selected_profile_serie As String = ""
    Public selected_section_name As String = ""
    Public selected_steel_name As String = ""

    ''' <summary>
    ''' Shared text for dialogs: HasWritePermissions empties it after copying it into a label, while
    ''' ExitAll leaves its question in it.
    ''' </summary>
    Public message As String
    ''' <summary>
    ''' A separate field from err_mensagem, which is declared further down.
    ''' </summary>
    Public err_message As String

    Public gamaMfi As Double
    Public gamaM0 As Double

    ''' <summary>
    ''' The shared message variable is cleared once its text is in the label. The function returns
    ''' False only after the dialog has closed.
    ''' </summary>
    Public Function HasWritePermissions() As Boolean

        ' clsPermissions.CanWrite alone decides the result, and dataFolder is checked as it was
        ' computed when the module initialised.
        Dim pc As New clsPermissions
        If Not pc.CanWrite(dataFolder) Then
            ' The translated sentences surround the folder path, which is inserted unchanged; each
            ' vbCrLf pair leaves a blank line between the two sentences.
            message = T.T("You don't have write permissions on the folder ") & dataFolder & "." & vbCrLf & vbCrLf & T.T("To continue FIDESC4 needs to have write permission on this folder.")
            dlgPermissions.Label1.Text = message
            message = ""
            dlgPermissions.BringToFront()
            dlgPermissions.ShowDialog()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' When True, kfy uses the second carbon class 4 table.
    ''' </summary>
    Public Property FrenchAnnex As Boolean = False

    Public Property eta_opt As Boolean = True

    ''' <summary>
    ''' Items are cleared and refilled before SelectedIndex is set to 0, because setting an index on
    ''' an empty ComboBox throws. ComboBox1 has to hold at least one item already.
    ''' </summary>
    Public Sub resetLTB()
        ' Every member in this block is reached through the LateralBuckling form.
        With LateralBuckling
            .ComboBox2.Items.Clear()
            .ComboBox2.Items.Add(T.T("Pin ends and uniform load"))
            .ComboBox2.Items.Add(T.T("End moments and uniform load"))
            .ComboBox2.Items.Add(T.T("Pin ends and one point load"))
            .ComboBox2.Items.Add(T.T("End moments and point load"))
            .ComboBox2.Items.Add(T.T("Pin ends and two point loads"))
            ' Index 0 picks "Pin ends and uniform load", the first item just added.
            .ComboBox2.SelectedIndex = 0
            .ComboBox2.Enabled = True
            ' ComboBox2 ends up filled, selected and enabled but hidden. Label2, GroupBox2,
            ' PictureBox2 and Panels 2 to 4 are hidden as well, while Label3, Label5, Label11,
            ' Panel1 and TextBox1 are shown.
            .ComboBox2.Visible = False
            ' Setting SelectedIndex raises SelectedIndexChanged when the index actually changes,
            ' so a handler attached to either box runs inside this reset. The visibility settings
            ' that follow are applied after such a handler, so they are the ones that remain.
            .ComboBox1.SelectedIndex = 0
            .ComboBox1.Enabled = True
            .Label2.Visible = False
            .Label3.Visible = True
            .Label5.Visible = True
            .Label11.Visible = True
            .Panel1.Visible = (True)
            .TextBox1.Visible = True
            .GroupBox2.Visible = False
            .PictureBox2.Visible = False
            .Panel2.Visible = False
            .Panel3.Visible = (False)
            .Panel4.Visible = (False)
            ' The picture is loaded from the project resources on every call, replacing whatever
            ' image the box held.
            .PictureBox1.Image = My.Resources.EncLat_CTransv
        End With
    End Sub
    ''' <summary>
    ''' kfy and TemperaturaFuncao_de_kfy each have a parameter with this same name, which hides the
    ''' field inside them. Callers have to pass the value themselves; leaving it out means False
    ''' whatever this field holds. reiniciar sets the field to False.
    ''' </summary>
    Public isClass4 As Boolean = False


    Public section As String
    Public classe As String
    Public ClasseApoioEsq As String
    Public ClasseApoioDir As String

    Public MajorAxis As Boolean

    Public k1, k2 As Double
    Public MyfiEd, MzfiEd, VyfiEd, VzfiEd, VfiEd As Double
    Public s As Double
    Public LTB_Curve As String
    Public lambda_lt, lambda_ltt, fi_lt, chi_lt, chi_lt_f, u_lt, k_lt As Double
    Public lambda_z, lambda_zt, lambda_y, lambda_yt As Double
    Public fi_y, fi_z, chi_z, chi_y, chi As Double
    ''' <summary>
    ''' kfy declares a local ky in its Expression branch, which hides this field there, so kfy never
    ''' writes it.
    ''' </summary>
    Public uy, uz, ky, kzz As Double
    Public betaMy, betaMz, betaMLT As Double
    Public betaM_y, betaM_z, betaM_lt As Double
    Public lfiyc, lfizc As Double

    ''' <summary>
    ''' Span used about the y axis. CalcularMomento passes Ly / 1000 as the length, so Ly = 4000
    ''' gives l = 4. reiniciar sets it to 0 when opção6 is on and no load option is kept.
    ''' </summary>
    Public Ly As Double
    ''' <summary>
    ''' Span used about the z axis, handled the same way as Ly.
    ''' </summary>
    Public Lz As Double
    Public L_LTB As Double
    Public BendingDiagrams_y, BendingDiagrams_z As BendingDiagramsEnum
    Public DiagramaMomentosPsi, DiagramaMomentosValor As String
    Public lficontr As Double
    Public C1, C2, C3, Mcr, MfiEd As Double
    ''' <summary>
    ''' psi is read by CalcFactorF together with MomentDiagram.
    ''' </summary>
    Public zg, kz, kw, psi, loadvalue, moment, zj, psi_f As Double
    Public same As Boolean
    ''' <summary>
    ''' Starts at EndMomentLoad, value 0, so CalcFactorF applies its psi formula until this field is
    ''' assigned.
    ''' </summary>
    Public MomentDiagram As BendingMomentDiagramEnum
    Public BendingDiagrams_LT As BendingDiagramsEnum
    Public load_LT, psi_LT, M1_LT As Double
    Public same_LT As Boolean
    Public FlexaoCompostaL, FlexaoCompostaL_ As Double
    Public _desc_My As Double = 0
    Public _desc_Mz As Double = 0
    Public _desc_x As Double = 0
    Public Axis As AxisEnum
    Public ShearEC3_1_5_Stiffeners As StiffenersShearEnum
    Public ShearEC3_1_5 As Boolean
    Public hw, lambda_w, chi_w, VbwRd, epsilon_w As Double
    Public lambda_wfi, chi_wfi, VbwfiRd, epsilon_wfi As Double
    Public hw_20ºC, lambda_w_20ºC, chi_w_20ºC, VbwRd_20ºC As Double
    Public MplRdV_20ºC, MfRdV_20ºC, MplRdV, MfRdV As Double
    ''' <summary>
    ''' Starts at UpperFlange, value 0.
    ''' </summary>
    Public position_zg As PointOfLoadEnum

    ''' <summary>
    ''' Starts as two rows of one zero each: the numbers in New Double(1, 0) are upper bounds, not
    ''' lengths.
    ''' </summary>
    Public mTemperatura(,) As Double = New Double(1, 0) {}



    ''' <summary>
    ''' Inverse of kfy: returns the temperature at which kfy equals valor_kfy. It finds the
    ''' 100-degree band (20 to 100 for the lowest) that brackets the value and interpolates linearly
    ''' inside it. Bands are tested from the hot end, which assumes kfy never rises with temperature
    ''' for the current steel, class and settings. isClass4 and ignoreMySettings are passed through
    ''' so the inverse reads the same curve as the forward call.
    ''' </summary>
    Public Function TemperaturaFuncao_de_kfy(ByVal valor_kfy As Double, Optional ByVal isClass4 As Boolean = False, Optional ByVal ignoreMySettings As Boolean = False) As Double

        ' Stays 0 when no Case matches. A NaN input fails every comparison and returns 0 this way.
        Dim temp As Double

        ' Each Case calls kfy again until one matches, and the matching band calls it twice more,
        ' so a value near 20 degrees costs up to 15 kfy calls. kfy reads profile and the settings
        ' on each call, so the result reflects their state during this call.
        Select Case valor_kfy
            ' Any value at or below the 1200-degree factor returns 0, not 1200; this includes
            ' negative input. That factor is 0 for the tables and about 0.0085 in Expression mode.
            Case Is <= kfy(1200, isClass4, ignoreMySettings)
                temp = 0
            Case Is <= kfy(1100, isClass4, ignoreMySettings)
                ' Example, carbon steel outside class 4 in Interpolation mode: 0.01 fails the 1200
                ' test (0) and passes this one (0.02), giving 1100 + 100 * (0.01 - 0.02) / (0 -
                ' 0.02) = 1150 degrees.
                temp = interpol(kfy(1100, isClass4, ignoreMySettings), valor_kfy, kfy(1200, isClass4, ignoreMySettings), 1100, 1200)
            Case Is <= kfy(1000, isClass4, ignoreMySettings)
                temp = interpol(kfy(1000, isClass4, ignoreMySettings), valor_kfy, kfy(1100, isClass4, ignoreMySettings), 1000, 1100)
            Case Is <= kfy(900, isClass4, ignoreMySettings)
                temp = interpol(kfy(900, isClass4, ignoreMySettings), valor_kfy, kfy(1000, isClass4, ignoreMySettings), 900, 1000)
            Case Is <= kfy(800, isClass4, ignoreMySettings)
                temp = interpol(kfy(800, isClass4, ignoreMySettings), valor_kfy, kfy(900, isClass4, ignoreMySettings), 800, 900)
            Case Is <= kfy(700, isClass4, ignoreMySettings)
                temp = interpol(kfy(700, isClass4, ignoreMySettings), valor_kfy, kfy(800, isClass4, ignoreMySettings), 700, 800)
            ' A value that failed the 700 test and passes this one lies between the factors at 700
            ' and 600 degrees, so the interpolation runs between exactly those two points. Every
            ' Case follows this pattern.
            Case Is <= kfy(600, isClass4, ignoreMySettings)
                temp = interpol(kfy(600, isClass4, ignoreMySettings), valor_kfy, kfy(700, isClass4, ignoreMySettings), 600, 700)
            ' Example, carbon steel in Interpolation mode: 0.6 fails the 600 test (0.47) and
            ' passes this one (0.78). The result is 500 + 100 * (0.6 - 0.78) / (0.47 - 0.78) ≈ 558
            ' degrees.
            Case Is <= kfy(500, isClass4, ignoreMySettings)
                temp = interpol(kfy(500, isClass4, ignoreMySettings), valor_kfy, kfy(600, isClass4, ignoreMySettings), 500, 600)
            ' For carbon steel in Interpolation mode an input of exactly 1.0 stops here and
            ' returns 400. This test is reached before the flat bands below, where both ends would
            ' be 1.0.
            Case Is <= kfy(400, isClass4, ignoreMySettings)
                temp = interpol(kfy(400, isClass4, ignoreMySettings), valor_kfy, kfy(500, isClass4, ignoreMySettings), 400, 500)
            Case Is <= kfy(300, isClass4, ignoreMySettings)
                temp = interpol(kfy(300, isClass4, ignoreMySettings), valor_kfy, kfy(400, isClass4, ignoreMySettings), 300, 400)
            Case Is <= kfy(200, isClass4, ignoreMySettings)
                temp = interpol(kfy(200, isClass4, ignoreMySettings), valor_kfy, kfy(300, isClass4, ignoreMySettings), 200, 300)
            Case Is <= kfy(100, isClass4, ignoreMySettings)
                temp = interpol(kfy(100, isClass4, ignoreMySettings), valor_kfy, kfy(200, isClass4, ignoreMySettings), 100, 200)
            Case Is <= kfy(20, isClass4, ignoreMySettings)
                ' This band's ends are 20 and 100 degrees, so interpol scales over 80 degrees
                ' rather than 100.
                temp = interpol(kfy(20, isClass4, ignoreMySettings), valor_kfy, kfy(100, isClass4, ignoreMySettings), 20, 100)
            ' Values at or above the 20-degree factor return 20. For stainless steel outside class
            ' 4 that factor is above 1 (about 1.35 for cold-formed Grade 1.4301), so inputs
            ' between 1 and that figure still land in the 20 to 100 band.
            Case Is >= kfy(20, isClass4, ignoreMySettings)
                temp = 20
        End Select

        Return temp
    End Function


    Public kfy_calc As Byte = 0
    ''' <summary>
    ''' Yield strength reduction factor at temperatura. The source is chosen in this order:
    ''' stainless class 4 tables by grade, stainless curves by fabrication type, carbon class 4
    ''' tables, then the carbon Interpolation table or the closed-form expression. Every table
    ''' returns 0 above 1200 degrees.
    ''' </summary>
    Public Function kfy(ByVal temperatura As Double, Optional ByVal isClass4 As Boolean = False, Optional ByVal ignoreMySettings As Boolean = False) As Double
        ' In every table branch below, a NaN temperature fails all comparisons and leaves temp at
        ' 0.
        Dim temp As Double = 0

        ' Stainless sections (anything other than Carbono) return from inside this block in the
        ' listed cases. A class 4 section whose grade is none of the five names falls through to
        ' the carbon steel branches below. So does a non-class-4 section whose ActualTipoAco
        ' matches none of the four fabrication cases.
        If profile.ActualTipoAco <> clsSection.enumTiposAco.Carbono Then 'perfil inoxidável
            If isClass4 Then
                ' Class 4 stainless steel uses one table per grade. Each table returns 0 above
                ' 1200 degrees and 1.0 at or below 20 degrees.
                Select Case profile.selected_steel
                    Case "Grade 1.4301"
                        ' Inside each Case block this local T is a Double that hides the
                        ' module-level translation object T, so T.T(...) cannot be called here.
                        Dim T As Double
                        T = temperatura
                        If T > 1200 Then
                            temp = 0.0
                        ElseIf T > 1100 Then
                            temp = 0.03 - 0.03 * (temperatura - 1100) / 100
                        ElseIf T > 1000 Then
                            temp = 0.06 - 0.03 * (temperatura - 1000) / 100
                        ElseIf T > 900 Then
                            temp = 0.14 - 0.08 * (temperatura - 900) / 100
                        ElseIf T > 800 Then
                            temp = 0.27 - 0.13 * (temperatura - 800) / 100
                        ElseIf T > 700 Then
                            temp = 0.4 - 0.13 * (temperatura - 700) / 100
                        ElseIf T > 600 Then
                            temp = 0.49 - 0.09 * (temperatura - 600) / 100
                        ElseIf T > 500 Then
                            ' Example, Grade 1.4301 at 550 degrees: 0.54 - 0.05 * 50 / 100 =
                            ' 0.515.
                            temp = 0.54 - 0.05 * (temperatura - 500) / 100
                        ElseIf T > 400 Then
                            temp = 0.6 - 0.06 * (temperatura - 400) / 100
                        ElseIf T > 300 Then
                            temp = 0.64 - 0.04 * (temperatura - 300) / 100
                        ElseIf T > 200 Then
                            temp = 0.68 - 0.04 * (temperatura - 200) / 100
                        ElseIf T > 100 Then
                            temp = 0.82 - 0.14 * (temperatura - 100) / 100
                        ElseIf T > 20 Then
                            ' This band divides by 80 because it spans 20 to 100. At exactly 100
                            ' it gives 1 - 0.18 = 0.82, the value where the band above starts, so
                            ' the table has no step.
                            temp = 1 - 0.18 * (temperatura - 20) / 80
                        ElseIf T <= 20 Then
                            temp = 1.0
                        End If

                        ' Assigning the function name and then leaving with Exit Function returns
                        ' temp at once, so the carbon steel branches below never run for a matched
                        ' grade.
                        kfy = temp
                        Exit Function
                    Case "Grade 1.4401/1.4404"
                        Dim T As Double
                        T = temperatura
                        If T > 1200 Then
                            temp = 0.0
                        ElseIf T > 1100 Then
                            temp = 0.05 - 0.05 * (temperatura - 1100) / 100
                        ElseIf T > 1000 Then
                            temp = 0.1 - 0.05 * (temperatura - 1000) / 100
                        ElseIf T > 900 Then
                            temp = 0.19 - 0.09 * (temperatura - 900) / 100
                        ElseIf T > 800 Then
                            temp = 0.4 - 0.21 * (temperatura - 800) / 100
                        ElseIf T > 700 Then
                            temp = 0.51 - 0.11 * (temperatura - 700) / 100
                        ElseIf T > 600 Then
                            ' Example, Grade 1.4401/1.4404 at 650 degrees: 0.61 - 0.1 * 0.5 =
                            ' 0.56.
                            temp = 0.61 - 0.1 * (temperatura - 600) / 100
                        ElseIf T > 500 Then
                            temp = 0.63 - 0.02 * (temperatura - 500) / 100
                        ElseIf T > 400 Then
                            temp = 0.66 - 0.03 * (temperatura - 400) / 100
                        ElseIf T > 300 Then
                            temp = 0.71 - 0.05 * (temperatura - 300) / 100
                        ElseIf T > 200 Then
                            temp = 0.76 - 0.05 * (temperatura - 200) / 100
                        ElseIf T > 100 Then
                            temp = 0.88 - 0.12 * (temperatura - 100) / 100
                        ElseIf T > 20 Then
                            temp = 1 - 0.12 * (temperatura - 20) / 80
                        ElseIf T <= 20 Then
                            temp = 1.0
                        End If

                        kfy = temp
                        Exit Function
                    Case "Grade 1.4571"
                        Dim T As Double
                        T = temperatura
                        If T > 1200 Then
                            temp = 0.0
                        ElseIf T > 1100 Then
                            temp = 0.075 - 0.075 * (temperatura - 1100) / 100
                        ElseIf T > 1000 Then
                            temp = 0.15 - 0.075 * (temperatura - 1000) / 100
                        ElseIf T > 900 Then
                            temp = 0.28 - 0.13 * (temperatura - 900) / 100
                        ElseIf T > 800 Then
                            temp = 0.5 - 0.22 * (temperatura - 800) / 100
                        ElseIf T > 700 Then
                            temp = 0.59 - 0.09 * (temperatura - 700) / 100
                        ElseIf T > 600 Then
                            temp = 0.66 - 0.07 * (temperatura - 600) / 100
                        ElseIf T > 500 Then
                            temp = 0.69 - 0.03 * (temperatura - 500) / 100
                        ElseIf T > 400 Then
                            ' Example, Grade 1.4571 at 450 degrees: 0.72 - 0.03 * 0.5 = 0.705.
                            temp = 0.72 - 0.03 * (temperatura - 400) / 100
                        ElseIf T > 300 Then
                            temp = 0.77 - 0.05 * (temperatura - 300) / 100
                        ElseIf T > 200 Then
                            temp = 0.83 - 0.06 * (temperatura - 200) / 100
                        ElseIf T > 100 Then
                            temp = 0.89 - 0.06 * (temperatura - 100) / 100
                        ElseIf T > 20 Then
                            temp = 1 - 0.11 * (temperatura - 20) / 80
                        ElseIf T <= 20 Then
                            temp = 1.0
                        End If

                        kfy = temp
                        Exit Function
                    Case "Grade 1.4003"
                        Dim T As Double
                        T = temperatura
                        If T > 1200 Then
                            temp = 0.0
                        ElseIf T > 1100 Then
                            temp = 0.035 - 0.035 * (temperatura - 1100) / 100
                        ElseIf T > 1000 Then
                            temp = 0.07 - 0.035 * (temperatura - 1000) / 100
                        ElseIf T > 900 Then
                            temp = 0.1 - 0.03 * (temperatura - 900) / 100
                        ElseIf T > 800 Then
                            temp = 0.13 - 0.03 * (temperatura - 800) / 100
                        ElseIf T > 700 Then
                            temp = 0.19 - 0.06 * (temperatura - 700) / 100
                        ElseIf T > 600 Then
                            temp = 0.45 - 0.26 * (temperatura - 600) / 100
                        ElseIf T > 500 Then
                            ' Grade 1.4003 falls fastest between 500 and 700 degrees: at 550 this
                            ' band gives 0.8 - 0.35 * 0.5 = 0.625.
                            temp = 0.8 - 0.35 * (temperatura - 500) / 100
                        ElseIf T > 400 Then
                            temp = 0.91 - 0.11 * (temperatura - 400) / 100
                        ElseIf T > 300 Then
                            temp = 0.98 - 0.07 * (temperatura - 300) / 100
                        ElseIf T > 200 Then
                            temp = 1 - 0.02 * (temperatura - 200) / 100
                        ElseIf T > 100 Then
                            ' From 20 to 200 degrees both bands multiply by 0, so Grade 1.4003
                            ' stays at exactly 1.0 up to 200 degrees. The (temperatura - 100) term
                            ' in the band below has no effect for the same reason.
                            temp = 1 - 0 * (temperatura - 100) / 100
                        ElseIf T > 20 Then
                            temp = 1 - 0 * (temperatura - 100) / 100
                        ElseIf T <= 20 Then
                            temp = 1.0
                        End If

                        kfy = temp
                        Exit Function
                    Case "Grade 1.4462"  'DUPLEX
                        Dim T As Double
                        T = temperatura
                        If T > 1200 Then
                            temp = 0.0
                        ElseIf T > 1100 Then
                            ' Example, Grade 1.4462 at 1150 degrees: 0.015 - 0.015 * 0.5 = 0.0075.
                            temp = 0.015 - 0.015 * (temperatura - 1100) / 100
                        ElseIf T > 1000 Then
                            temp = 0.03 - 0.015 * (temperatura - 1000) / 100
                        ElseIf T > 900 Then
                            temp = 0.1 - 0.07 * (temperatura - 900) / 100
                        ElseIf T > 800 Then
                            temp = 0.26 - 0.16 * (temperatura - 800) / 100
                        ElseIf T > 700 Then
                            temp = 0.37 - 0.11 * (temperatura - 700) / 100
                        ElseIf T > 600 Then
                            temp = 0.56 - 0.19 * (temperatura - 600) / 100
                        ElseIf T > 500 Then
                            ' Example, Grade 1.4462 at 550 degrees: 0.65 - 0.09 * 0.5 = 0.605.
                            temp = 0.65 - 0.09 * (temperatura - 500) / 100
                        ElseIf T > 400 Then
                            temp = 0.72 - 0.07 * (temperatura - 400) / 100
                        ElseIf T > 300 Then
                            temp = 0.75 - 0.03 * (temperatura - 300) / 100
                        ElseIf T > 200 Then
                            temp = 0.8 - 0.05 * (temperatura - 200) / 100
                        ElseIf T > 100 Then
                            temp = 0.91 - 0.11 * (temperatura - 100) / 100
                        ElseIf T > 20 Then
                            temp = 1 - 0.09 * (temperatura - 20) / 80
                        ElseIf T <= 20 Then
                            temp = 1.0
                        End If

                        kfy = temp
                        Exit Function
                End Select
            Else
                ' Outside class 4, the stainless curve depends first on the fabrication type and
                ' then on the grade. These functions read profile.selected_steel themselves and
                ' return 0 for a grade they do not list.
                Select Case profile.ActualTipoAco
                    Case clsSection.enumTiposAco.Enformagem_a_Frio
                        kfy = kfySSCold(temperatura)
                        Exit Function
                    Case clsSection.enumTiposAco.Enformagem_a_Quente_TipoB
                        kfy = kfySSHot1(temperatura)
                        Exit Function
                    Case clsSection.enumTiposAco.Enformagem_a_Quente_TipoC
                        kfy = kfySSHot2(temperatura)
                        Exit Function
                    Case clsSection.enumTiposAco.Seccoes_Compostas
                        kfy = kfySSSections(temperatura)
                        Exit Function
                End Select
            End If
        End If

        ' VB's And binds tighter than Or, so this reads (isClass4 And setting = 0) Or (isClass4
        ' And ignoreMySettings). The class 4 tables apply only to class 4 sections, either when
        ' the stored setting is 0 or when the caller asks to ignore it. And and Or do not
        ' short-circuit, so both operands are always evaluated.
        If isClass4 And My.Settings.HowToCalculateCS = 0 Or isClass4 And ignoreMySettings Then

            ' Two carbon class 4 tables, with FrenchAnnex selecting the second. Both hold 1.0 up
            ' to 100 degrees and reach 0 at 1200.
            If Not FrenchAnnex Then
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    temp = 0.0
                ElseIf T > 1100 Then
                    temp = 0.02 - 0.02 * (temperatura - 1100) / 100
                ElseIf T > 1000 Then
                    temp = 0.03 - 0.01 * (temperatura - 1000) / 100
                ElseIf T > 900 Then
                    temp = 0.05 - 0.02 * (temperatura - 900) / 100
                ElseIf T > 800 Then
                    temp = 0.07 - 0.02 * (temperatura - 800) / 100
                ElseIf T > 700 Then
                    temp = 0.13 - 0.06 * (temperatura - 700) / 100
                ElseIf T > 600 Then
                    temp = 0.3 - 0.17 * (temperatura - 600) / 100
                ElseIf T > 500 Then
                    ' Example, first table at 550 degrees: 0.53 - 0.23 * 0.5 = 0.415.
                    temp = 0.53 - 0.23 * (temperatura - 500) / 100
                ElseIf T > 400 Then
                    temp = 0.65 - 0.12 * (temperatura - 400) / 100
                ElseIf T > 300 Then
                    temp = 0.78 - 0.13 * (temperatura - 300) / 100
                ElseIf T > 200 Then
                    temp = 0.89 - 0.11 * (temperatura - 200) / 100
                ElseIf T > 100 Then
                    ' At exactly 100 degrees this band is skipped and the next line gives 1.0;
                    ' just above 100 the band also starts from 1, so the curve is continuous.
                    temp = 1 - 0.11 * (temperatura - 100) / 100
                ElseIf T <= 100 Then
                    temp = 1.0
                End If
                kfy = temp
            Else
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    temp = 0.0
                ElseIf T > 1100 Then
                    temp = 0.016 - 0.016 * (temperatura - 1100) / 100
                ElseIf T > 1000 Then
                    temp = 0.032 - 0.016 * (temperatura - 1000) / 100
                ElseIf T > 900 Then
                    temp = 0.048 - 0.016 * (temperatura - 900) / 100
                ElseIf T > 800 Then
                    temp = 0.078 - 0.03 * (temperatura - 800) / 100
                ElseIf T > 700 Then
                    temp = 0.15 - 0.072 * (temperatura - 700) / 100
                ElseIf T > 600 Then
                    temp = 0.318 - 0.168 * (temperatura - 600) / 100
                ElseIf T > 500 Then
                    ' Example, second table at 550 degrees: 0.557 - 0.239 * 0.5 = 0.4375, slightly
                    ' above the first table's 0.415.
                    temp = 0.557 - 0.239 * (temperatura - 500) / 100
                ElseIf T > 400 Then
                    temp = 0.694 - 0.137 * (temperatura - 400) / 100
                ElseIf T > 300 Then
                    temp = 0.793 - 0.099 * (temperatura - 300) / 100
                ElseIf T > 200 Then
                    temp = 0.896 - 0.103 * (temperatura - 200) / 100
                ElseIf T > 100 Then
                    temp = 1 - 0.104 * (temperatura - 100) / 100
                ElseIf T <= 100 Then
                    temp = 1.0
                End If
                kfy = temp
            End If

        ElseIf HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation Then


            ' Carbon steel table for Interpolation mode: 1.0 up to 400 degrees, then linear
            ' between 100-degree points. Example: at 550 degrees it gives 0.78 - 0.31 * 0.5 =
            ' 0.625.
            Dim T As Double
            T = temperatura
            If T > 1200 Then
                temp = 0.0
            ElseIf T > 1100 Then
                temp = 0.02 - 0.02 * (temperatura - 1100) / 100
            ElseIf T > 1000 Then
                temp = 0.04 - 0.02 * (temperatura - 1000) / 100
            ElseIf T > 900 Then
                temp = 0.06 - 0.02 * (temperatura - 900) / 100
            ElseIf T > 800 Then
                temp = 0.11 - 0.05 * (temperatura - 800) / 100
            ElseIf T > 700 Then
                temp = 0.23 - 0.12 * (temperatura - 700) / 100
            ElseIf T > 600 Then
                temp = 0.47 - 0.24 * (temperatura - 600) / 100
            ElseIf T > 500 Then
                temp = 0.78 - 0.31 * (temperatura - 500) / 100
            ElseIf T > 400 Then
                ' At exactly 500 degrees this band gives 1 - 0.22 = 0.78, where the band above
                ' starts; at 450 it gives 0.89.
                temp = 1 - 0.22 * (temperatura - 400) / 100
            ElseIf T <= 400 Then
                temp = 1.0
            End If
            kfy = temp
        Else
            Dim ky As Double
            ' Closed form used when HowToEvaluateCriticalTemperature is Expression. The exponent
            ' is -1/3.833, so solving for temperature gives 482 + 39.19 * ln(1 / (0.9674 *
            ' k^3.833) - 1). Example: at 482 degrees the exponential is 1, giving (0.9674 *
            ' 2)^(-0.2609) ≈ 0.842. At 1200 degrees it gives about 0.0085, not 0.
            ky = (0.9674 * (Math.Exp((temperatura - 482) / 39.19) + 1)) ^ (-0.26089225150013046)

            ' Near room temperature the expression slightly exceeds 1 (about 1.009 at 20 degrees),
            ' so it is capped to keep the result a reduction factor.
            If ky > 1 Then ky = 1


            ' Unlike the tables, this branch never reaches 0: at 2000 degrees it still gives about
            ' 4e-5. A NaN temperature comes back as NaN, because NaN > 1 is False and the cap does
            ' not apply.
            kfy = ky
        End If


    End Function

    ''' <summary>
    ''' Inverse of kE, built like TemperaturaFuncao_de_kfy, so it follows the same carbon or
    ''' stainless curve that kE uses. Values at or below kE(1200) return 0 and values at or above
    ''' kE(20) return 20. For carbon steel an input of exactly 1.0 returns 100, because the
    ''' 100-degree test is reached before the flat 20 band.
    ''' </summary>
    Public Function TemperaturaFuncao_de_kE(ByVal valor_ke As Double) As Double

        ' Stays 0 when no Case matches, which is what happens for a NaN input.
        Dim temp As Double

        ' Each Case calls kE again, and kE reads profile on every call, so the curve inverted is
        ' the one profile selects during this call. kE takes no class 4 argument, so the section
        ' class does not change the result.
        Select Case valor_ke
            Case Is <= kE(1200)
                temp = 0
            Case Is <= kE(1100)
                temp = interpol(kE(1100), valor_ke, kE(1200), 1100, 1200)
            Case Is <= kE(1000)
                temp = interpol(kE(1000), valor_ke, kE(1100), 1000, 1100)
            Case Is <= kE(900)
                temp = interpol(kE(900), valor_ke, kE(1000), 900, 1000)
            Case Is <= kE(800)
                temp = interpol(kE(800), valor_ke, kE(900), 800, 900)
            Case Is <= kE(700)
                temp = interpol(kE(700), valor_ke, kE(800), 700, 800)
            Case Is <= kE(600)
                ' Example, carbon steel: 0.22 fails the 700 test (0.13) and passes this one
                ' (0.31), giving 600 + 100 * (0.22 - 0.31) / (0.13 - 0.31) = 650 degrees, the
                ' inverse of the kE example.
                temp = interpol(kE(600), valor_ke, kE(700), 600, 700)
            Case Is <= kE(500)
                temp = interpol(kE(500), valor_ke, kE(600), 500, 600)
            Case Is <= kE(400)
                temp = interpol(kE(400), valor_ke, kE(500), 400, 500)
            Case Is <= kE(300)
                temp = interpol(kE(300), valor_ke, kE(400), 300, 400)
            Case Is <= kE(200)
                temp = interpol(kE(200), valor_ke, kE(300), 200, 300)
            Case Is <= kE(100)
                temp = interpol(kE(100), valor_ke, kE(200), 100, 200)
            Case Is <= kE(20)
                ' For stainless steel kESS gives 1.0 at 20 and 0.96 at 100, so 0.98 lands here: 20
                ' + 80 * (0.98 - 1) / (0.96 - 1) = 60 degrees. For carbon steel both ends are 1.0
                ' and no value reaches this line, so interpol is never called here with equal
                ' ends.
                temp = interpol(kE(20), valor_ke, kE(100), 20, 100)
            Case Is >= kE(20)
                temp = 20
        End Select

        Return temp

    End Function

    ''' <summary>
    ''' Elastic modulus reduction factor. For carbon steel it is 1.0 up to 100 degrees, linear
    ''' between 100-degree points, and 0 above 1200. Example: at 650 degrees, 0.31 - 0.18 * 0.5 =
    ''' 0.22.
    ''' </summary>
    Public Function kE(ByVal temperatura As Double) As Double
        ' On the carbon path a NaN temperature leaves temp at 0, while kESS returns 1.0 for NaN
        ' through its final Else.
        Dim temp As Double = 0
        ' Stainless sections use kESS whatever their grade or fabrication type. Only carbon steel
        ' uses the table below.
        If profile.ActualTipoAco <> clsSection.enumTiposAco.Carbono Then 'perfil inoxidável
            kE = kESS(temperatura)
            Exit Function
        Else
            Dim T As Double
            T = temperatura
            If T > 1200 Then
                temp = 0.0
            ElseIf T > 1100 Then
                ' From 800 to 1200 degrees the factor drops by the same 0.0225 per 100 degrees,
                ' from 0.09 down to 0.
                temp = 0.0225 - 0.0225 * (temperatura - 1100) / 100
            ElseIf T > 1000 Then
                temp = 0.045 - 0.0225 * (temperatura - 1000) / 100
            ElseIf T > 900 Then
                temp = 0.0675 - 0.0225 * (temperatura - 900) / 100
            ElseIf T > 800 Then
                temp = 0.09 - 0.0225 * (temperatura - 800) / 100
            ElseIf T > 700 Then
                temp = 0.13 - 0.04 * (temperatura - 700) / 100
            ElseIf T > 600 Then
                temp = 0.31 - 0.18 * (temperatura - 600) / 100
            ElseIf T > 500 Then
                ' The steepest band, losing 0.29 between 500 and 600 degrees: 550 gives 0.6 -
                ' 0.145 = 0.455.
                temp = 0.6 - 0.29 * (temperatura - 500) / 100
            ElseIf T > 400 Then
                temp = 0.7 - 0.1 * (temperatura - 400) / 100
            ElseIf T > 300 Then
                temp = 0.8 - 0.1 * (temperatura - 300) / 100
            ElseIf T > 200 Then
                temp = 0.9 - 0.1 * (temperatura - 200) / 100
            ElseIf T > 100 Then
                temp = 1 - 0.1 * (temperatura - 100) / 100
            ElseIf T <= 100 Then
                temp = 1.0
            End If

            kE = temp
        End If
    End Function

#Region "Values of Stainless steel"
#Region "Cold-formed"
    ''' <summary>
    ''' Reduction factor for cold-formed stainless steel. Each band is written as the value at its
    ''' upper temperature plus slope * (upper - T) / 100, so adjacent bands meet at the tabulated
    ''' points. Values above 1 at low temperature are returned unclamped. temperatura is ByRef but
    ''' never assigned, so the caller's variable is unchanged. Example, Grade 1.4301 at 650 degrees:
    ''' 0.558487 + 0.123296 * 50 / 100 ≈ 0.620.
    ''' </summary>
    Public Function kfySSCold(ByRef temperatura As Double) As Double
        Dim tipo As String = T.T("Other")
        ' Stays 0 when profile.selected_steel is none of the listed grades.
        kfySSCold = 0
        ' The grade comes from the shared profile rather than an argument, so the same temperatura
        ' gives a different result once selected_steel changes.
        Select Case profile.selected_steel
            Case "Grade 1.4301"
                ' Each Case declares its own T as a Double, hiding the translation object T inside
                ' that block. The T.T call above runs outside those blocks.
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSCold = 0
                ElseIf T > 1100 Then
                    ' Example at 1150 degrees: 0 + 0.0461739 * 50 / 100 ≈ 0.0231. Subtracting the
                    ' negative slope is the same as adding its size.
                    kfySSCold = 0 - ((-0.0461739130434783) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSCold = 0.0461739130434783 - ((-0.0555652173913047) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSCold = 0.101739130434783 - ((-0.118886956521739) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSCold = 0.220626086956522 - ((-0.17674347826086897) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSCold = 0.397369565217391 - ((-0.161117391304348) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSCold = 0.558486956521739 - ((-0.12329565217391303) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSCold = 0.681782608695652 - ((-0.054495652173913056) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSCold = 0.736278260869565 - ((-0.0709043478260869) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSCold = 0.807182608695652 - ((-0.03686086956521806) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSCold = 0.84404347826087 - ((-0.050243478260868946) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    ' At 150 degrees this gives 0.894287 + 0.219139 * 0.5 ≈ 1.004, so this grade
                    ' is already above 1 well below 200 degrees.
                    kfySSCold = 0.894286956521739 - ((-0.21913913043478106) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    ' The lowest band spans 20 to 100 degrees, hence the divisor of 80.
                    kfySSCold = 1.11342608695652 - ((-0.23700869565217997) * (100 - temperatura) / 80)
                Else
                    ' The Else catches 20 degrees and below, and also a NaN temperature, because
                    ' every comparison above fails for NaN. The value equals the 20 to 100 band at
                    ' 20 degrees: 1.113426 + 0.237009 ≈ 1.350435.
                    kfySSCold = 1.3504347826087
                End If
            Case "Grade 1.4401/1.4404"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSCold = 0
                ElseIf T > 1100 Then
                    kfySSCold = 0 - ((-0.0653333333333333) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSCold = 0.0653333333333333 - ((-0.07416666666666671) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSCold = 0.1395 - ((-0.12934999999999997) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSCold = 0.26885 - ((-0.253941666666667) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSCold = 0.522791666666667 - ((-0.15630833333333305) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    ' Example, Grade 1.4401/1.4404 at 650 degrees: 0.6791 + 0.1171 * 0.5 =
                    ' 0.73765.
                    kfySSCold = 0.6791 - ((-0.11709999999999998) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSCold = 0.7962 - ((-0.05671666666666697) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSCold = 0.852916666666667 - ((-0.053395833333332976) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSCold = 0.9063125 - ((-0.07848750000000004) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSCold = 0.9848 - ((-0.05389999999999995) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSCold = 1.0387 - ((-0.123) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSCold = 1.1617 - ((-0.12830000000000008) * (100 - temperatura) / 80)
                Else
                    kfySSCold = 1.29
                End If
            Case "Grade 1.4571"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSCold = 0
                ElseIf T > 1100 Then
                    kfySSCold = 0 - ((-0.0945) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSCold = 0.0945 - ((-0.0945) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSCold = 0.189 - ((-0.17270000000000002) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSCold = 0.3617 - ((-0.26259999999999994) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSCold = 0.6243 - ((-0.13880000000000003) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSCold = 0.7631 - ((-0.0938) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSCold = 0.8569 - ((-0.052000000000000046) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSCold = 0.9089 - ((-0.048699999999999966) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSCold = 0.9576 - ((-0.0596000000000001) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSCold = 1.0172 - ((-0.060899999999999954) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSCold = 1.0781 - ((-0.08440000000000003) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSCold = 1.1625 - ((-0.1499999999999999) * (100 - temperatura) / 80)
                Else
                    ' Equals the band above at 20 degrees: 1.1625 + 0.15 = 1.3125.
                    kfySSCold = 1.3125
                End If
            Case "Grade 1.4003"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSCold = 0
                ElseIf T > 1100 Then
                    kfySSCold = 0 - ((-0.052541071) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSCold = 0.052541071 - ((-0.052541072) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSCold = 0.105082143 - ((-0.031007143) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSCold = 0.136089286 - ((-0.023453571000000006) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSCold = 0.159542857 - ((-0.09830714300000001) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSCold = 0.25785 - ((-0.2934) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    ' At 550 degrees this band gives 0.55125 + 0.449464 * 0.5 ≈ 0.776. At exactly
                    ' 500 the band below gives 1.000714, so this grade is still above 1 at 500
                    ' degrees.
                    kfySSCold = 0.55125 - ((-0.449464286) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSCold = 1.000714286 - ((-0.08733571399999995) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSCold = 1.08805 - ((-0.04074285700000013) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSCold = 1.128792857 - ((-0.024492856999999812) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSCold = 1.153285714 - ((-0.03567857200000013) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSCold = 1.188964286 - ((-0.03567857100000005) * (100 - temperatura) / 80)
                Else
                    kfySSCold = 1.224642857
                End If
            Case "Grade 1.4462"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSCold = 0
                ElseIf T > 1100 Then
                    kfySSCold = 0 - ((-0.0209) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSCold = 0.0209 - ((-0.0209) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSCold = 0.0418 - ((-0.0875) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSCold = 0.1293 - ((-0.18760000000000002) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSCold = 0.3169 - ((-0.11409999999999998) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    ' Example, Grade 1.4462 at 650 degrees: 0.431 + 0.2028 * 0.5 = 0.5324.
                    kfySSCold = 0.431 - ((-0.20280000000000004) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSCold = 0.6338 - ((-0.11409999999999998) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSCold = 0.7479 - ((-0.08619999999999994) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSCold = 0.8341 - ((-0.033299999999999996) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSCold = 0.8674 - ((-0.05060000000000009) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSCold = 0.918 - ((-0.12109999999999987) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSCold = 1.0391 - ((-0.09220000000000006) * (100 - temperatura) / 80)
                Else
                    kfySSCold = 1.1313
                End If
        End Select

        ' The function name serves as the result variable in every Case, and Return hands back
        ' that value, which is still 0 when no grade matched.
        Return kfySSCold
    End Function
#End Region
#Region "Hot-formed 1"
    ''' <summary>
    ''' Same layout as kfySSCold, reached from kfy for Enformagem_a_Quente_TipoB. Grade 1.4003 uses
    ''' the same numbers as the cold-formed table.
    ''' </summary>
    Public Function kfySSHot1(ByRef temperatura As Double) As Double
        Dim tipo As String = T.T("Other")
        kfySSHot1 = 0
        Select Case profile.selected_steel
            ' Grade 1.4301 here uses exactly the same numbers as Grade 1.4301 in kfySSHot2.
            Case "Grade 1.4301"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot1 = 0
                ElseIf T > 1100 Then
                    kfySSHot1 = 0 - ((-0.0477142857142857) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot1 = 0.0477142857142857 - ((-0.0576190476190473) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot1 = 0.105333333333333 - ((-0.122609523809524) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot1 = 0.227942857142857 - ((-0.18155714285714297) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot1 = 0.4095 - ((-0.16333809523809506) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot1 = 0.572838095238095 - ((-0.12532380952380995) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot1 = 0.698161904761905 - ((-0.05445714285714298) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot1 = 0.752619047619048 - ((-0.07212380952380903) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot1 = 0.824742857142857 - ((-0.037104761904761974) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot1 = 0.861847619047619 - ((-0.05121904761904805) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot1 = 0.913066666666667 - ((-0.227161904761903) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot1 = 1.14022857142857 - ((-0.24358095238095) * (100 - temperatura) / 80)
                Else
                    kfySSHot1 = 1.38380952380952
                End If
            Case "Grade 1.4401/1.4404"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot1 = 0
                ElseIf T > 1100 Then
                    kfySSHot1 = 0 - ((-0.068545455) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot1 = 0.068545455 - ((-0.07818181799999999) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot1 = 0.146727273 - ((-0.135854545) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot1 = 0.282581818 - ((-0.26410000000000006) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot1 = 0.546681818 - ((-0.15891818199999996) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    ' Example, Grade 1.4401/1.4404 at 650 degrees: 0.7056 + 0.118064 * 0.5 ≈
                    ' 0.7646, a little above the cold-formed 0.73765.
                    kfySSHot1 = 0.7056 - ((-0.11806363600000003) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot1 = 0.823663636 - ((-0.060972727999999976) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot1 = 0.884636364 - ((-0.05666818100000004) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot1 = 0.941304545 - ((-0.08396818199999989) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot1 = 1.025272727 - ((-0.0553454550000001) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot1 = 1.080618182 - ((-0.125890909) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot1 = 1.206509091 - ((-0.131672727) * (100 - temperatura) / 80)
                Else
                    kfySSHot1 = 1.338181818
                End If
            Case "Grade 1.4571"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot1 = 0
                ElseIf T > 1100 Then
                    kfySSHot1 = 0 - ((-0.099) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot1 = 0.099 - ((-0.099) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot1 = 0.198 - ((-0.18080000000000002) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot1 = 0.3788 - ((-0.27265454499999997) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot1 = 0.651454545 - ((-0.14081818199999996) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot1 = 0.792272727 - ((-0.09510000000000007) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot1 = 0.887372727 - ((-0.05462727299999992) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot1 = 0.942 - ((-0.05160000000000009) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot1 = 0.9936 - ((-0.06287272700000002) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot1 = 1.056472727 - ((-0.06307272799999986) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot1 = 1.119545455 - ((-0.0879545450000001) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    ' Example, Grade 1.4571 at 50 degrees: 1.2075 + 0.156136 * 50 / 80 ≈ 1.305.
                    kfySSHot1 = 1.2075 - ((-0.15613636399999997) * (100 - temperatura) / 80)
                Else
                    kfySSHot1 = 1.363636364
                End If
            Case "Grade 1.4003"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot1 = 0
                ElseIf T > 1100 Then
                    kfySSHot1 = 0 - ((-0.052541071) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot1 = 0.052541071 - ((-0.052541072) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot1 = 0.105082143 - ((-0.031007143) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot1 = 0.136089286 - ((-0.023453571000000006) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot1 = 0.159542857 - ((-0.09830714300000001) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot1 = 0.25785 - ((-0.2934) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot1 = 0.55125 - ((-0.449464286) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot1 = 1.000714286 - ((-0.08733571399999995) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot1 = 1.08805 - ((-0.04074285700000013) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot1 = 1.128792857 - ((-0.024492856999999812) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot1 = 1.153285714 - ((-0.03567857200000013) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot1 = 1.188964286 - ((-0.03567857100000005) * (100 - temperatura) / 80)
                Else
                    kfySSHot1 = 1.224642857
                End If
            Case "Grade 1.4462"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot1 = 0
                ElseIf T > 1100 Then
                    kfySSHot1 = 0 - ((-0.021436957) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot1 = 0.021436957 - ((-0.021436956) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot1 = 0.042873913 - ((-0.08960434800000001) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot1 = 0.132478261 - ((-0.191517391) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot1 = 0.323995652 - ((-0.11609130499999998) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot1 = 0.440086957 - ((-0.20499565200000003) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    ' Example, Grade 1.4462 at 550 degrees: 0.645083 + 0.115526 * 0.5 ≈ 0.7028.
                    kfySSHot1 = 0.645082609 - ((-0.115526087) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot1 = 0.760608696 - ((-0.08721739099999992) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot1 = 0.847826087 - ((-0.034434783000000024) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot1 = 0.88226087 - ((-0.052000000000000046) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot1 = 0.93426087 - ((-0.12426086899999988) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot1 = 1.058521739 - ((-0.09365217400000003) * (100 - temperatura) / 80)
                Else
                    kfySSHot1 = 1.152173913
                End If
        End Select
        Return kfySSHot1
    End Function
#End Region
#Region "Hot-formed 2"
    ''' <summary>
    ''' Same layout as kfySSCold, reached from kfy for Enformagem_a_Quente_TipoC.
    ''' </summary>
    Public Function kfySSHot2(ByRef temperatura As Double) As Double
        Dim tipo As String = T.T("Other")
        kfySSHot2 = 0
        Select Case profile.selected_steel
            ' Grade 1.4301 has the same numbers here as in kfySSHot1, so both hot-formed types
            ' give one curve for this grade.
            Case "Grade 1.4301"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot2 = 0
                ElseIf T > 1100 Then
                    kfySSHot2 = 0 - ((-0.0477142857142857) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot2 = 0.0477142857142857 - ((-0.0576190476190473) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot2 = 0.105333333333333 - ((-0.122609523809524) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot2 = 0.227942857142857 - ((-0.18155714285714297) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot2 = 0.4095 - ((-0.16333809523809506) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot2 = 0.572838095238095 - ((-0.12532380952380995) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot2 = 0.698161904761905 - ((-0.05445714285714298) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot2 = 0.752619047619048 - ((-0.07212380952380903) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot2 = 0.824742857142857 - ((-0.037104761904761974) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot2 = 0.861847619047619 - ((-0.05121904761904805) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot2 = 0.913066666666667 - ((-0.227161904761903) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot2 = 1.14022857142857 - ((-0.24358095238095) * (100 - temperatura) / 80)
                Else
                    kfySSHot2 = 1.38380952380952
                End If

            Case "Grade 1.4401/1.4404"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot2 = 0
                ElseIf T > 1100 Then
                    kfySSHot2 = 0 - ((-0.0678) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot2 = 0.0678 - ((-0.07730000000000001) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot2 = 0.1451 - ((-0.13440000000000002) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot2 = 0.2795 - ((-0.2618) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot2 = 0.5413 - ((-0.1583) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    ' Example, Grade 1.4401/1.4404 at 650 degrees: 0.6996 + 0.1178 * 0.5 = 0.7585.
                    kfySSHot2 = 0.6996 - ((-0.11780000000000002) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot2 = 0.8174 - ((-0.06009999999999993) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot2 = 0.8775 - ((-0.05590000000000006) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot2 = 0.9334 - ((-0.0827) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot2 = 1.0161 - ((-0.05499999999999994) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot2 = 1.0711 - ((-0.12529999999999997) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot2 = 1.1964 - ((-0.13090000000000002) * (100 - temperatura) / 80)
                Else
                    kfySSHot2 = 1.3273
                End If
            Case "Grade 1.4571"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot2 = 0
                ElseIf T > 1100 Then
                    kfySSHot2 = 0 - ((-0.097) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot2 = 0.097 - ((-0.097) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot2 = 0.194 - ((-0.17719999999999997) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot2 = 0.3712 - ((-0.2682) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot2 = 0.6394 - ((-0.13990000000000002) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot2 = 0.7793 - ((-0.09450000000000003) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot2 = 0.8738 - ((-0.05349999999999999) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot2 = 0.9273 - ((-0.05030000000000001) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot2 = 0.9776 - ((-0.0613999999999999) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot2 = 1.039 - ((-0.062100000000000044) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot2 = 1.1011 - ((-0.08640000000000003) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot2 = 1.1875 - ((-0.15339999999999998) * (100 - temperatura) / 80)
                Else
                    kfySSHot2 = 1.3409
                End If
            ' Unlike kfySSHot1, where Grade 1.4003 repeats the cold-formed table, this grade has
            ' its own numbers here.
            Case "Grade 1.4003"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot2 = 0
                ElseIf T > 1100 Then
                    kfySSHot2 = 0 - ((-0.05662) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot2 = 0.05662 - ((-0.05662) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot2 = 0.11324 - ((-0.03282) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot2 = 0.14606 - ((-0.024359999999999993) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot2 = 0.17042 - ((-0.10606000000000002) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot2 = 0.27648 - ((-0.31122) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    ' Example, Grade 1.4003 at 550 degrees: 0.5877 + 0.4755 * 0.5 ≈ 0.8255.
                    kfySSHot2 = 0.5877 - ((-0.4754999999999999) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    ' At exactly 500 degrees this band gives its upper value 1.0632, the point
                    ' where the band above starts.
                    kfySSHot2 = 1.0632 - ((-0.09208000000000016) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot2 = 1.15528 - ((-0.03488000000000002) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot2 = 1.19016 - ((-0.025919999999999943) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot2 = 1.21608 - ((-0.039959999999999996) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot2 = 1.25604 - ((-0.039959999999999996) * (100 - temperatura) / 80)
                Else
                    kfySSHot2 = 1.296
                End If

            Case "Grade 1.4462"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSHot2 = 0
                ElseIf T > 1100 Then
                    kfySSHot2 = 0 - ((-0.0210282608695652) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSHot2 = 0.0210282608695652 - ((-0.0210282608695652) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSHot2 = 0.0420565217391304 - ((-0.08807391304347859) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSHot2 = 0.130130434782609 - ((-0.188695652173913) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSHot2 = 0.318826086956522 - ((-0.114652173913043) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSHot2 = 0.433478260869565 - ((-0.20342608695652198) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSHot2 = 0.636904347826087 - ((-0.11444347826086909) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSHot2 = 0.751347826086956 - ((-0.08649565217391397) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSHot2 = 0.83784347826087 - ((-0.03359130434782598) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSHot2 = 0.871434782608696 - ((-0.051000000000000045) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSHot2 = 0.922434782608696 - ((-0.12193478260869406) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSHot2 = 1.04436956521739 - ((-0.09258695652173987) * (100 - temperatura) / 80)
                Else
                    kfySSHot2 = 1.13695652173913
                End If
        End Select
        Return kfySSHot2
    End Function
#End Region
#Region "Hot-formed 3"
    ''' <summary>
    ''' Same layout as kfySSCold, reached from kfy for Seccoes_Compostas.
    ''' </summary>
    Public Function kfySSSections(ByRef temperatura As Double) As Double
        Dim tipo As String = T.T("Other")
        kfySSSections = 0
        Select Case profile.selected_steel
            Case "Grade 1.4301"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSSections = 0
                ElseIf T > 1100 Then
                    kfySSSections = 0 - ((-0.0495789473684211) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSSections = 0.0495789473684211 - ((-0.0601052631578949) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSSections = 0.109684210526316 - ((-0.12711578947368402) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSSections = 0.2368 - ((-0.187384210526316) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSSections = 0.424184210526316 - ((-0.16602631578947397) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSSections = 0.59021052631579 - ((-0.127778947368421) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSSections = 0.717989473684211 - ((-0.05441052631578902) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    ' Example, Grade 1.4301 at 450 degrees: 0.7724 + 0.0736 * 0.5 = 0.8092.
                    kfySSSections = 0.7724 - ((-0.0736) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSSections = 0.846 - ((-0.03739999999999999) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSSections = 0.8834 - ((-0.0524) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSSections = 0.9358 - ((-0.23687368421053012) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSSections = 1.17267368421053 - ((-0.25153684210525995) * (100 - temperatura) / 80)
                Else
                    kfySSSections = 1.42421052631579
                End If
            Case "Grade 1.4401/1.4404"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSSections = 0
                ElseIf T > 1100 Then
                    kfySSSections = 0 - ((-0.07) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSSections = 0.07 - ((-0.07999999999999999) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSSections = 0.15 - ((-0.1388) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSSections = 0.2888 - ((-0.2687) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSSections = 0.5575 - ((-0.16010000000000002) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSSections = 0.7176 - ((-0.11849999999999994) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSSections = 0.8361 - ((-0.06290000000000007) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSSections = 0.899 - ((-0.058149999999999924) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSSections = 0.95715 - ((-0.08645000000000014) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSSections = 1.0436 - ((-0.05599999999999983) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSSections = 1.0996 - ((-0.12719999999999998) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSSections = 1.2268 - ((-0.1332000000000002) * (100 - temperatura) / 80)
                Else
                    kfySSSections = 1.36
                End If
            Case "Grade 1.4571"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSSections = 0
                ElseIf T > 1100 Then
                    kfySSSections = 0 - ((-0.1) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSSections = 0.1 - ((-0.1) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSSections = 0.2 - ((-0.18259999999999998) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSSections = 0.3826 - ((-0.2749) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    ' Example, Grade 1.4571 at 750 degrees: 0.6575 + 0.14125 * 0.5 = 0.728125.
                    kfySSSections = 0.6575 - ((-0.14125) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSSections = 0.79875 - ((-0.09540000000000004) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSSections = 0.89415 - ((-0.05520000000000003) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSSections = 0.94935 - ((-0.05225000000000002) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSSections = 1.0016 - ((-0.06359999999999988) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSSections = 1.0652 - ((-0.06355) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSSections = 1.12875 - ((-0.0887500000000001) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSSections = 1.2175 - ((-0.15749999999999997) * (100 - temperatura) / 80)
                Else
                    kfySSSections = 1.375
                End If
            Case "Grade 1.4003"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSSections = 0
                ElseIf T > 1100 Then
                    kfySSSections = 0 - ((-0.0551557692307692) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSSections = 0.0551557692307692 - ((-0.0551557692307688) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSSections = 0.110311538461538 - ((-0.03216923076923099) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSSections = 0.142480769230769 - ((-0.024034615384616015) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSSections = 0.166515384615385 - ((-0.10327692307692299) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSSections = 0.269792307692308 - ((-0.304823076923077) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    ' Example, Grade 1.4003 at 550 degrees: 0.574615 + 0.466154 * 0.5 ≈ 0.8077.
                    kfySSSections = 0.574615384615385 - ((-0.46615384615384503) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSSections = 1.04076923076923 - ((-0.09037692307692002) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSSections = 1.13114615384615 - ((-0.036984615384620056) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSSections = 1.16813076923077 - ((-0.025407692307690022) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSSections = 1.19353846153846 - ((-0.03842307692308) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    kfySSSections = 1.23196153846154 - ((-0.03842307692308) * (100 - temperatura) / 80)
                Else
                    kfySSSections = 1.27038461538462
                End If
            Case "Grade 1.4462"
                Dim T As Double
                T = temperatura
                If T > 1200 Then
                    kfySSSections = 0
                ElseIf T > 1100 Then
                    kfySSSections = 0 - ((-0.0215277777777778) * (1200 - temperatura) / 100)
                ElseIf T > 1000 Then
                    kfySSSections = 0.0215277777777778 - ((-0.0215277777777778) * (1100 - temperatura) / 100)
                ElseIf T > 900 Then
                    kfySSSections = 0.0430555555555556 - ((-0.08994444444444441) * (1000 - temperatura) / 100)
                ElseIf T > 800 Then
                    kfySSSections = 0.133 - ((-0.192144444444444) * (900 - temperatura) / 100)
                ElseIf T > 700 Then
                    kfySSSections = 0.325144444444444 - ((-0.11641111111111196) * (800 - temperatura) / 100)
                ElseIf T > 600 Then
                    kfySSSections = 0.441555555555556 - ((-0.20534444444444405) * (700 - temperatura) / 100)
                ElseIf T > 500 Then
                    kfySSSections = 0.6469 - ((-0.11576666666666702) * (600 - temperatura) / 100)
                ElseIf T > 400 Then
                    kfySSSections = 0.762666666666667 - ((-0.087377777777777) * (500 - temperatura) / 100)
                ElseIf T > 300 Then
                    kfySSSections = 0.850044444444444 - ((-0.034622222222223) * (400 - temperatura) / 100)
                ElseIf T > 200 Then
                    kfySSSections = 0.884666666666667 - ((-0.05222222222222195) * (300 - temperatura) / 100)
                ElseIf T > 100 Then
                    kfySSSections = 0.936888888888889 - ((-0.1247777777777811) * (200 - temperatura) / 100)
                ElseIf T > 20 Then
                    ' Example, Grade 1.4462 at 60 degrees: 1.061667 + 0.093889 * 40 / 80 ≈ 1.1086.
                    kfySSSections = 1.06166666666667 - ((-0.09388888888889002) * (100 - temperatura) / 80)
                Else
                    kfySSSections = 1.15555555555556
                End If
        End Select
        Return kfySSSections
    End Function
#End Region

#Region "Elastic modulus of Stainless steel"
    ''' <summary>
    ''' Elastic modulus reduction factor for stainless steel, one curve for all grades. Each band is
    ''' slope * (T - upper) / (-100) plus the value at its upper point. Example: at 850 degrees,
    ''' 0.18 * (-50) / (-100) + 0.45 = 0.54, midway between 0.63 at 800 and 0.45 at 900.
    ''' </summary>
    Public Function kESS(ByRef temperatura As Double) As Double
        ' T copies the argument. temperatura is ByRef but only read, so the caller's variable
        ' keeps its value.
        Dim T As Double
        T = temperatura
        If T > 1200 Then
            Return 0
        ElseIf T > 1100 Then
            ' Example at 1150 degrees: 0.1 * (-50) / (-100) + 0 = 0.05. The -100 divisor turns the
            ' distance below the band's upper point into a positive fraction.
            Return 0.1 * (temperatura - 1200) / (-100) + 0
        ElseIf T > 1000 Then
            Return 0.1 * (temperatura - 1100) / (-100) + 0.1
        ElseIf T > 900 Then
            Return 0.25 * (temperatura - 1000) / (-100) + 0.2
        ElseIf T > 800 Then
            Return 0.18 * (temperatura - 900) / (-100) + 0.45
        ElseIf T > 700 Then
            ' At 700 degrees this band gives 0.08 + 0.63 = 0.71, the value the band below starts
            ' from, so the curve has no step between bands.
            Return 0.07999999999999996 * (temperatura - 800) / (-100) + 0.63
        ElseIf T > 600 Then
            Return 0.050000000000000044 * (temperatura - 700) / (-100) + 0.71
        ElseIf T > 500 Then
            Return 0.040000000000000036 * (temperatura - 600) / (-100) + 0.76
        ElseIf T > 400 Then
            Return 0.039999999999999925 * (temperatura - 500) / (-100) + 0.8
        ElseIf T > 300 Then
            Return 0.040000000000000036 * (temperatura - 400) / (-100) + 0.84
        ElseIf T > 200 Then
            Return 0.040000000000000036 * (temperatura - 300) / (-100) + 0.88
        ElseIf T > 100 Then
            Return 0.039999999999999925 * (temperatura - 200) / (-100) + 0.92
        ElseIf T > 20 Then
            ' The lowest band spans 80 degrees, so it divides by -80 and reaches exactly 1.0 at 20
            ' degrees.
            Return 0.040000000000000036 * (temperatura - 100) / (-80) + 0.96
        Else
            ' Also reached by a NaN temperature, since every comparison above fails; the carbon
            ' table in kE gives 0 in that case instead.
            Return 1.0
        End If
    End Function
#End Region
#End Region

    ''' <summary>
    ''' Straight-line interpolation that maps a, lying between a1 and a2, onto the range b1 to b2.
    ''' The inverse lookups pass factors as a and temperatures as b. If a1 equals a2, the Double
    ''' division gives Infinity or NaN rather than an exception.
    ''' </summary>
    Public Function interpol(ByVal a1 As Double, ByVal a As Double, ByVal a2 As Double, ByVal b1 As Double, ByVal b2 As Double) As Double
        ' Nothing clamps a, so a value outside a1 to a2 extrapolates past b1 or b2. Example:
        ' interpol(0, 5, 10, 100, 200) = 100 + 100 * 5 / 10 = 150.
        Return b1 + (b2 - b1) * (a - a1) / (a2 - a1)
    End Function

    ''' <summary>
    ''' Resets result labels, exposure options and stored loads for a new calculation. CTemperature
    ''' and tempo_critico survive when opção4 or opção5 is set.
    ''' </summary>
    Public Sub reiniciar()
        ' All three reset routines clear Navigation.OnlyWeb first.
        Navigation.OnlyWeb = False
        If Not (opção4 Or opção5) Then
            CTemperature = 0
            tempo_critico = 0
        End If

        ' The flags from here to isClass4 are cleared on every call, whatever options are active.
        calcTempoAtraso = False

        opção9_1 = False
        opção9_2 = False
        opção9_3 = False

        opção3a = False

        _Curvas.notTmax = False

        defMassividade = False
        isClass4 = False

        ' Of the result labels touched here, only Label5 and Label10 end up shown; every other one
        ' is hidden.
        Results.Label5.Visible = True
        Results.Label10.Visible = True
        Results.lb_CTElementoTitulo.Visible = False
        Results.lb_CTApoioEsqTitulo.Visible = False
        Results.lb_kyElementoTitulo.Visible = False
        Results.lb_kyApoioEsqTitulo.Visible = False
        Results.lblCriticalTemperatureResult2.Visible = False
        Results.lb_CTValor.Visible = False
        Results.Label13.Visible = False
        Results.Label1.Visible = False
        Results.Label14.Visible = False
        Results.lblEncLat.Visible = False
        Results.hahaha.Visible = False
        Results.gggg.Visible = False
        Results.lb_kyElementoValidateMsg.Visible = False
        Results.Label15.Visible = False
        Results.Label16.Visible = False
        Results.aquiiii.Visible = False
        Results.Label18.Visible = False
        ' Label15 is hidden and also moved to a fixed position, so whatever shows it next starts
        ' from there.
        Results.Label15.Location = New Point(260, 227)
        ' modYoung is cleared only when it was set; lblEncLat is hidden either way by the earlier
        ' assignment.
        If modYoung Then
            Results.lblEncLat.Visible = 0
            modYoung = False
        End If
        ' Visible = 0 converts 0 to False implicitly, so these lines hide the controls exactly as
        ' Visible = False would.
        Results.hahaha.Visible = 0
        Results.lb_kyElementoValidateMsg.Visible = 0
        Results.lb_CTApoioEsqTitulo.Visible = 0
        Results.cclb_CTApoioEsqValor.Visible = 0
        Results.cclb_CTElementoValor.Visible = 0
        Results.txtkfy.Visible = 0
        Results.lb_kyApoioEsqValidateMsg.Visible = 0
        Results.CcLvalid.Visible = 0
        Results.CcLvalid2.Visible = 0
        Results.lb_kyApoioEsqValor.Visible = 0
        Results.lb_kyElementoValor.Visible = 0
        Results.Label13.Visible = 0
        ' Only the _1 sub-flags are cleared. opção1 and opção2 themselves stay set and still
        ' decide further down whether the loads are kept.
        opção1_1 = False
        opção2_1 = False

        ' The Curvas frames and buttons are made visible, and Command6 enabled, whatever their
        ' previous state.
        Curvas.Frame2.Visible = True
        Curvas.Frame3.Visible = True
        Curvas.Frame4.Visible = True
        Curvas.Command1.Visible = True
        Curvas.Command5.Visible = True
        Curvas.Command6.Enabled = True
        Curvas.Command6.Visible = True

        ' The coating form is reset only when protection was on and revInterpol is off.
        If protecção And revInterpol = False Then
            Revestimento.Combo1.SelectedIndex = 0
            Revestimento.Text1.Text = ""
            protecção = False
        End If

        espCalcular = False
        espCalcular_allFire = False

        Dim txtOther As String

        ' perfil is compared with the translated word, so the match depends on the current
        ' language's text for "Other".
        txtOther = T.T("Other")
        ' Which exposure form is reset depends on the profile name. For "Other", the shape button
        ' checked on OtherProfile decides, and any remaining case falls to the I/H form.
        If perfil = "L" Then
            cExposiçãoL.Option3.Checked = True
        ElseIf perfil = "CHS" Or _
                (perfil = txtOther And OtherProfile.RadioButton3.Checked) Then
            cExposiçãoC.Option3.Checked = True
            ' The exposure options are re-enabled only when opção4 or opção5 is set; otherwise
            ' only the checked option changes.
            If opção4 Or opção5 Then
                cExposiçãoC.Option3.Enabled = True
                cExposiçãoC.Option4.Enabled = True
                cExposiçãoC.Option5.Enabled = True
            End If

        ElseIf perfil = "SHS" Or perfil = "RHS" Or _
            (perfil = txtOther And OtherProfile.RadioButton2.Checked) Then
            cExposiçãoSR.Option1.Checked = True
            cExposiçãoSR.Option3.Checked = True
            If opção4 Or opção5 Then
                cExposiçãoSR.Option1.Enabled = True
                cExposiçãoSR.Option2.Enabled = True
                cExposiçãoSR.Option3.Enabled = True
                cExposiçãoSR.Option4.Enabled = True
            End If
        ElseIf perfil = txtOther And OtherProfile.RadioButton5.Checked Then
            cExposiçãoC.Option3.Checked = True
        ElseIf perfil = txtOther And OtherProfile.RadioButton4.Checked Then
            cExposiçãoSR.Option1.Checked = True
            cExposiçãoSR.Option3.Checked = True
        Else
            ' The I/H form is the default for any name not matched above, including a user profile
            ' with none of the listed shape buttons checked.
            cExposiçãoIH.Option1.Checked = True
            cExposiçãoIH.Option3.Checked = True
            If opção4 Or opção5 Then
                cExposiçãoIH.Option1.Enabled = True
                cExposiçãoIH.Option2.Enabled = True
                cExposiçãoIH.Option3.Enabled = True
                cExposiçãoIH.Option4.Enabled = True
                cExposiçãoIH.Option5.Enabled = True
            End If
            ' Only the I/H branch also moves Picture1 back to a fixed spot, hides Panel1 and
            ' unchecks both of its radio buttons.
            cExposiçãoIH.Picture1.Location = New Point(335, 112)
            cExposiçãoIH.Panel1.Visible = False
            cExposiçãoIH.RadioButton1.Checked = False
            cExposiçãoIH.RadioButton2.Checked = False
        End If

        ' Loads are kept when opção1, opção2, opção7 or opção8 is set. Otherwise the design forces
        ' are zeroed, and with opção6 the lateral buckling and moment forms are cleared as well.
        If opção1 Or _
        opção2 Or _
        opção7 Or _
        opção8 Then

        Else
            NfiEd = 0
            MyfiEd = 0
            MzfiEd = 0
            VyfiEd = 0
            VzfiEd = 0

            ' resetLTB runs before the spans and the moment values are zeroed. Ly and Lz are the
            ' spans that CalcularMomento divides by.
            If opção6 Then
                resetLTB()
                Ly = 0
                Lz = 0
                momY_MI = 0
                momZ_MI = 0
                momZ_carga = 0
                momY_carga = 0
                EndMoments.TextBox1.Text = ""
                EndMoments.TextBox2.Text = ""
                ' Both moment forms go back to RadioButton2 with their text boxes emptied.
                MomentsLoadsEndMoments.RadioButton2.Checked = True
                MomentsLoadsEndMoments.TextBox1.Text = ""
                MomentsLoadsEndMoments.TextBox2.Text = ""
                MomentsLoadsEndMoments.TextBox4.Text = ""
                MomentsLateralLoads.RadioButton2.Checked = True
                MomentsLateralLoads.TextBox1.Text = ""
            End If

            ' These OtherProfile controls are hidden whenever the loads are zeroed, whether or not
            ' opção6 is set.
            With OtherProfile
                .RadioButton6.Visible = False
                .CcLabel8.Visible = False
            End With
        End If


    End Sub
    ''' <summary>
    ''' Clears every analysis form whose option flag is set, then calls reiniciar. The flags are
    ''' already False by then, so reiniciar zeroes CTemperature, tempo_critico and the design
    ''' forces, and skips its own opção6 branch.
    ''' </summary>
    Public Sub reiniciarTUDO()
        Navigation.OnlyWeb = False
        profile.FabricationHollow = clsSection.ProfileFabricationHollow.None

        ' These resets run on every call, before any option flag is checked.
        AdaptationFactors.ValorK1_1.Checked = True
        AdaptationFactors.RadioButton5.Checked = True
        _FogoLocalizado.fl_CurSeparated = 1
        ' The lateral buckling form is restored to its defaults only when EncLat was set, and
        ' EncLat is cleared first.
        If EncLat Then
            EncLat = False
            LateralBuckling.ComboBox1.SelectedIndex = 0
            LateralBuckling.RadioButton2.Checked = True
            ' 0.5 is a Double converted to text with the current culture, so the box reads "0,5"
            ' where the decimal separator is a comma, unlike the "1.0" literals below. TextValueOk
            ' turns such a comma into a point when it next validates the box.
            LateralBuckling.txtKz.Text = 0.5
            LateralBuckling.TextBox1.Text = "1.0"
            LateralBuckling.txtKw.Text = "1.0"
            LateralBuckling.TextBox4.Text = ""
            LateralBuckling.TextBox4.Text = ""
            LateralBuckling.Panel3.Visible = False
            LateralBuckling.Panel4.Visible = False
            LateralBuckling.RadioButton4.Checked = False
            LateralBuckling.RadioButton5.Checked = False
            LateralBuckling.ComboBox1.Enabled = True
            LateralBuckling.ComboBox2.Enabled = True
            LateralBuckling.TextBox1.Enabled = True
            LateralBuckling.TextBox4.Enabled = True
            LateralBuckling.TextBox4.Enabled = True
            LateralBuckling.TextBox5.Enabled = True
            LateralBuckling.TextBox5.Text = ""
            LateralBuckling.RadioButton2.Checked = True
        End If

        ' Either flag resets Form10, and both flags are cleared together with their _1 sub-flags.
        If opção7 Or opção8 Then
            opção7 = False
            opção8 = False
            opção8_1 = False
            opção7_1 = False
            Form10.Text2.Text = ""
            Form10.RadioButton1.Checked = True
            Form10.Text1.Text = ""
            Form10.Frame1.Visible = True
            Gráfico.UndoToolStripMenuItem.Enabled = True
            Gráfico.RedoToolStripMenuItem.Enabled = True
        End If

        ' This block runs only without opçãoB. When opçãoB is set, the next block clears opção4
        ' and opção5 and resets CS_BendingShear, leaving RM_Bending as it was.
        If (opção4 Or opção5) And Not opçãoB Then
            ' EncLat is cleared here without the LateralBuckling form reset done in the first
            ' block; that form is only restored when EncLat was set at the start of this routine.
            EncLat = False



            opção4 = False
            opção4_1 = False
            opção4_2 = False
            opção4_3 = False



            opção5_1 = False
            opção5_2 = False
            opção5_3 = False
            opção5 = False


            ' Both axis buttons end unchecked, so neither axis is selected after the reset.
            RM_Bending.optMajorAxis.Checked = False
            RM_Bending.optMinorAxis.Checked = False

            RM_Bending.optCriticalTemperatureFunctionLoads.Checked = True


            RM_Bending.Text1.Text = ""
            ' The k1 and k2 labels show "?" until a new calculation fills them.
            RM_Bending.lblK1.Text = "?"
            RM_Bending.lblK2.Text = "?"
            RM_Bending.optNO_LTB.Checked = True


        End If

        If opçãoB Then
            opçãoB = False
            opção4 = False
            opção5 = False
            CS_BendingShear.TextBox2.Text = ""
            CS_BendingShear.Label30.Text = "?"
            CS_BendingShear.Label31.Text = "?"
            CS_BendingShear.RadioButton7.Checked = True
            CS_BendingShear.TextBox2.Text = ""
            CS_BendingShear.TextBox3.Text = ""
            CS_BendingShear.RadioButton8.Checked = False
            CS_BendingShear.RadioButton9.Checked = False


        End If

        If opção6 Then
            opção6 = False
            EncLat = False
            Loads.RadioButton4.Checked = True
            momdef_y = False
            momdef_z = False

            RM_BendingCompression.Button2.Text = T.T("Define")
            RM_BendingCompression.Button3.Text = T.T("Define")


            RM_BendingCompression.RadioButton5.Checked = True
            RM_BendingCompression.Option1.Checked = True
            RM_BendingCompression.optNO_LTB.Checked = True

            ' RadioButton1 is disabled while RadioButton5, Option1 and optNO_LTB are checked, and
            ' txtBuckY, txtBuckZ and TextBox3 are emptied.
            RM_BendingCompression.RadioButton1.Enabled = False
            RM_BendingCompression.txtBuckZ.Text = ""
            RM_BendingCompression.txtBuckY.Text = ""


            RM_BendingCompression.TextBox3.Text = ""

        End If
        ' opção10 is cleared first. Which form is then emptied depends on opção10b, then on
        ' opção10temp.
        If opção10 Then
            opção10 = False
            If Not opção10b Then
                ' opção10b is cleared only in its own branch, and opção10temp is never cleared by
                ' this routine, so it still chooses between the two forms on the next reset.
                If Not opção10temp Then
                    opção10 = False
                    CS_BendingAxialTemp.RadioButton1.Checked = True

                    CS_BendingAxialTemp.TextBox1.Text = ""
                    CS_BendingAxialTemp.TextBox2.Text = ""
                    CS_BendingAxialTemp.TextBox3.Text = ""
                    CS_BendingAxialTemp.TextBox4.Text = ""
                    CS_BendingAxialTemp.TextBox5.Text = ""
                Else
                    opção10 = False
                    CS_BendingAxial.RadioButton1.Checked = True

                    CS_BendingAxial.TextBox1.Text = ""
                    CS_BendingAxial.TextBox2.Text = ""
                    CS_BendingAxial.TextBox3.Text = ""
                    CS_BendingAxial.TextBox4.Text = ""
                End If
            Else
                opção10b = False
                CS_BiAxialBending.RadioButton1.Checked = True
                CS_BiAxialBending.txtMyFiEd.Text = ""
                CS_BiAxialBending.txtMzFiEd.Text = ""
                CS_BiAxialBending.TextBox4.Text = ""
            End If
        End If

        ' Each remaining block follows one pattern: clear the flag and its sub-flags, then check
        ' the default button and empty the text boxes of that flag's form.
        If opção2 Then
            opção2 = False
            opção2_1 = False

            RM_Compression.Option1.Checked = True
            RM_Compression.Text1.Text = ""
            RM_Compression.Option4.Checked = True
            RM_Compression.Text4.Text = ""
            RM_Compression.TextBox2.Text = ""
            RM_Compression.TextBox4.Text = ""
        End If

        If opção1 Then
            opção1 = False
            opção1_1 = False
            CS_Tension.RadioButton1.Checked = True
            CS_Tension.Text1.Text = ""
        End If

        ' opção3a is cleared here and again in reiniciar.
        If opção3 Then
            opção3 = False
            opção3_1 = False
            opção3_2 = False
            opção3a = False
            CS_Shear.RadioButton1.Checked = False
            CS_Shear.RadioButton2.Checked = False
            CS_Shear.Option1.Checked = True
            CS_Shear.Text1.Text = ""
        End If

        If opção11 Then
            opção11 = False
            opção11 = False
            CS_BendingShearAxial.RadioButton1.Checked = True

            CS_BendingShearAxial.TextBox1.Text = ""
            CS_BendingShearAxial.TextBox2.Text = ""
            CS_BendingShearAxial.TextBox3.Text = ""
            CS_BendingShearAxial.TextBox4.Text = ""
            CS_BendingShearAxial.TextBox7.Text = ""
            CS_BendingShearAxial.TextBox6.Text = ""
        End If


        If opção12 Then
            opção12 = False
            CS_Compression.Text1.Text = ""
            CS_Compression.Option1.Checked = True
            CS_Compression.Text2.Text = ""
        End If
        reiniciar()

        ' Runs after reiniciar, so the grade is "S235" for whatever runs next.
        profile.selected_steel = "S235"
    End Sub
    ''' <summary>
    ''' Lighter reset: only the lateral buckling form and the opção7/opção8 form are cleared,
    ''' reiniciar is not called, and the grade goes back to "S235".
    ''' </summary>
    Public Sub reiniciarTUDO20ºC()
        ' Begins exactly like reiniciarTUDO: the navigation flag, hollow fabrication, the
        ' adaptation factor buttons and fl_CurSeparated are reset on every call.
        Navigation.OnlyWeb = False
        profile.FabricationHollow = clsSection.ProfileFabricationHollow.None

        AdaptationFactors.ValorK1_1.Checked = True
        AdaptationFactors.RadioButton5.Checked = True
        _FogoLocalizado.fl_CurSeparated = 1
        If EncLat Then
            EncLat = False
            LateralBuckling.ComboBox1.SelectedIndex = 0
            LateralBuckling.RadioButton2.Checked = True
            LateralBuckling.txtKz.Text = 0.5
            LateralBuckling.TextBox1.Text = "1.0"
            LateralBuckling.txtKw.Text = "1.0"
            LateralBuckling.TextBox4.Text = ""
            LateralBuckling.TextBox4.Text = ""
            LateralBuckling.Panel3.Visible = False
            LateralBuckling.Panel4.Visible = False
            LateralBuckling.RadioButton4.Checked = False
            LateralBuckling.RadioButton5.Checked = False
            LateralBuckling.ComboBox1.Enabled = True
            LateralBuckling.ComboBox2.Enabled = True
            LateralBuckling.TextBox1.Enabled = True
            LateralBuckling.TextBox4.Enabled = True
            LateralBuckling.TextBox4.Enabled = True
            LateralBuckling.TextBox5.Enabled = True
            LateralBuckling.TextBox5.Text = ""
            LateralBuckling.RadioButton2.Checked = True
        End If

        ' opção1 to opção6, opção10 to opção12 and opçãoB keep their values here, as do
        ' CTemperature, tempo_critico and the stored loads.
        If opção7 Or opção8 Then
            opção7 = False
            opção8 = False
            opção8_1 = False
            opção7_1 = False
            Form10.Text2.Text = ""
            Form10.RadioButton1.Checked = True
            Form10.Text1.Text = ""
            Form10.Frame1.Visible = True
            Gráfico.UndoToolStripMenuItem.Enabled = True
            Gráfico.RedoToolStripMenuItem.Enabled = True
        End If
        profile.selected_steel = "S235"
    End Sub

    ''' <summary>
    ''' Selects the item equal to name. Without a match, a list starting with "Create new..." gets
    ''' index 0 when it has exactly two items and index 2 otherwise; any other list gets index 0. An
    ''' empty ComboBox throws at Items(0).
    ''' </summary>
    Public Sub SelectProfileSerie(ByVal ComboBox As ComboBox, ByVal name As String)

        ' Items(i) = name is a late-bound comparison of an Object with a String. The first match
        ' wins, and Return skips the fallback.
        For i As Integer = 0 To ComboBox.Items.Count - 1
            If ComboBox.Items(i) = name Then
                ComboBox.SelectedIndex = i
                Return
            End If
        Next
        If ComboBox.Items(0) = T.T("Create new...") Then
            ' Example: a list of "Create new..." and "A" gets index 0. A list holding only "Create
            ' new..." gets index 2, which is past its end and throws.
            If ComboBox.Items.Count = 2 Then ComboBox.SelectedIndex = 0 Else ComboBox.SelectedIndex = 2
        Else
            ComboBox.SelectedIndex = 0

        End If
    End Sub


    ''' <summary>
    ''' Only text containing '.' or the culture's decimal separator is reformatted. Whole numbers
    ''' come back unchanged.
    ''' </summary>
    Public Function FormatPlus(ByVal txt As String, ByVal fmt As String) As String
        ' Where '.' is the decimal separator, "2.5" with "##0.#0" gives "2.50", while "3" comes
        ' back as "3". Unlike FormatarNum, the output keeps the current culture's separator. Or
        ' evaluates both Contains calls.
        If txt.Contains(".") Or txt.Contains(DecimalSeparator) Then Return Format(CDbl(txt), fmt)
        Return txt
    End Function
    Public Sub ResistenciasIsoladas(ByVal NRd As Boolean, ByVal VyRd As Boolean, ByVal VzRd As Boolean, ByVal MyRd As Boolean, ByVal MzRd As Boolean)

    End Sub


    ''' <summary>
    ''' Both full resets clear this flag, and when it is True they also restore the LateralBuckling
    ''' form.
    ''' </summary>
    Public EncLat As Boolean
    ''' <summary>
    ''' momdef_y and momdef_z are cleared by reiniciarTUDO when opção6 is set.
    ''' </summary>
    Public momdef_y As Boolean
    Public momdef_z As Boolean
    Public FlexaoComposta As Boolean
    Public FlexaoCompostaLcritL As Boolean

    Public considerFactorF As Boolean
    ''' <summary>
    ''' Written by CalcFactorF: factorF_kc first, then factorF from it.
    ''' </summary>
    Public factorF_kc, factorF As Double


    ''' <summary>
    ''' Sets factorF_kc for the current MomentDiagram and psi, then factorF = max(0.8, 1 - 0.5 * (1
    ''' - kc)). kc never exceeds 1, so factorF lies between 0.8 and 1. Example, end moments with psi
    ''' = 0.5: kc = 0.6 + 0.15 + 0.0375 = 0.7875 and factorF ≈ 0.894. With psi = -1, kc = 0.45 and
    ''' factorF would be 0.725, so it is raised to 0.8.
    ''' </summary>
    Public Sub CalcFactorF()

        If MomentDiagram = BendingMomentDiagramEnum.EndMomentLoad Then
            ' Example: psi = 1 gives 0.6 + 0.3 + 0.15 = 1.05, capped to 1 by Math.Min.
            factorF_kc = Math.Min(1, 0.6 + 0.3 * psi + 0.15 * psi ^ 2)
        ElseIf MomentDiagram = BendingMomentDiagramEnum.EndMomentsAndUniformLoad Then
            ' psi is compared with 0 exactly, so a tiny non-zero psi takes the 0.9 value.
            If psi = 0 Then factorF_kc = 0.91 Else factorF_kc = 0.9
        ElseIf MomentDiagram = BendingMomentDiagramEnum.EndMomentsAndPointLoad Then
            ' Same exact test on psi as the case above.
            If psi = 0 Then factorF_kc = 0.75 Else factorF_kc = 0.73
        ElseIf MomentDiagram = BendingMomentDiagramEnum.PinEndsAndUniformLoad Then
            ' The two pin-ended cases below ignore psi.
            factorF_kc = 0.91
        ElseIf MomentDiagram = BendingMomentDiagramEnum.PinEndsAndOnePointLoad Then
            factorF_kc = 0.79
        Else
            ' PinEndsAndTwoPointLoad lands here, giving kc = 1 and factorF = 1.
            factorF_kc = 1
        End If

        factorF = Math.Max(0.8, 1 - 0.5 * (1 - factorF_kc))
    End Sub
    Public zpl_NM As Double
    ''' <summary>
    ''' In CalcularMomento1, momY_M1 is the moment at x = 0 and momY_M2 the moment at x = l;
    ''' momY_carga is the load and momY_tipo picks how it acts.
    ''' </summary>
    Public momY_M1 As Double = 0
    Public momY_M2 As Double = 0
    Public momY_MQ As Double = 0
    Public momy_Mmax As Double = 0
    ''' <summary>
    ''' Starts at 0, which CalcularMomento treats as end moments only.
    ''' </summary>
    Public momY_tipo As Byte = 0

    Public momZ_M1 As Double = 0
    Public momZ_M2 As Double = 0
    Public momZ_MQ As Double = 0

    Public momZ_Mmax As Double = 0
    Public momZ_tipo As Byte = 0

    ''' <summary>
    ''' reiniciar zeroes both loads and both _MI values under opção6, but leaves M1, M2 and the
    ''' _tipo codes alone.
    ''' </summary>
    Public momZ_carga As Double = 0
    Public momY_carga As Double = 0
    Public momZ_MI As Double = 0
    Public momY_MI As Double = 0

    ''' <summary>
    ''' momY_tipo and momZ_tipo use 1 for a point load and 2 for a distributed load; any other code
    ''' means end moments only. These codes differ from the enumLoadType values. Spans are passed as
    ''' Ly / 1000 or Lz / 1000, so x has to be in those units.
    ''' </summary>
    Public Function CalcularMomento(ByVal x As Double, ByVal AboutY As Boolean) As Double
        ' Example: momY_tipo = 2, momY_M1 = momY_M2 = 0, momY_carga = 10 and Ly = 4000 give l = 4,
        ' and x = 2 returns 20.
        If AboutY Then
            Select Case momY_tipo
                Case 1
                    Return CalcularMomento1(x, momY_M1, momY_M2, momY_carga, enumLoadType.PointLoad, Ly / 1000)
                Case 2
                    Return CalcularMomento1(x, momY_M1, momY_M2, momY_carga, enumLoadType.DistLoad, Ly / 1000)
                Case Else
                    Return CalcularMomento1(x, momY_M1, momY_M2, momY_carga, enumLoadType.None, Ly / 1000)
            End Select
        Else
            Select Case momZ_tipo
                Case 1
                    Return CalcularMomento1(x, momZ_M1, momZ_M2, momZ_carga, enumLoadType.PointLoad, Lz / 1000)
                Case 2
                    Return CalcularMomento1(x, momZ_M1, momZ_M2, momZ_carga, enumLoadType.DistLoad, Lz / 1000)
                Case Else
                    Return CalcularMomento1(x, momZ_M1, momZ_M2, momZ_carga, enumLoadType.None, Lz / 1000)
            End Select
        End If
    End Function

    ''' <summary>
    ''' Moment at x: a straight line from M1 at x = 0 to M2 at x = l, plus the simply supported
    ''' moment from the load. An l of 0 divides by zero.
    ''' </summary>
    Public Function CalcularMomento1(ByVal x As Double, ByVal M1 As Double, ByVal M2 As Double, ByVal P As Double, ByVal LoadType As enumLoadType, ByVal l As Double) As Double
        ' Example: M1 = 10, M2 = -10, l = 4 and x = 1 give Mbase = 10 + (-20) * 1 / 4 = 5.
        Dim Mbase, Mlat As Double
        Mbase = M1 + (M2 - M1) * x / l

        ' With LoadType None only the straight line from M1 to M2 is returned.
        Mlat = 0

        If LoadType = enumLoadType.DistLoad Then 'uniform load
            ' Uniform load: a parabola, zero at both ends and P * l^2 / 8 at midspan. Example: P =
            ' 10, l = 4, x = 2 gives 40 - 20 = 20.
            Mlat = P * l * x / 2 - P * x ^ 2 / 2
        ElseIf LoadType = enumLoadType.PointLoad Then 'point load
            ' Only point loads are divided by 1000 before use. P is ByVal, so the caller's value
            ' is unchanged.
            P = P / 1000
            ' Point load at midspan: P * x / 2 rises to P * l / 4 at the centre, and the far side
            ' equals P * (l - x) / 2. Example: P = 8000 becomes 8, and with l = 4 and x = 2 the
            ' moment is 8.
            If x < l / 2 Then
                Mlat = P * x / 2
            Else
                Mlat = P * x / 2 - P * (x - l / 2)
            End If
        End If
        Return Mbase + Mlat
    End Function
    ''' <summary>
    ''' Walks Panels and GroupBoxes recursively and stores each Label's current Visible value in its
    ''' Tag, overwriting whatever the Tag held. Labels inside other container types, such as a
    ''' TabPage or SplitContainer, are not reached.
    ''' </summary>
    Private Sub TagContainers(ByVal Container As Object)
        ' Container is an Object, so .controls is resolved at run time. TableLayoutPanel and
        ' FlowLayoutPanel derive from Panel, so labels inside them are tagged too.
        For Each ctl As Windows.Forms.Control In Container.controls
            If TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel Then TagContainers(ctl)
            ' The Tag receives the Boolean boxed as an Object.
            If TypeOf ctl Is Label Then ctl.Tag = ctl.Visible

        Next
    End Sub
    ''' <summary>
    ''' TheWindow is late-bound, so any object with a controls collection and a Hide method is
    ''' accepted.
    ''' </summary>
    Public Sub HideWindow(ByRef TheWindow As Object)

        ' Label visibility is recorded before Hide because a child control's Visible property
        ' reads False once its form is hidden. Tagging after Hide would store False for every
        ' label.
        TagContainers(TheWindow)
        TheWindow.Hide()
    End Sub


    ''' <summary>
    ''' True when row 0 of the two-dimensional table never decreases along its second dimension;
    ''' equal neighbours pass. A table with zero or one column returns True. The argument is
    ''' late-bound, so any array with GetLength(1) works.
    ''' </summary>
    Public Function éCrescente(ByVal tabela) As Boolean

        éCrescente = True

        ' Example: a row 0 of 1, 2, 2, 5 gives True; 1, 3, 2 gives False at the third column. Only
        ' row 0 is read, and the comparisons are late-bound.
        For i As Integer = 1 To tabela.getlength(1) - 1

            If tabela(0, i) < tabela(0, i - 1) Then éCrescente = False : Exit For
        Next

    End Function

    ''' <summary>
    ''' Builds the table for the fire curve chart. Row 0 holds series titles, repeated in both
    ''' columns of each x/y pair. Each later row takes every 12th sample of _Curvas.x_tempo and
    ''' y_curva. When calctempo is set, a second pair draws CTemperature as a flat line, so
    ''' CTemperature has to be current before the call.
    ''' </summary>
    Public Function graph_Compartimento()
        ' Declared with a single element and re-dimensioned below. The function has no As clause,
        ' so it returns the array as an Object.
        Dim Data(0, 0) As Object
        ' i and j are Short, so the loop counter overflows if x_tempo holds more than about 32,750
        ' samples.
        Dim i, j As Short
        If calctempo Then

            ' When the last time sample is not exactly 120, two more rows are added: the sample
            ' six before the end and the last sample. This lets the plotted curve reach the end of
            ' the data even when the 12-step sampling misses it.
            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                ' x_tempo.Length / 12 is a Double. Where it serves as an array bound or index, VB
                ' rounds it to the nearest integer, with halves going to the even value.
                ReDim Data(_Curvas.x_tempo.Length / 12 + 2, 3)
            Else
                ' Example: 121 samples ending at 120 give 121 / 12 + 1 ≈ 11.08, rounded to 11, so
                ' rows run 0 to 11 and the loop fills rows 1 to 11 from samples 0, 12 and so on up
                ' to 120.
                ReDim Data(_Curvas.x_tempo.Length / 12 + 1, 3)
            End If
            If Not Navigation.HasLocalizedFire Then
                Data(0, 0) = T.T("Compartment")
                Data(0, 1) = T.T("Compartment")
            Else
                Data(0, 0) = T.T("Flame")
                Data(0, 1) = T.T("Flame")
            End If
            Data(0, 2) = T.T("Critical temperature")
            Data(0, 3) = T.T("Critical temperature")
            ' i / 12 is exact because i steps by 12. Adding 1 keeps row 0 free for the titles.
            For i = 0 To _Curvas.x_tempo.Length - 1 Step 12
                Data(i / 12 + 1, 0) = (_Curvas.x_tempo(i))
                Data(i / 12 + 1, 1) = (_Curvas.y_curva(i))
                Data(i / 12 + 1, 2) = (_Curvas.x_tempo(i))
                ' CTemperature is written on every row, so the second pair plots a horizontal line
                ' at the critical temperature over the same times.
                Data(i / 12 + 1, 3) = (CTemperature)
            Next
            ' Example: 100 samples give rows 0 to 10. The loop fills rows 1 to 9 from samples 0 to
            ' 96; then row 9 is rewritten with sample 94 and row 10 takes sample 99. The Length -
            ' 6 index needs at least six samples.
            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                Data(_Curvas.x_tempo.Length / 12 + 1, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 2) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 3) = (CTemperature)
                Data(_Curvas.x_tempo.Length / 12 + 2, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 2) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 3) = (CTemperature)
            End If

        Else
            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                ReDim Data(_Curvas.x_tempo.Length / 12 + 2, 1)
            Else
                ReDim Data(_Curvas.x_tempo.Length / 12 + 1, 1)
            End If
            If Not Navigation.HasLocalizedFire Then
                Data(0, 0) = (T.T("Compartment"))
                Data(0, 1) = (T.T("Compartment"))
            Else
                Data(0, 0) = (T.T("Flame"))
                Data(0, 1) = (T.T("Flame"))
            End If
            For j = 0 To _Curvas.x_tempo.Length - 1 Step 12
                Data(j / 12 + 1, 0) = (_Curvas.x_tempo(j))
                Data(j / 12 + 1, 1) = (_Curvas.y_curva(j))

            Next
            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                Data(_Curvas.x_tempo.Length / 12 + 1, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 2, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 1))
            End If
        End If


        Return Data

    End Function
    ''' <summary>
    ''' Same layout as graph_Compartimento, with a steel temperature pair from _Curvas.y_aço placed
    ''' between the fire pair and the critical temperature pair. That gives six columns with
    ''' calctempo and four without.
    ''' </summary>
    Public Function graph_CompartimentoAço()
        Dim Data(0, 0) As Object
        ' i and j are Long here, unlike the Short counters in graph_Compartimento.
        Dim i, j As Long

        If calctempo Then

            ' Rows are sized exactly as in graph_Compartimento, so the 121 and 100 sample examples
            ' there apply here too.
            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                ReDim Data(_Curvas.x_tempo.Length / 12 + 2, 5)
            Else
                ReDim Data(_Curvas.x_tempo.Length / 12 + 1, 5)
            End If
            If Not Navigation.HasLocalizedFire Then
                Data(0, 0) = (T.T("Compartment"))
                Data(0, 1) = (T.T("Compartment"))
            Else
                Data(0, 0) = (T.T("Flame"))
                Data(0, 1) = (T.T("Flame"))
            End If

            Data(0, 2) = (T.T("Steel"))
            Data(0, 3) = (T.T("Steel"))
            Data(0, 4) = (T.T("Critical temperature"))
            Data(0, 5) = (T.T("Critical temperature"))

            For i = 0 To _Curvas.x_tempo.Length - 1 Step 12
                Data(i / 12 + 1, 0) = (_Curvas.x_tempo(i))
                Data(i / 12 + 1, 1) = (_Curvas.y_curva(i))
                Data(i / 12 + 1, 2) = (_Curvas.x_tempo(i))
                ' y_aço is read at the same positions as x_tempo, so it has to be at least as
                ' long.
                Data(i / 12 + 1, 3) = (_Curvas.y_aço(i))
                Data(i / 12 + 1, 4) = (_Curvas.x_tempo(i))
                Data(i / 12 + 1, 5) = (CTemperature)
            Next

            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                Data(_Curvas.x_tempo.Length / 12 + 1, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 2) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 3) = (_Curvas.y_aço(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 4) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 5) = (CTemperature)
                Data(_Curvas.x_tempo.Length / 12 + 2, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 2) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 3) = (_Curvas.y_aço(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 4) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 5) = (CTemperature)
            End If
        Else
            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                ReDim Data(_Curvas.x_tempo.Length / 12 + 2, 3)
            Else
                ReDim Data(_Curvas.x_tempo.Length / 12 + 1, 3)
            End If
            If Not Navigation.HasLocalizedFire Then
                Data(0, 0) = (T.T("Compartment"))
                Data(0, 1) = (T.T("Compartment"))
            Else
                Data(0, 0) = (T.T("Flame"))
                Data(0, 1) = (T.T("Flame"))
            End If
            Data(0, 2) = (T.T("Steel"))
            Data(0, 3) = (T.T("Steel"))
            For j = 0 To _Curvas.x_tempo.Length - 1 Step 12
                Data(j / 12 + 1, 0) = (_Curvas.x_tempo(j))
                Data(j / 12 + 1, 1) = (_Curvas.y_curva(j))
                Data(j / 12 + 1, 2) = (_Curvas.x_tempo(j))
                Data(j / 12 + 1, 3) = (_Curvas.y_aço(j))

            Next
            If _Curvas.x_tempo(_Curvas.x_tempo.Length - 1) <> 120 Then
                Data(_Curvas.x_tempo.Length / 12 + 1, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 2) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 1, 3) = (_Curvas.y_aço(_Curvas.x_tempo.Length - 6))
                Data(_Curvas.x_tempo.Length / 12 + 2, 0) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 1) = (_Curvas.y_curva(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 2) = (_Curvas.x_tempo(_Curvas.x_tempo.Length - 1))
                Data(_Curvas.x_tempo.Length / 12 + 2, 3) = (_Curvas.y_aço(_Curvas.x_tempo.Length - 1))
            End If
        End If
        Return Data

    End Function
    ''' <summary>
    ''' Option flags for the analyses. reiniciar keeps the loads when opção1, opção2, opção7 or
    ''' opção8 is set, and reiniciarTUDO clears each flag along with its form.
    ''' </summary>
    Public opção1, opção2 As Boolean
    Public opção4, opção6, opção7, opção8, opção5, opção3 As Boolean
    Public opção10, opção10b, opção11, opção12 As Boolean
    Public opçãoEta, opçãoEta_20ºC As Boolean
    Public opção1_1, opção2_1, opção12_1, opção3_1, opção3_2 As Boolean
    Public opção3a As Boolean = False
    Public opção7_1, opção8_1 As Boolean
    Public opção4_1, opção4_2, opção4_3 As Boolean
    Public opção5_1, opção5_2, opção5_3 As Boolean
    Public opçãoB As Boolean
    Public opção9_1, opção9_2, opção9_3 As Boolean
    Public opçãoShear, opção10temp As Boolean
    Public qfi As Double
    Public modYoung As Boolean = False

    ''' <summary>
    ''' Zeroed by reiniciar together with MyfiEd, MzfiEd, VyfiEd and VzfiEd unless a load option is
    ''' kept.
    ''' </summary>
    Public NfiEd As Double

    ''' <summary>
    ''' Plotted as a flat line in the graph tables; reiniciar keeps it while opção4 or opção5 is
    ''' set.
    ''' </summary>
    Public CTemperature As Double = 0
    Public temp1 As Double = 0
    Public temp2 As Double = 0
    Public temp3 As Double = 0
    ''' <summary>
    ''' Created with the module. The reset routines clear its OnlyWeb, and its HasLocalizedFire
    ''' switches the chart titles from "Compartment" to "Flame".
    ''' </summary>
    Public Navigation As New clsNavigation
    Public defMassividade As Boolean = False
    Public k As Double
    Public showGraph As Boolean
    Public paramétricas As Boolean = False
    Public cExposição As Byte
    Public normal, utilizador As Boolean
    Public vaiSair As Boolean = False
    Public closewindow As Boolean = False
    ''' <summary>
    ''' reiniciar compares it with "L", "CHS", "SHS", "RHS" and the translated "Other" to choose
    ''' which exposure form to reset.
    ''' </summary>
    Public perfil As String = ""
    Public tempo_critico As Double = 0
    Public temp_compartimento As Double = 0
    Public supexp As Double
    ''' <summary>
    ''' calctempo adds the critical temperature columns to both graph tables.
    ''' </summary>
    Public calctemp, calctempo As Boolean
    ''' <summary>
    ''' When set, reiniciar resets the coating form and clears this flag, unless revInterpol is also
    ''' set.
    ''' </summary>
    Public protecção As Boolean = False
    Public ksh_mass, massividade, alfaconv As Double
    Public caloreprot, condtprot, densprot, esp_prot, teorHumidade As Double
    Public calcTempoAtraso As Boolean = False
    Public espCalcular As Boolean = False
    Public espCalcular_allFire As Boolean = False
    Public tv, espTempoResist As Double
    ''' <summary>
    ''' Starts as five rows of one zero each; the numbers are upper bounds.
    ''' </summary>
    Public revTemp(,) As Double = New Double(4, 0) {}
    Public revInterpol As Boolean = False
    Public modmatprot, res_label5, res_label9 As Boolean
    Public value As String
    Public err_mensagem As String
    ''' <summary>
    ''' Set by ExitAll just before Application.Exit.
    ''' </summary>
    Public GoingExit As Boolean = False

    Public Enum AxisEnum
        MajorAxis = 0
        MinorAxis = 1
        MajorAndMinorAxis = 2
    End Enum

    ''' <summary>
    ''' Several names share a value: EndMoments, DEF and Lin1 are all 1, so comparisons cannot tell
    ''' them apart, and ToString on such a value may return any of its names. Fields of this type
    ''' start at NoMoments.
    ''' </summary>
    Public Enum BendingDiagramsEnum
        NoMoments = 0
        EndMoments = 1
        MomentsDueToInPlaneLateralLoads_PointLoad = 2
        MomentsDueToInPlaneLateralLoads_UniformLoad = 3
        MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad = 4
        MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad = 5
        ' Diagram letters the bending and compression screens read: DEF end moments, A lateral point load,
        ' B lateral uniform load, D and E end moments with a point or uniform load; Lin1 To Lin3 spans DEF, A, B.
        DEF = EndMoments : A = MomentsDueToInPlaneLateralLoads_PointLoad : B = MomentsDueToInPlaneLateralLoads_UniformLoad
        D = MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad : E = MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad
        Lin1 = EndMoments : Lin3 = MomentsDueToInPlaneLateralLoads_UniformLoad
    End Enum

    ''' <summary>Type code of a user profile (field 1 of user.dat).</summary>
    Public Enum ProfileFormRolled
        IPE_IPN_IPEaa_HE_UB_UC = 0
        RHS_or_SHS_hot = 1
        CHS_hot = 2
        Solid_rectangular = 3
        Solid_circular = 4
        Iass = 5
    End Enum

    ''' <summary>
    ''' CalcFactorF branches on these names. The numbers differ from MomentDiagramM1Enum, where
    ''' PinEndsAndUniformLoad is 4 rather than 1, so values cannot be carried from one enum to the
    ''' other by number.
    ''' </summary>
    Public Enum BendingMomentDiagramEnum
        EndMomentLoad = 0
        PinEndsAndUniformLoad = 1
        EndMomentsAndUniformLoad = 2
        PinEndsAndOnePointLoad = 3
        EndMomentsAndPointLoad = 4
        PinEndsAndTwoPointLoad = 5
    End Enum

    Public Enum LTBCurveEnum
        a0 = 0
        a = 1
        b = 2
        c = 3
        d = 4
    End Enum

    Public Enum MomentDiagramEnum
        DiagramCase1 = 0
        DiagramCase2 = 1
        DiagramCase3 = 2
        DiagramCase0 = 3
    End Enum

    Public Enum MomentDiagramM1Enum
        NoMoments = 0
        EndMomentLoad = 1
        EndMomentsAndUniformLoad = 2
        PinEndsAndOnePointLoad = 3
        PinEndsAndUniformLoad = 4
    End Enum

    Public Enum PointOfLoadEnum
        UpperFlange = 0
        ShearCentre = 1
        LowerFlange = 2
        Centroid = 3
    End Enum

    Public Enum SpanEnum
        EndSpan = 0
        IntermediateSpan = 1
    End Enum

    Public Enum StiffenersShearEnum
        RigidEndPost = 0
        NonRigidEndPost = 1
    End Enum

    ''' <summary>
    ''' CalcularMomento1 compares against these names. momY_tipo and momZ_tipo use different numeric
    ''' codes for the same choices.
    ''' </summary>
    Public Enum enumLoadType
        PointLoad = 0
        DistLoad = 1
        ''' <summary>
        ''' CalcularMomento passes None for every _tipo code other than 1 and 2, including the
        ''' default 0; code 2 maps to DistLoad, whose value is 1.
        ''' </summary>
        None = 2
    End Enum

    Public Enum enumMechanicResponseType
        Normal = 0
        Parametric = 1
        Localized = 2
    End Enum
End Module
