''' <summary>
''' A Windows form where the user picks fire exposure on all or three sides (Option1/Option2) and an
''' unprotected or protected profile (Option3/Option4), while Picture1 shows a matching resource
''' image that RefreshOptions recomputes on each option change and on activation. Confirming
''' (Command3) may first reconcile the shared k1 factor with the protection choice, then writes the
''' choice into Curvas labels and the shared protecção and cExposição values and opens the next
''' form. Command2 instead goes back to a form chosen from the shared opção flags. One instance is
''' kept through DefInstance, and a user close ends the whole program rather than disposing the
''' form.
''' </summary>
Public Class cExposiçãoSR

    ''' <summary>
    ''' Instance handed out by DefInstance; the setter can replace it with any form, including
    ''' Nothing, which makes the next Get build a fresh one.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As cExposiçãoSR
    ''' <summary>
    ''' True only while DefInstance is constructing a new instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As cExposiçãoSR
        Get
            ' A disposed instance is treated like a missing one, so a new form is built rather
            ' than a disposed object being returned.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New cExposiçãoSR()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As cExposiçãoSR)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub


    ''' <summary>
    ''' Leaves without confirming: clears protecção, then resets the options to all sides and
    ''' unprotected, which fires the CheckedChanged handlers and refreshes Picture1, and finally
    ''' shows an earlier form.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        protecção = False
        Me.Hide()
        Dim estado_anterior As Boolean
        estado_anterior = True
        Option1.Enabled = True
        Option2.Enabled = True
        Option3.Enabled = True
        Option4.Enabled = True

        Option1.Checked = True
        Option3.Checked = True

        ' estado_anterior is always True, so this acts as Select Case True, and the first Case
        ' whose expression is True wins. And/Or do not short-circuit, so every operand of a
        ' reached Case is evaluated, including the radio-button reads on other forms, even when
        ' the leading flag is False. For example, opção7 and opção8 False with opção9_3 True shows
        ' CS_BendingShear.
        Select Case estado_anterior
            Case opção7 Or opção8
                Form10.Show()
                Form10.BringToFront()
            Case opção9_3
                CS_BendingShear.Show()
                CS_BendingShear.BringToFront()
            Case opção10 And (opção10temp = False) And (CS_BendingAxial.RadioButton1.Checked = False)

                If opção10temp = False Then
                    CS_BendingAxial.Show()
                    CS_BendingAxial.BringToFront()
                End If

            ' Reached when opção10 is set but the case above failed, for example because
            ' opção10temp is True; the temperature variant is then shown, otherwise
            ' CS_BendingAxial.
            Case opção10 And (CS_BendingAxialTemp.RadioButton1.Checked = False)

                If opção10temp = True Then
                    CS_BendingAxialTemp.Show()
                    CS_BendingAxialTemp.BringToFront()
                Else
                    CS_BendingAxial.Show()
                    CS_BendingAxial.BringToFront()
                End If
            Case opção10b And (CS_BiAxialBending.RadioButton1.Checked = False)
                CS_BiAxialBending.Show()
                CS_BiAxialBending.BringToFront()
            Case opção12 And (CS_Compression.Option1.Checked = False)
                CS_Compression.Show()
                CS_Compression.BringToFront()

            ' This case and Case Else both show Results, so Results is the fallback whenever no
            ' earlier flag matches.
            Case opção6 = False
                Results.Show()
                Results.BringToFront()
            Case Else
                Results.Show()
                Results.BringToFront()
        End Select

    End Sub

    ''' <summary>
    ''' Builds the image name from the side count (4 or 3 from Option1/Option2), s or c
    ''' (Option3/Option4) and a suffix: _fraco when opção5 is set or opção3 is set with
    ''' CS_Shear.RadioButton2 checked, _solid under the Navigation flags, otherwise none. The two
    ''' Select blocks run in sequence, so when a side option and a protection option are both
    ''' checked, the second block's assignment is the one that remains.
    ''' </summary>
    Private Sub RefreshOptions()

        'Exposição Aquecida nos 4 lados
        Select Case True
            Case Option1.Checked
                If Navigation.HasThermalOnly = False Then

                    If (opção5 Or (opção3 And CS_Shear.RadioButton2.Checked)) Then

                        If Option3.Checked Then Picture1.Image = My.Resources._4s_SR_fraco
                        If Option4.Checked Then Picture1.Image = My.Resources._4c_SR_fraco
                    Else
                        If Option3.Checked Then Picture1.Image = My.Resources._4s_SR
                        If Option4.Checked Then Picture1.Image = My.Resources._4c_SR
                    End If
                Else
                    If Option3.Checked Then Picture1.Image = My.Resources._4s_SR_solid
                    If Option4.Checked Then Picture1.Image = My.Resources._4c_SR_solid
                End If


            ' With HasThermalOnly set, three-side exposure still prefers the _fraco image over
            ' _solid, unlike the four-side branch above.
            Case Option2.Checked

                If Navigation.HasThermalOnly = False Then

                    If (opção5 Or (opção3 And CS_Shear.RadioButton2.Checked)) Then

                        If Option3.Checked Then Picture1.Image = My.Resources._3s_SR_fraco
                        If Option4.Checked Then Picture1.Image = My.Resources._3c_SR_fraco
                    Else
                        If Option3.Checked Then Picture1.Image = My.Resources._3s_SR
                        If Option4.Checked Then Picture1.Image = My.Resources._3c_SR
                    End If
                Else
                    If (opção5 Or (opção3 And CS_Shear.RadioButton2.Checked)) Then

                        If Option3.Checked Then Picture1.Image = My.Resources._3s_SR_fraco
                        If Option4.Checked Then Picture1.Image = My.Resources._3c_SR_fraco
                    Else
                        If Option3.Checked Then Picture1.Image = My.Resources._3s_SR_solid
                        If Option4.Checked Then Picture1.Image = My.Resources._3c_SR_solid
                    End If
                End If
        End Select


        'Revestimento
        Select Case True
            ' This block decides _solid from ExposicaoOutroSolido rather than HasThermalOnly, and
            ' _solid here wins over _fraco. Example: Option2 and Option4 checked,
            ' ExposicaoOutroSolido False and opção5 True give _3c_SR_fraco.
            Case Option3.Checked

                If Navigation.ExposicaoOutroSolido = False Then

                    If (opção5 Or (opção3 And CS_Shear.RadioButton2.Checked)) Then

                        If Option1.Checked Then Picture1.Image = My.Resources._4s_SR_fraco
                        If Option2.Checked Then Picture1.Image = My.Resources._3s_SR_fraco
                    Else
                        If Option1.Checked Then Picture1.Image = My.Resources._4s_SR
                        If Option2.Checked Then Picture1.Image = My.Resources._3s_SR
                    End If
                Else
                    If Option1.Checked Then Picture1.Image = My.Resources._4s_SR_solid
                    If Option2.Checked Then Picture1.Image = My.Resources._3s_SR_solid
                End If

            Case Option4.Checked

                If Navigation.ExposicaoOutroSolido = False Then

                    If (opção5 Or (opção3 And CS_Shear.RadioButton2.Checked)) Then

                        If Option1.Checked Then Picture1.Image = My.Resources._4c_SR_fraco
                        If Option2.Checked Then Picture1.Image = My.Resources._3c_SR_fraco
                    Else
                        If Option1.Checked Then Picture1.Image = My.Resources._4c_SR
                        If Option2.Checked Then Picture1.Image = My.Resources._3c_SR
                    End If
                Else
                    If Option1.Checked Then Picture1.Image = My.Resources._4c_SR_solid
                    If Option2.Checked Then Picture1.Image = My.Resources._3c_SR_solid
                End If

        End Select

    End Sub

    ''' <summary>
    ''' sender is read late-bound, so it must be a control with Checked and Font. The checked option
    ''' turns bold and the unchecked one regular, and only the newly checked option refreshes
    ''' Picture1, so switching between the pair refreshes once.
    ''' </summary>
    Private Sub Option12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option2.CheckedChanged, Option1.CheckedChanged

        If sender.Checked = True Then

            sender.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RefreshOptions()

        Else
            sender.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If

    End Sub

    ''' <summary>
    ''' Same font and refresh handling for the protection pair.
    ''' </summary>
    Private Sub Option34_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Option4.CheckedChanged, Option3.CheckedChanged

        If sender.Checked = True Then
            sender.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RefreshOptions()

        Else
            sender.Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If

    End Sub

    ''' <summary>
    ''' When Navigation.HasK1 is set, k1 must match the protection choice: 0.7 goes with unprotected
    ''' (Option3) and 0.85 with protected. A mismatch asks the user, and answering No returns with
    ''' nothing changed and the form still open.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Dim calcul As System.Windows.Forms.DialogResult
        If Navigation.HasK1 Then
            If k1 = 0.7 And Option3.Checked = False Then

                message = T.T("The adaption factor currently defined is for a profile without protection (k1=0.7). If the profile is protected this value must be k1=0.85!") & vbNewLine & vbNewLine & T.T("Do you wish to consider k1=0.85 and proceed?")

                If MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, title) = MsgBoxResult.No Then
                    message = ""
                    Exit Sub
                End If
                ' Accepting updates k1 and the matching radio on AdaptationFactors, then reruns
                ' calcularintermedio so values that depend on the factor use the new one.
                k1 = 0.85
                AdaptationFactors.ValorK1_085.Checked = True
                Navigation.MechanicalForm.calcularintermedio()
            ElseIf k1 = 0.85 And Option3.Checked = True Then
                message = T.T("The adaption factor currently defined is for a profile with protection (k1=0.85). If the profile is not protected this value must be k1=0.7!") & vbNewLine & vbNewLine & T.T("Do you wish to consider k1=0.7 and proceed?")
                If MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, title) = MsgBoxResult.No Then
                    message = ""
                    Exit Sub
                End If
                k1 = 0.7
                AdaptationFactors.ValorK1_07.Checked = True
                Navigation.MechanicalForm.calcularintermedio()
            End If
        End If
        ' message is not local to this method; clearing it keeps later prompts from reusing this
        ' text.
        message = ""


        ' Label3 is built in two steps: the side text first, then the protection text is prefixed.
        ' For example, Option2 with Option4 gives "Protected profile, exposed to fire on three
        ' sides", each part passed through T.T.
        If Option1.Checked Then

            Curvas.Label3.Text = T.T(", exposed to fire on all sides")

        ElseIf Option2.Checked Then

            Curvas.Label3.Text = T.T(", exposed to fire on three sides")

        End If

        If Option3.Checked Then

            Curvas.Command6.Enabled = False
            Curvas.Label3.Text = T.T("Unprotected profile") & Curvas.Label3.Text
            Curvas.Label4.Text = T.T("No protection material")
            protecção = False
            Curvas.Show()
            Curvas.BringToFront()

        ElseIf Option4.Checked Then

            Curvas.Label3.Text = T.T("Protected profile") & Curvas.Label3.Text
            Curvas.Command6.Enabled = True
            protecção = True
            ' dlgRevestimento is modal; OK continues to revTemperatura, and any other result goes
            ' to Revestimento.
            calcul = dlgRevestimento.ShowDialog()

            If calcul = System.Windows.Forms.DialogResult.OK Then
                ' If HasWritePermissions fails, the method returns here, so cExposição is not set
                ' and this form stays visible.
                If Not HasWritePermissions() Then Exit Sub
                revTemperatura.Show()
                revTemperatura.BringToFront()
            Else
                Revestimento.Show()
                Revestimento.BringToFront()
            End If

        End If

        ' Reached on every path that did not return early, including when neither protection
        ' option is checked.
        cExposição = 4
        Me.Hide()

    End Sub

    ''' <summary>
    ''' About is modal while this form is hidden; afterwards the form is shown and focused again.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    ''' <summary>
    ''' The flags that RefreshOptions reads (opção5, opção3, CS_Shear, Navigation) can change while
    ''' other forms are in use, so the image is recomputed on each activation.
    ''' </summary>
    Private Sub cExposiçãoSR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RefreshOptions()
    End Sub

    Private Sub cExposiçãoSR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is only really closed on shutdown, a task-manager close or application exit, so
        ' DefInstance keeps returning the same instance; a user close ends the whole program through
        ' ExitAll.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        ' Any other close reason that reaches here is cancelled, and the form is simply
        ' redisplayed.
        If (e.CloseReason = CloseReason.UserClosing) Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        relatorio4()
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' message and title are not local; title keeps this value afterwards and becomes the
        ' caption used by later MsgBox calls such as those in Command3_Click.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")


        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim calcul As System.Windows.Forms.DialogResult
        calcul = Dialog4.ShowDialog()

        ' Only Yes restarts the calculation; No or closing Dialog4 cancels.
        If calcul <> DialogResult.Yes Then Exit Sub

        ' After reiniciarTUDO, the program returns to InitialMenu and this form is hidden, not
        ' closed.
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs on both showing and hiding. DoEvents lets pending messages, including Picture1's paint,
    ''' be handled before the overlay is drawn.
    ''' </summary>
    Private Sub cExposiçãoSR_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Application.DoEvents()

        If Navigation.ExposicaoOutroSolido = True Then

            ' Drawing through CreateGraphics is not retained: the next repaint of Picture1 removes
            ' the black rectangle (x 43 to 91, y 50 to 118 in Picture1's pixels) until the
            ' visibility changes again.
            Dim myGraphic As Graphics = Picture1.CreateGraphics()
            Dim myBrush As Brush = Brushes.Black
            Dim myRectangle As New RectangleF(43, 50, 48, 68)
            myGraphic.FillRectangle(myBrush, myRectangle)
            myGraphic.Dispose()
        End If


    End Sub
End Class
