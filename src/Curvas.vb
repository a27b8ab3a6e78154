' Lets the user pick a fire temperature/time curve and then either runs the steel thermal check or
' routes to the next input or results form. The form reads and writes many shared global flags and
' values (the opção flags, protecção, calctemp/calctempo, CTemperature, tempo_critico, alfaconv,
' message). Command4 validates the curve choice, sets alfaconv, and then sends parametric and
' localized-fire choices through their own dialog chains or calls Calcular for the other curves.
' Calcular converts between tempo_critico and CTemperature and hands off to CalcMechanicResponse
' or a results form. The back buttons use the same flags to reopen the form the user came from.
Option Strict Off
Option Explicit On
Imports System.IO


Imports System.Text
Public Class Curvas
    ''' <summary>
    ''' Holds the single instance handed out by DefInstance. It is replaced whenever it is found
    ''' Nothing or disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Curvas
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Creates the form lazily on first use, and again after disposal, so callers always get a live
    ''' instance. The setter lets a caller swap or clear the instance; after clearing it, the next
    ''' Get builds a fresh one.
    ''' </summary>
    Public Shared Property DefInstance() As Curvas
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Curvas()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Curvas)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ExitAll()
    End Sub

    ''' <summary>
    ''' Returns to the input form that matches the current analysis type. Select Case True runs the
    ''' first Case whose flag is True, so case order decides ties: if opção1 and opção2 were both
    ''' set, CS_Tension would open. Only the opção6 and opção12 branches skip reiniciar before
    ''' showing their form.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click

        Me.Hide()
        Select Case True
                'Tração
            Case opção1
                reiniciar()
                CS_Tension.Show()
                CS_Tension.BringToFront()
                'Compressão
            Case opção2
                reiniciar()
                RM_Compression.Show()
                RM_Compression.BringToFront()
                'Esforço transverso
            Case opção3
                reiniciar()
                CS_Shear.Show()
                CS_Shear.BringToFront()
            Case opçãoB
                reiniciar()
                CS_BendingShear.Show()
                CS_BendingShear.BringToFront()
                'Flexão
            Case opção4 Or opção5
                reiniciar()
                RM_Bending.Show()
                RM_Bending.BringToFront()
                'flexão composta
            Case opção6
                RM_BendingCompression.Show()
                RM_BendingCompression.BringToFront()
                'flexão composta com esforço axial
            Case opção10
                reiniciar()
                ' opção10b selects the biaxial form. Otherwise opção10temp chooses between the
                ' temperature-input and plain axial-bending forms.
                If Not opção10b Then
                    If opção10temp Then
                        CS_BendingAxialTemp.Show()
                        CS_BendingAxialTemp.BringToFront()
                    Else
                        CS_BendingAxial.Show()
                        CS_BendingAxial.BringToFront()
                    End If
                Else
                    CS_BiAxialBending.Show()
                    CS_BiAxialBending.BringToFront()
                End If
                'Compressão
            Case opção12
                CS_Compression.Show()
                CS_Compression.BringToFront()
            Case Else

                ' Any state not matched above falls back to Form10 after reiniciar.
                reiniciar()
                Form10.Show()
                Form10.BringToFront()

        End Select

    End Sub
    ''' <summary>
    ''' Main Next/Calculate button. It clears results of an earlier localized-fire run, checks that
    ''' a curve is chosen, and dispatches by curve type.
    ''' </summary>
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        Dim fireIT As Integer
        ' Clears the four localized-fire slots (indexes 1 to 4) so areas from a previous
        ' multiple-fire run don't carry over.
        For fireIT = 1 To 4
            fl_MaxAreaFlag(fireIT) = False
            fl_Area(fireIT) = 0.0
        Next
        Navigation.HasLocalizedFire = False

        ' Cleared so that the message checks later in Calcular and CalcMechanicResponse only react
        ' to text set during this run.
        message = ""
        ' At least one of the five curve options must be checked. Otherwise the user is warned and
        ' nothing is calculated.
        If Not (Option1.Checked Or Option3.Checked Or Option4.Checked Or Option5.Checked Or Option6.Checked) Then
            message = T.T("Choose a temperature/time curve")
            MsgBox(message, MsgBoxStyle.Exclamation, Title)
            Exit Sub
        End If
        'calcula os alfas

        If RadioButton1.Checked Then
            ' RadioButton1 chooses the delayed-time calculation. When Form6_VisibleChanged hides
            ' these buttons it forces RadioButton2 on, so this then becomes False.
            calcTempoAtraso = True
        Else
            calcTempoAtraso = False  'como é "calcula critico" então como
            'é fogo standard ou paramétrico tem que se fazer  ESTA OPÇÃO! É JÁ PRA CRITICO COM ATRASO! 
        End If
        Select Case True
            ' The parametric and localized-fire curves need further dialogs, so they go to their
            ' handlers rather than to Calcular. The sender value passed is ignored by both
            ' handlers.
            Case Option4.Checked
                'curva paramétrica
                Call Option4_Click(1, EventArgs.Empty)
            Case Option6.Checked
                Call Option6_Click(1, EventArgs.Empty)
            Case Else

                ' Only one branch applies per checked option: Option1 gives 25.0 and Option3 gives
                ' 50.0. Option5 starts at 35.0 but is then overwritten by the value typed in xlTT.
                If Option1.Checked Then alfaconv = 25.0
                If Option3.Checked Then alfaconv = 50.0
                If Option5.Checked Then
                    alfaconv = 35.0
                    ' The user-defined curve needs write permission and a confirmed xlTT dialog.
                    ' Cancel stops here, before Calcular runs.
                    If Not HasWritePermissions() Then Exit Sub
                    Dim dgx As DialogResult = xlTT.ShowDialog() 'Microsoft Excel
                    If dgx = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    ' The text box string is converted implicitly because Option Strict is Off.
                    alfaconv = xlTT.TextBox1.Text
                End If

                Call Calcular()
        End Select
    End Sub

    ''' <summary>
    ''' Runs four independent checks: two for unprotected members (temperaturasprot/temposprot) and
    ''' two for protected ones (temperaturaprot/tempoprot). In each pair the first derives
    ''' CTemperature from tempo_critico, and the second derives tempo_critico from CTemperature. The
    ''' blocks are not exclusive: if both opção7 and opção8 are set, the time is recomputed from the
    ''' temperature just found.
    ''' </summary>
    Private Sub Calcular()
        ' Example: protecção=False, opção7=False, calctemp=True gives True And True, so this
        ' unprotected temperature block runs.
        If Not protecção And (opção7 Or calctemp) Then
            CTemperature = temperaturasprot(tempo_critico)
            ' The 1200 ºC ceiling applies unless opção7_1 is set. For example, CTemperature=1250
            ' with opção7_1 False warns and stops; with opção7_1 True it goes on to
            ' CalcMechanicResponse.
            If (CTemperature >= 1200) And Not opção7_1 Then
                message = T.T("The steel temperature is higher than 1200ºC! ") & vbCr & T.T("Choose another profile or protect the profile.")
                MsgBox(message, MsgBoxStyle.Exclamation, Title)
                Exit Sub
            Else
                ' CalcMechanicResponse shows the results itself, so after this the later blocks
                ' only run if their own flags are also set.
                CalcMechanicResponse(clsTeste.enumMechanicResponseType.Normal)
            End If
        End If
        If Not protecção And (opção8 Or calctempo) Then
            tempo_critico = temposprot(CTemperature)
            If opção9_3 Then  'distância segura
                ' A failed check from Verifica_MrdEsfTrans ends the calculation before any results
                ' form is shown.
                If Not Verifica_MrdEsfTrans() Then Exit Sub
            End If

            ' A user-defined curve (Option5) has its own results form. This form is hidden and no
            ' further block runs.
            If Option5.Checked Then
                resUtilizador.Show()
                resUtilizador.BringToFront()
                Me.Hide()
                Exit Sub
            End If

            'Normalmente opta-se por calcular ou mecânico ou temperatura....!
            If notTmax Then
                ' notTmax is consumed here: it is reset so that the next run defaults to resNormal
                ' unless something sets it again.
                notTmax = False
                normal = False
                resOutras.Show()
                resOutras.BringToFront()
            Else
                ' normal records which results form was opened.
                normal = True
                resNormal.Show()
                resNormal.BringToFront()
            End If


        End If

        If protecção And (opção7 Or calctemp) Then
            ' For protected members, temperaturaprot is used instead of temperaturasprot.
            CTemperature = temperaturaprot(tempo_critico)
            '6.5.3 EN 1993-1-2)

            If (CTemperature >= 1200) And Not opção7_1 Then
                message = T.T("The steel temperature is higher than 1200ºC! ") & vbCr & T.T("Choose another profile or protect the profile.")
                MsgBox(message, MsgBoxStyle.Exclamation, Title)
                Exit Sub
            Else
                CalcMechanicResponse(clsTeste.enumMechanicResponseType.Normal)
            End If
        End If
        If protecção And (opção8 Or calctempo) Then
            ' Inverse protected calculation: the time at which the protected member reaches
            ' CTemperature.
            tempo_critico = tempoprot(CTemperature)
            If opção9_3 Then  'distância segura
                    If Not Verifica_MrdEsfTrans() Then Exit Sub
            End If


            'NOTE 1 In order to be considered still applicable, the distance zinf or zsup (as appropriate) shall include the
            'coating thickness.
            'NOTE 2 The distance zinf or zsup (as appropriate) should be calculated in accordance with 4.3.3 - EN 1993-1-2
            'for each edge of the member and used as a value

            If message <> "" Then
                ' Text left in message during this run (Command4 cleared it beforehand) is shown
                ' and blocks the results forms.
                MsgBox(message, MsgBoxStyle.Exclamation, Title)
                Exit Sub
            End If
            If Option5.Checked Then
                resUtilizador.Show()
                resUtilizador.BringToFront()
                Me.Hide()
                Exit Sub
            End If

            'Resulta da opção Crítico no Fogo Padrão ou da opção Temperatura Crítica no Fogo Padrão
            'a opção de fogo Padrão normalmente opta-se em calcular ou mecânico ou temperatura....!
            If notTmax Then
                notTmax = False
                normal = False
                resOutras.Show()
                resOutras.BringToFront()
            Else
                normal = True
                resNormal.Show()
                resNormal.BringToFront()
            End If

        End If

        ' Reached when no Exit Sub fired, including when none of the four blocks applied; in that
        ' case the form simply hides.
        Me.Hide()

    End Sub

    'opcao = 0 --> not Fogo Localizado and not Paramétrico: função = {Normal, TempoCrítico, TemperaturaCrítica}
    'opcao = 1 --> Cálculo de função = {Paramétrico}
    'opcao = 2 --> Cálculo de função = {FogoLocalizado}

    Public Sub CalcMechanicResponse(ByVal [Type] As clsTeste.enumMechanicResponseType)
        ' Special path for the axial-plus-bending case when CS_BendingAxialTemp.RadioButton4 is
        ' checked: it computes a reduction-factor result with clsCrossSection at CTemperature and
        ' shows Results. The Type argument is not used on this path.
        If opção10 And CS_BendingAxialTemp.RadioButton4.Checked Then

            Dim message1 As String = ""
            Dim message2 As String = ""
            Dim Esf2Req As Double
            Dim Mfi1C_Ed As Double
            Dim Mfi2C_Ed As Double
            Dim respot As clsGeneric.DevolverResultados
            If Not opção10b Then
                ' Val reads the leading numeric part of the text, so "12.5" gives 12.5 and an
                ' empty box gives 0.
                Esf2Req = Val(CS_BendingAxialTemp.TextBox1.Text)
                Mfi1C_Ed = Val(CS_BendingAxialTemp.TextBox2.Text)
                Mfi2C_Ed = Val(CS_BendingAxialTemp.TextBox3.Text)

                ' Built from the shared profile, so the reduction factor refers to the currently
                ' selected section.
                Dim Compress As New clsCrossSection(profile)

                Try
                    ' The tension or compression choice comes from CS_BendingAxial.RadioButton5,
                    ' not from the temperature form. The force is scaled by 1000 and the moments
                    ' by 1,000,000 before the call; for example, 12.5 in TextBox1 is passed as
                    ' 12500.
                    If CS_BendingAxial.RadioButton5.Checked Then
                        respot = Compress.ReductionFactor(clsCrossSection.AxialForceEnum.Tension, _
                                    Esf2Req * 1000, _
                                    Mfi1C_Ed * 1000000, _
                                    Mfi2C_Ed * 1000000, _
                                    0, _
                                    0, _
                                    CTemperature, _
                                    True)
                        message1 = respot.message
                        message2 = respot.message2
                    Else
                        respot = Compress.ReductionFactor(clsCrossSection.AxialForceEnum.Compression, _
                                    Esf2Req * 1000, _
                                    Mfi1C_Ed * 1000000, _
                                    Mfi2C_Ed * 1000000, _
                                    0, _
                                    0, _
                                    CTemperature, _
                                    True)
                        message1 = respot.message
                        message2 = respot.message2
                    End If

                Catch ex As Exception
                    ' On any exception from ReductionFactor the error text is shown and Results is
                    ' not opened. This also means respot is set whenever the code below runs.
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, Title)
                    Exit Sub
                End Try
            Else
                ' The biaxial form supplies only the two moments. The axial force is passed as 0
                ' and the compression case is always used.
                Mfi1C_Ed = Val(CS_BiAxialBending.txtMyFiEd.Text)
                Mfi2C_Ed = Val(CS_BiAxialBending.txtMzFiEd.Text)
                Dim Compress As New clsCrossSection(profile)

                Try
                    respot = Compress.ReductionFactor(clsCrossSection.AxialForceEnum.Compression, _
                                0, _
                                Mfi1C_Ed * 1000000, _
                                Mfi2C_Ed * 1000000, _
                                0, _
                                0, _
                                CTemperature, _
                                True)
                    message1 = respot.message
                    message2 = respot.message2

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, Title)
                    Exit Sub
                End Try
            End If

            ' The shared message, not message1 or message2, decides whether to stop here.
            If message <> "" Then
                Exit Sub
            End If

            ' The time/temperature caption and the reduction-factor messages are filled in only
            ' when calctemp is set. The value label is black when respot.valid is True and red
            ' otherwise.
            If calctemp Then
                If Not Navigation.OnlyWeb Then
                    ' tempo_critico is divided by 60 for display, so 1800 shows as 30.0 minutes.
                    Results.Label5.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes the profile has a temperature of ") & FormatarNum(CTemperature, 1) & " ºC"
                Else
                    ' OnlyWeb switches the sentence to use Navigation.OnlyWebText instead of "the
                    ' profile has".
                    Results.Label5.Text = T.T("After ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes the ") & Navigation.OnlyWebText & T.T(" a temperature of ") & FormatarNum(CTemperature, 1) & " ºC"
                End If

                Results.Label5.Visible = True

                Results.lb_kyApoioEsqValidateMsg.Visible = True
                Results.lb_kyApoioEsqValor.Visible = True
                Results.txtkfy.Visible = False
                Results.lb_kyApoioEsqValidateMsg.Text = message1
                Results.lb_kyApoioEsqValor.Text = message2
                If respot.valid Then
                    Results.lb_kyApoioEsqValor.ForeColor = Color.Black
                Else
                    Results.lb_kyApoioEsqValor.ForeColor = Color.Red
                End If
                Results.lb_kyElementoValidateMsg.Visible = False
            End If

            ' Results is shown and the method ends, so the general routing below never runs for
            ' this case.
            Results.Show()
            Results.BringToFront()
            Exit Sub
        End If


        ' General path. A failed check re-shows this form so the user can change inputs.
        If opção9_3 Then  'distância segura
            If Not Verifica_MrdEsfTrans() Then
                Me.Show()
                Me.BringToFront()
                Exit Sub
            End If
        End If

        ' For the user-defined curve, resUtilizador opens and this form stays visible behind it.
        If Option5.Checked Then
            resUtilizador.Show()
            resUtilizador.BringToFront()
            Me.Show()
            Me.BringToFront()
            Exit Sub
        End If

        Dim Compress1 As New clsContinousBeams(profile)
        ' Type chooses the results form. Only the Normal case sets the global normal flag; the
        ' Parametric and LocalizedFire cases leave it as it was.
        Select Case [Type]
            Case clsTeste.enumMechanicResponseType.Normal
                normal = True
                resNormal.Show()
                resNormal.BringToFront()
            Case clsTeste.enumMechanicResponseType.Parametric
                resParametrica.Show()
                resParametrica.BringToFront()
            Case clsTeste.enumMechanicResponseType.LocalizedFire
                resFogoLocalizado.Show()
                resFogoLocalizado.BringToFront()

        End Select
    End Sub
    ''' <summary>
    ''' Goes back to the exposure input form matching the profile type, or to Form10 when the
    ''' section factor was entered directly (defMassividade).
    ''' </summary>
    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click

        Me.Hide()
        espCalcular = False
        espCalcular_allFire = False
        ' perfil is compared with the translated word, so an "Other" profile only matches when
        ' perfil holds the same translated text.
        Dim outro As String = T.T("Other")


        If Not defMassividade Then

            ' And binds tighter than Or, so this reads as CHS, or (Other with RadioButton3
            ' checked).
            If (perfil = "CHS" Or perfil = outro And OtherProfile.RadioButton3.Checked) Then
                cExposiçãoC.Show()
                cExposiçãoC.BringToFront()
                Exit Sub
            End If

            If (perfil = "SHS" Or perfil = "RHS" Or perfil = outro And OtherProfile.RadioButton2.Checked) Then
                cExposiçãoSR.Show()
                cExposiçãoSR.BringToFront()
                Exit Sub
            End If

            If perfil = "L" Then
                cExposiçãoL.Show()
                cExposiçãoL.BringToFront()
                Exit Sub
            End If

            ' Other profiles with RadioButton5 or RadioButton4 reuse the circular and
            ' square/rectangular forms. Anything left falls through to cExposiçãoIH.
            If perfil = outro And OtherProfile.RadioButton5.Checked Then
                cExposiçãoC.Show()
                cExposiçãoC.BringToFront()
                Exit Sub
            End If

            If perfil = outro And OtherProfile.RadioButton4.Checked Then
                cExposiçãoSR.Show()
                cExposiçãoSR.BringToFront()
                Exit Sub
            End If

            cExposiçãoIH.Show()
            cExposiçãoIH.BringToFront()
        Else
            reiniciar()
            Form10.Show()
            Form10.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the coating input: revTemperatura when revInterpol is set, otherwise Revestimento. The
    ''' form is hidden first, so a missing write permission has to show it again.
    ''' </summary>
    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        Me.Hide()
        espCalcular = False
        espCalcular_allFire = False
        If revInterpol Then
            If Not HasWritePermissions() Then
                Me.Show()
                Exit Sub
            End If
            revTemperatura.Show()
            revTemperatura.BringToFront()
        Else
            Revestimento.Show()
            Revestimento.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Shared by the five curve options and runs for the option being unchecked as well as the one
    ''' being checked. sender.checked and sender.Font are late-bound, which Option Strict Off
    ''' allows.
    ''' </summary>
    Private Sub Option_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option4.CheckedChanged, Option6.CheckedChanged, Option5.CheckedChanged, Option3.CheckedChanged, Option1.CheckedChanged

        If sender.checked Then
            sender.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            sender.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If

        ' Options 4, 5 and 6 lead to further dialogs, so the button keeps "Next". Only Option1 and
        ' Option3 reach the "Calculate" caption.
        Command4.Text = T.T("Next")
        ' The delayed-time choice is hidden for the parametric curve, and otherwise shown only for
        ' protected members.
        If sender.Equals(Option4) Then
            Label5.Visible = False
            RadioButton1.Visible = False
            RadioButton2.Visible = False
        Else

            If protecção Then
                Label5.Visible = True
                RadioButton1.Visible = True
                RadioButton2.Visible = True
            End If
            If sender.Equals(Option6) Then Exit Sub

            If sender.Equals(Option5) Then Exit Sub

            Command4.Text = T.T("Calculate")
        End If
    End Sub

    ''' <summary>
    ''' Refreshes captions and option availability each time the form becomes visible. vaiSair and
    ''' the one-shot p_calc flag suppress a refresh; p_calc is reset so only one refresh is skipped.
    ''' </summary>
    Private Sub Form6_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        If vaiSair Then Exit Sub
        If p_calc Then p_calc = False : Exit Sub
        If Not Me.Visible Then Exit Sub

        ' When Combo1 item 13 is selected with a directly entered section factor, the header shows
        ' that factor instead of the profile designation.
        If Form10.Combo1.SelectedIndex = 13 And defMassividade Then
            Label1.TextAlign = ContentAlignment.MiddleRight
            Label1.Text = T.T("Section factor: ") & Form10.Text2.Text & " m -1"
            Label11.Visible = True
        Else
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.Text = T.T("Profile: ") & profile.Designation
            Label11.Visible = False
        End If

        ' The time-finding modes label Label2 with the target temperature. Otherwise it shows the
        ' time in minutes, for example tempo_critico=900 gives 15.0.
        If opção8 Or calctempo Then

            If Navigation.HasThermalOnly Then
                Label2.Text = T.T("Time to reach ") & FormatarNum(CTemperature, 1) & " ºC"
            Else
                Label2.Text = T.T("Critical time for ") & FormatarNum(CTemperature, 1) & " ºC"
            End If
        Else
            Label2.Text = T.T("Temperature after ") & FormatarNum(tempo_critico / 60, 1) & T.T(" minutes")
        End If

        ' The delayed-time choice is offered only for protected members, a non-parametric curve
        ' and a non-zero teorHumidade. When it is hidden, RadioButton2 is forced on so Command4
        ' computes without delay.
        If protecção And Not Option4.Checked And (teorHumidade <> 0.0) Then
            Label5.Visible = True
            RadioButton1.Visible = True
            RadioButton2.Visible = True
        Else
            Label5.Visible = False
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton2.Checked = True
        End If

        ' Once all fires have been calculated, Option1 and Option3 are disabled and unchecked, so
        ' only the other curves can be chosen.
        If espCalcular_allFire  Then  ' Se os fogos já foram calculados
            Option1.Enabled = False
            Option3.Enabled = False
            Option1.Checked = False
            Option3.Checked = False
        Else
            Option1.Enabled = True
            Option3.Enabled = True
        End If
        

    End Sub

    ''' <summary>
    ''' The form is hidden while the modal About box is open and shown again afterwards.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Call ExitAll()
    End Sub

    ''' <summary>
    ''' Same routing as Command3 but without an opção12 case, so that state falls into Case Else and
    ''' goes to Form10 after reiniciar.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click

        Me.Hide()
        Select Case True

                'Tração
            Case opção1
                reiniciar()
                CS_Tension.Show()
                CS_Tension.BringToFront()

                'Compressão
            Case opção2
                reiniciar()
                RM_Compression.Show()
                RM_Compression.BringToFront()

                'Esforço transverso
            Case opção3
                reiniciar()
                CS_Shear.Show()
                CS_Shear.BringToFront()

            Case opçãoB
                reiniciar()
                CS_BendingShear.Show()
                CS_BendingShear.BringToFront()

                'Flexão
            Case opção4 Or opção5
                reiniciar()
                RM_Bending.Show()
                RM_Bending.BringToFront()

                'flexão composta
            Case opção6
                RM_BendingCompression.Show()
                RM_BendingCompression.BringToFront()

                'flexão composta com esforço axial
            Case opção10

                reiniciar()
                If Not opção10b Then
                    If opção10temp Then
                        CS_BendingAxialTemp.Show()
                        CS_BendingAxialTemp.BringToFront()
                    Else
                        CS_BendingAxial.Show()
                        CS_BendingAxial.BringToFront()
                    End If
                Else
                    CS_BiAxialBending.Show()
                    CS_BiAxialBending.BringToFront()
                End If


            Case Else

                reiniciar()
                Form10.Show()
                Form10.BringToFront()

        End Select
    End Sub

    Private Sub Curvas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Close is cancelled except on shutdown, a task-manager close or application exit, so this
        ' instance is otherwise never disposed by closing; a user close goes through ExitAll instead.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        ' A user close re-shows and focuses the form before ExitAll, so it stays visible while
        ' ExitAll runs. An ApplicationExitCall close stays cancelled and does nothing else.
        If e.CloseReason = CloseReason.UserClosing Then

            Me.Show()
            Me.Focus()

            Call ExitAll()
        ElseIf e.CloseReason = CloseReason.ApplicationExitCall Then

        Else
            Me.Show()
            Me.Focus()
        End If

    End Sub


    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        relatorio2()
    End Sub

    ''' <summary>
    ''' Localized-fire setup. It asks how many separate fires there are; several fires go to
    ''' fl_Multiplos. A single fire is taken from a file or from the Dialog5 choice between a curve
    ''' and Q(t). Command4 cleared HasLocalizedFire before calling this.
    ''' </summary>
    Private Sub Option6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Navigation.HasLocalizedFire = True
        Dim dgClosing As DialogResult
        Dim dgx As DialogResult
        message = T.T("Do you wish to enter the rate of heat release function of time?")
        Dialog5.Label1.Text = message
        message = T.T("How many separated fires do you wish to consider?")
        dlgNumberSeparated.Label2.Text = message
        dlgNumberSeparated.Text = T.T("Number of fires")

        dlgNumberSeparated.butBack.Text = T.T("Cancel")
        dlgNumberSeparated.butNext.Text = T.T("Ok")


        If fl_NumSeparated > 0 Then
            ' Preselects the previous count: for example, fl_NumSeparated=3 selects index 2. Zero
            ' or less selects the first entry.
            dlgNumberSeparated.ComboBox1.SelectedIndex = fl_NumSeparated - 1
        Else
            dlgNumberSeparated.ComboBox1.SelectedIndex = 0
        End If

        dgClosing = dlgNumberSeparated.ShowDialog()

        If Not dgClosing = Windows.Forms.DialogResult.OK Then Exit Sub

        ' Index 0 means one fire. A higher index means several, so index 2 stores
        ' fl_NumSeparated=3 and starts at fire 1.
        If dlgNumberSeparated.ComboBox1.SelectedIndex > 0 Then
            If Not HasWritePermissions() Then Exit Sub
            alfaconv = 35.0
            fl_CurSeparated = 1
            fl_NumSeparated = dlgNumberSeparated.ComboBox1.SelectedIndex + 1

            fl_Multiplos.Show()
            fl_Multiplos.BringToFront()
            Me.Hide()
            Exit Sub
        End If
        ' When dlgNumberSeparated reports an opened file, Dialog5 is skipped and QfuncT decides
        ' the next form directly.
        If Not dlgNumberSeparated.OpenedFile Then


            Dialog5.ComboBox1.Visible = False
            Dialog5.Label2.Visible = False

            ' reiniciar o combo
            Dialog5.ComboBox1.SelectedIndex = 0
            ' Dialog5 is shared with Option4_Click, so each caller sets its own height, buttons
            ' and button positions before showing it.
            Dialog5.Height = 133
            Dialog5.butOpen.Visible = False
            Dialog5.Text = Title
            Dialog5.Yes_Button.Left = 200
            Dialog5.No_Button.Left = 287
            dgx = Dialog5.ShowDialog() 'Yes = Curva, No = Q(t), Cancel  = Voltar
            ' Abort leaves without changes. Cancel is handled below by skipping the whole block.
            If dgx = Windows.Forms.DialogResult.Abort Then Exit Sub
        Else
            If QfuncT Then
                Dim dgxQ As DialogResult = fl_xlQ.ShowDialog()   'Microsoft Excel
                If dgxQ = Windows.Forms.DialogResult.Cancel Then Exit Sub
                fl_Utilizador2.Show()
                fl_Utilizador2.BringToFront()
            Else
                fl_Incêndio.Show()
                fl_Incêndio.BringToFront()
            End If
            Me.Hide()
            Exit Sub
        End If

        If dgx <> Windows.Forms.DialogResult.Cancel Then
            alfaconv = 35.0
            ' QfuncT is cleared here, so the fl_Utilizador2 branch below can only be reached if it
            ' became True during the Yes path's dialogs. The No answer always leads to
            ' fl_Incêndio.
            QfuncT = False
            If dgx = Windows.Forms.DialogResult.Yes Then

                ' The Yes path resets the fire counters to a single fire and requires a confirmed
                ' fl_xlQ dialog.
                If Not HasWritePermissions() Then Exit Sub
                fl_CurSeparated = 1
                fl_NumSeparated = 1
                Dim dgxR As DialogResult = fl_xlQ.ShowDialog()   'Microsoft Excel
                If dgxR = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If
            If QfuncT Then
                fl_Utilizador2.Show() 'q (W/m2)... Na Folha de cálculo
                fl_Utilizador2.BringToFront()

            Else
                fl_Incêndio.Show() 'Quer criar incêndio com ,curvas de Qt ou Q(T)?
                fl_Incêndio.BringToFront()
            End If
            Me.Hide()
        End If
    End Sub


    ''' <summary>
    ''' Parametric curve setup: Yes opens pUtilizador for user values and No opens pCompartimento.
    ''' Both set paramétricas and alfaconv=35.0. Cancel leaves everything unchanged.
    ''' </summary>
    Private Sub Option4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dgx As DialogResult
        message = T.T("Do you wish to enter pre-defined user values?")
        Dialog5.Label1.Text = message
        Dialog5.ComboBox1.Visible = False
        Dialog5.Label2.Visible = False
        Dialog5.Height = 133
        ' Unlike the localized-fire layout, butOpen is shown here and the Yes/No buttons sit
        ' further left.
        Dialog5.butOpen.Visible = True
        Dialog5.Yes_Button.Left = 113
        Dialog5.No_Button.Left = 200
        Dialog5.Text = Title
        dgx = Dialog5.ShowDialog()

        If dgx <> Windows.Forms.DialogResult.Cancel Then
            alfaconv = 35.0

            If dgx = Windows.Forms.DialogResult.Yes Then
                utilizador = True
                paramétricas = True
                pUtilizador.Show()
                pUtilizador.BringToFront()
            ElseIf dgx = Windows.Forms.DialogResult.No Then

                utilizador = False
                paramétricas = True
                pCompartimento.Show()
                pCompartimento.BringToFront()

            End If
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Asks before discarding data. Title is a shared value, so the "Warning" caption set here is
    ''' also used by later message boxes.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        'Restart button
        Dim dg As DialogResult
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        Title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = Title
        dg = Dialog4.ShowDialog()  'Yes - restart, No - don´t restart
        ' Only Yes restarts; closing Dialog4 any other way keeps the data.
        If dg = Windows.Forms.DialogResult.Yes Then
            ' reiniciarTUDO clears the calculation state before the start menu is shown.
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        Else
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Reopens a saved .thermal file. The first line, lowercased, chooses among four formats, and
    ''' each format is parsed by the Open method of the form that edits it. An unknown header does
    ''' nothing.
    ''' </summary>
    Private Sub OpenThermalFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenThermalFileToolStripMenuItem.Click

        'Este botão permite abrir configurações de ficheiros guardados com extensão .thermal
        With OpenFileDialog1
            .Filter = T.T("FIDESC4 thermal files (*.thermal)|*.thermal|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Open")
            .CheckFileExists = True
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'abrir o File with the name fileName.FileName
                Dim sr As New IO.StreamReader(.FileName, System.Text.Encoding.Default)
                Dim s As String = ""
                Dim header As String
                Try
                    ' An empty file makes ReadLine return Nothing, and then nothing else happens;
                    ' the Finally block still closes the reader.
                    s = sr.ReadLine()
                    If s Is Nothing Then Exit Sub
                    ' Lowercasing makes the match case-insensitive, so "#Parametric Curve 1.0"
                    ' matches the parametric branch.
                    header = s.ToLower

                    If header = "#user-defined curve 1.0" Then


                        ' User-defined curve: after loading, this follows the same steps as
                        ' Command4 for Option5 (permission check, xlTT dialog, alfaconv), then
                        ' clears message and calls Calcular directly.
                        If xlTT.Open(.FileName) Then

                            ' Setting Checked raises Option_CheckedChanged, which updates the
                            ' fonts and the button caption as if the user had clicked.
                            Option5.Checked = True

                            If Me.RadioButton1.Checked Then calcTempoAtraso = True Else calcTempoAtraso = False  'como é "calcula critico" então como
                            'é fogo standard ou paramétrico tem que se fazer  ESTA OPÇÃO! É JÁ PRA CRITICO COM ATRASO! 


                            If Not HasWritePermissions() Then Exit Sub
                            Dim dgx As DialogResult = xlTT.ShowDialog() 'Microsoft Excel
                            If dgx = Windows.Forms.DialogResult.Cancel Then Exit Sub
                            alfaconv = xlTT.TextBox1.Text

                            message = ""
                            Calcular()

                        End If


                    ElseIf header = "#parametric curve userdefined 1.0" Then

                        If pUtilizador.Open(.FileName) Then

                            ' Parametric files go to pUtilizador or pCompartimento depending on
                            ' the header, and that form is shown without running a calculation.
                            Option4.Checked = True

                            If Me.RadioButton1.Checked Then calcTempoAtraso = True Else calcTempoAtraso = False  'como é "calcula critico" então como
                            'é fogo standard ou paramétrico tem que se fazer  ESTA OPÇÃO! É JÁ PRA CRITICO COM ATRASO! 
                            Me.Hide()
                            pUtilizador.Show()

                        End If


                    ElseIf header = "#parametric curve 1.0" Then

                        If pCompartimento.Open(.FileName) Then

                            Option4.Checked = True

                            If Me.RadioButton1.Checked Then calcTempoAtraso = True Else calcTempoAtraso = False  'como é "calcula critico" então como
                            'é fogo standard ou paramétrico tem que se fazer  ESTA OPÇÃO! É JÁ PRA CRITICO COM ATRASO! 
                            Me.Hide()
                            pCompartimento.Show()

                        End If


                    ElseIf header = "#multiple localised fire 1.0" Then
                        If fl_Multiplos.Open(.FileName) Then

                            ' Multiple localized fires: the fire count loaded by fl_Multiplos.Open
                            ' sets the preselection, as in Option6_Click. fl_Multiplos is shown
                            ' even when the count is one.
                            Option6.Checked = True

                            If Me.RadioButton1.Checked Then calcTempoAtraso = True Else calcTempoAtraso = False  'como é "calcula critico" então como

                            If fl_NumSeparated > 0 Then
                                dlgNumberSeparated.ComboBox1.SelectedIndex = fl_NumSeparated - 1
                            Else
                                dlgNumberSeparated.ComboBox1.SelectedIndex = 0
                            End If

                            If dlgNumberSeparated.ComboBox1.SelectedIndex > 0 Then
                                If Not HasWritePermissions() Then Exit Sub
                                alfaconv = 35.0
                                fl_CurSeparated = 1
                                fl_NumSeparated = dlgNumberSeparated.ComboBox1.SelectedIndex + 1
                            End If

                            Me.Hide()
                            fl_Multiplos.Show()
                        End If
                    End If

                Finally
                    ' Runs even when an Exit Sub inside the Try leaves early, so the reader is
                    ' always released.
                    If Not sr Is Nothing Then
                        sr.Dispose()
                    End If
                End Try

            End If

        End With
    End Sub

    Private Sub Curvas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

   
End Class
