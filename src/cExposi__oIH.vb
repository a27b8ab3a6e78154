' Implements one step of a fire-design wizard in which the user chooses how a profile is exposed
' to fire (all sides or three sides) and how it is protected (unprotected, contour encasement or
' hollow encasement), plus a section-factor choice shown in Panel1. RefreshOptions keeps Picture1
' and Panel1 in line with those choices and with globals set on other forms; it runs on every
' activation and whenever an option becomes checked. Command3 moves forward: it records the
' web/flange choice in Navigation, reconciles k1 with the protection choice, checks the input,
' writes the description labels on Curvas and opens either Curvas or the coating forms. Command2
' moves back, resetting the options and choosing the previous form from the global opção flags.
' The form shares module-level globals such as protecção, opção3a, k1, message, title and
' cExposição with the rest of the program, and DefInstance with FormClosing keeps one instance
' alive.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows
Imports System.Drawing
Public Class cExposiçãoIH

    Private Shared m_vb6FormDefInstance As cExposiçãoIH
    ''' <summary>
    ''' True only while DefInstance is constructing a new form; it is reset straight after the
    ''' constructor returns.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As cExposiçãoIH
        Get
            ' Builds a new instance on first use or after disposal. The closing handler cancels
            ' every close but shutdown and exit, so normally the same instance is reused.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New cExposiçãoIH()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As cExposiçãoIH)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub by Sub close and erase all variables
        ExitAll()
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Going back clears the protection flag and restores the defaults of all sides,
        ' unprotected and RadioButton2, so the next visit starts from a known state.
        protecção = False
        Me.Hide()
        Option1.Enabled = True
        Option2.Enabled = True
        Option3.Enabled = True
        Option4.Enabled = True
        Option5.Enabled = True
        Option1.Checked = True
        Option3.Checked = True
        ' Checking RadioButton2 also fires RadioButton12_CheckedChanged, which already sets
        ' opção3a to False; the assignment below keeps it False even if RadioButton2 was already
        ' checked and no event fired.
        RadioButton2.Checked = True
        opção3a = False

        ' Select Case True runs only the first case whose expression is True, so the order sets
        ' priority: opção7 or opção8 beats opção6, which beats opção10, and so on. Both the opção6
        ' = False case and Case Else show Results.
        Select Case True
            Case opção7 Or opção8
                Form10.Show()
                Form10.BringToFront()
                Exit Sub
            ' With opção6 set and RadioButton5 on RM_BendingCompression already checked, this case
            ' is skipped and control falls through to the later cases, ending at Results.
            Case opção6 And RM_BendingCompression.RadioButton5.Checked = False
                RM_BendingCompression.Show()
                RM_BendingCompression.BringToFront()
                Exit Sub
            ' This case holds only when opção10temp is False. When it is True, the next case shows the
            ' temperature form.
            Case opção10 And opção10temp = False And CS_BendingAxial.RadioButton1.Checked = False
                If opção10temp = False Then
                    CS_BendingAxial.Show()
                    CS_BendingAxial.BringToFront()
                End If
                Exit Sub
            Case opção10 And CS_BendingAxialTemp.RadioButton1.Checked = False
                If opção10temp = False Then
                    CS_BendingAxial.Show()
                    CS_BendingAxial.BringToFront()
                Else
                    CS_BendingAxialTemp.Show()
                    CS_BendingAxialTemp.BringToFront()
                End If
                Exit Sub
            Case opção10b And CS_BiAxialBending.RadioButton1.Checked = False
                CS_BiAxialBending.Show()
                CS_BiAxialBending.BringToFront()
                Exit Sub
            Case opção12 And CS_Compression.Option1.Checked = False
                CS_Compression.Show()
                CS_Compression.BringToFront()
                Exit Sub
            Case opção6 = False
                Results.Show()
                Results.BringToFront()
                Exit Sub
            Case Else
                Results.Show()
                Results.BringToFront()
                Exit Sub
        End Select

    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' OnlyWeb is True only when RadioButton1 is chosen and Panel1 is on screen; RefreshOptions
        ' hides Panel1 when opção3 is False or hollow encasement is chosen. It is set before the
        ' checks below, so it keeps its new value even when a check exits early.
        If RadioButton1.Checked = True And Panel1.Visible = True Then
            Navigation.OnlyWeb = True
            ' Only the button text is lowercased, so this matches only when T.T("web") returns
            ' lowercase text; any other text gives the flange wording.
            If RadioButton1.Text.ToLower = T.T("web") Then
                Navigation.OnlyWebText = T.T("web has")
            Else
                Navigation.OnlyWebText = T.T("flanges have")
            End If

        Else
            Navigation.OnlyWeb = False
        End If

        ' k1 must agree with the protection choice: 0.7 goes with an unprotected profile (Option3)
        ' and 0.85 with a protected one. For example, k1 = 0.7 with contour encasement asks to
        ' switch to 0.85; No leaves everything as it was and stays on this form.
        If Navigation.HasK1 Then
            If k1 = 0.7 And Option3.Checked = False Then
                message = T.T("The adaption factor currently defined is for a profile without protection (k1=0.7). If the profile is protected this value must be k1=0.85!") & vbNewLine & vbNewLine _
                    & T.T("Do you wish to consider k1=0.85 and proceed?")

                If MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, title) = MsgBoxResult.No Then
                    message = ""
                    Exit Sub
                Else
                    message = ""
                    k1 = 0.85
                    ' Checking the matching radio button on AdaptationFactors keeps that form in
                    ' step with the new k1, and calcularintermedio recomputes the mechanical
                    ' results that depend on it.
                    AdaptationFactors.ValorK1_085.Checked = True
                    Navigation.MechanicalForm.calcularintermedio()
                End If
            ElseIf k1 = 0.85 And Option3.Checked = True Then
                message = T.T("The adaption factor currently defined is for a profile with protection (k1=0.85). If the profile is not protected this value must be k1=0.7!") & vbNewLine & vbNewLine _
                    & T.T("Do you wish to consider k1=0.7 and proceed?")

                If MsgBox(message, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, title) = MsgBoxResult.No Then
                    message = ""
                    Exit Sub
                Else
                    message = ""
                    k1 = 0.7
                    AdaptationFactors.ValorK1_07.Checked = True
                    Navigation.MechanicalForm.calcularintermedio()
                End If
            End If
        End If

        message = ""
        ' At least one protection option must be checked before going on.
        If Option3.Checked = False And Option4.Checked = False And Option5.Checked = False Then
            message = T.T("Please choose a section protection!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If
        ' A section factor is needed only when opção3 is set and the profile is not in hollow
        ' encasement, which matches the cases where RefreshOptions shows Panel1.
        If opção3 = True And Option5.Checked = False And RadioButton1.Checked = False And RadioButton2.Checked = False Then
            message = T.T("Please choose a section factor!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        ' Label3 is overwritten first, so the protection prefix below is put in front of fresh
        ' text and does not pile up on text from an earlier run. For example, three sides with
        ' contour encasement gives "Profile with contour encasement, exposed to fire on three
        ' sides".
        If Option1.Checked = True Then
            Curvas.Label3.Text = T.T(", exposed to fire on all sides")
        ElseIf Option2.Checked = True Then
            Curvas.Label3.Text = T.T(", exposed to fire on three sides")
        End If

        If Option3.Checked = True Then
            ' Command6 on Curvas is enabled only for protected profiles, in step with protecção.
            Curvas.Command6.Enabled = False
            Curvas.Label3.Text = T.T("Unprotected profile") & Curvas.Label3.Text
            Curvas.Label4.Text = T.T("No protection material")

            protecção = False
            Curvas.Show()
            Curvas.BringToFront()
        Else
            If Option4.Checked = True Then
                Curvas.Label3.Text = T.T("Profile with contour encasement") & Curvas.Label3.Text
            End If
            If Option5.Checked = True Then
                Curvas.Label3.Text = T.T("Profile with hollow encasement") & Curvas.Label3.Text
            End If

            Curvas.Command6.Enabled = True
            protecção = True

            ' The coating dialog picks the next form: OK leads to revTemperatura, which first
            ' needs write permission, and any other result leads to Revestimento.
            Dim result As DialogResult = dlgRevestimento.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then

                ' Without write permission the handler stops here, after protecção has been set
                ' True but before cExposição is set and the form is hidden.
                If HasWritePermissions() = False Then Exit Sub
                revTemperatura.Show()
                revTemperatura.BringToFront()
            Else
                Revestimento.Show()
                Revestimento.BringToFront()
            End If

        End If

        ' Reached only when every check above has passed; each earlier Exit Sub leaves cExposição
        ' as it was and this form visible.
        cExposição = 2

        Me.Hide()
    End Sub

    Private Sub RefreshOptions()

        ' Picks the drawing from the exposure (Option1 or Option2) and the protection (Option3,
        ' Option4 or Option5); the _fraco variant is used when opção5 is set, or when opção3 is
        ' set and RadioButton2 on CS_Shear is checked.
        If Option1.Checked = True Then
            If opção5 = True Or (opção3 = True And CS_Shear.RadioButton2.Checked = True) Then
                If Option3.Checked = True Then
                    Picture1.Image = My.Resources._4s_fraco
                End If
                If Option4.Checked = True Then
                    Picture1.Image = My.Resources._4c_fraco
                End If
                If Option5.Checked = True Then
                    Picture1.Image = My.Resources._4cx_fraco
                End If

            Else

                If Option3.Checked = True Then
                    Picture1.Image = My.Resources._4s
                End If
                If Option4.Checked = True Then
                    Picture1.Image = My.Resources._4c
                End If
                If Option5.Checked = True Then
                    Picture1.Image = My.Resources._4cx
                End If

            End If

        ElseIf Option2.Checked = True Then
            If opção5 = True Or (opção3 = True And CS_Shear.RadioButton2.Checked = True) Then
                If Option3.Checked = True Then
                    Picture1.Image = My.Resources._3s_fraco
                End If
                If Option4.Checked = True Then
                    Picture1.Image = My.Resources._3c_fraco
                End If
                If Option5.Checked = True Then
                    Picture1.Image = My.Resources._3cx_fraco
                End If

            Else

                If Option3.Checked = True Then
                    Picture1.Image = My.Resources._3s
                End If
                If Option4.Checked = True Then
                    Picture1.Image = My.Resources._3c
                End If
                If Option5.Checked = True Then
                    Picture1.Image = My.Resources._3cx
                End If

            End If

        End If

        ' When opção3 is False the section-factor panel is never offered, so Panel1 is hidden and
        ' the picture sits lower, at y = 112.
        Select Case opção3
            Case True
            Case Else
                Picture1.Location = New System.Drawing.Point(335, 112)
                Panel1.Visible = False
        End Select

        ' With opção3 set, Option3 and Option4 show Panel1 and move the picture up to y = 69 to
        ' make room, while Option5 hides it and moves the picture back to y = 112. The image is
        ' chosen again by the same rules as above.
        Select Case True
            Case (Option3.Checked)
                If opção3 = True Then
                    Picture1.Location = New System.Drawing.Point(335, 69)
                    Panel1.Visible = True
                End If
                If opção5 = True Or (opção3 = True And CS_Shear.RadioButton2.Checked = True) Then
                    'fraco
                    If Option1.Checked = True Then
                        Picture1.Image = My.Resources._4s_fraco
                    End If
                    If Option2.Checked = True Then
                        Picture1.Image = My.Resources._3s_fraco
                    End If
                Else
                    If Option1.Checked = True Then
                        Picture1.Image = My.Resources._4s
                    End If
                    If Option2.Checked = True Then
                        Picture1.Image = My.Resources._3s
                    End If
                End If
            Case (Option4.Checked)
                If opção3 = True Then
                    Picture1.Location = New System.Drawing.Point(335, 69)
                    Panel1.Visible = True
                End If

                If opção5 = True Or (opção3 = True And CS_Shear.RadioButton2.Checked = True) Then
                    If Option1.Checked = True Then
                        Picture1.Image = My.Resources._4c_fraco
                    End If
                    If Option2.Checked = True Then
                        Picture1.Image = My.Resources._3c_fraco
                    End If

                Else

                    If Option1.Checked = True Then
                        Picture1.Image = My.Resources._4c
                    End If
                    If Option2.Checked = True Then
                        Picture1.Image = My.Resources._3c
                    End If

                End If

            Case (Option5.Checked)
                If opção3 = True Then
                    Picture1.Location = New System.Drawing.Point(335, 112)
                    Panel1.Visible = False
                End If

                If opção5 = True Or (opção3 = True And CS_Shear.RadioButton2.Checked = True) Then
                    If Option1.Checked = True Then
                        Picture1.Image = My.Resources._4cx_fraco
                    End If
                    If Option2.Checked = True Then
                        Picture1.Image = My.Resources._3cx_fraco
                    End If

                Else

                    If Option1.Checked = True Then
                        Picture1.Image = My.Resources._4cx
                    End If
                    If Option2.Checked = True Then
                        Picture1.Image = My.Resources._3cx
                    End If

                End If
        End Select
    End Sub

    ''' <summary>
    ''' sender is typed as Object, so Checked and Font are late-bound calls. Only the button that
    ''' becomes checked triggers RefreshOptions; the one losing its check just goes back to regular
    ''' type.
    ''' </summary>
    Private Sub Option12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged, Option2.CheckedChanged
        If sender.Checked Then
            sender.Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RefreshOptions()
        Else
            sender.Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    ''' <summary>
    ''' Works like Option12_CheckedChanged for the three protection buttons: bold and a refresh for
    ''' the newly checked one, regular type for the others.
    ''' </summary>
    Private Sub Option345_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.CheckedChanged, Option4.CheckedChanged, Option5.CheckedChanged
        If sender.Checked Then
            sender.Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            RefreshOptions()
        Else
            sender.Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        ' The form is hidden while About is open as a modal dialog and shown again once the dialog
        ' closes.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub cExposiçãoIH_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Refreshing on every activation picks up changes to opção3, opção5 or CS_Shear made on
        ' other forms while this form was hidden.
        RefreshOptions()

    End Sub

    Private Sub cExposiçãoIH_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is only closed on shutdown, a task-manager close or application exit, so
        ' DefInstance keeps its state. A close by the user goes through ExitAll. Any other close
        ' reason just shows the form again.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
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
        relatorio4()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' message and title are shared globals; title keeps the translated "Warning" afterwards,
        ' and later MsgBox calls on this form use it as their caption.
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim result As DialogResult = Dialog4.ShowDialog()
        ' Only Yes restarts everything and returns to InitialMenu. No or closing the dialog keeps
        ' the data.
        If result <> Windows.Forms.DialogResult.Yes Then

        Else
            ' reiniciarTUDO runs before InitialMenu is shown, so the menu opens on reset data.
            reiniciarTUDO()

            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()

        End If
    End Sub

    ''' <summary>
    ''' opção3a records the section-factor choice: True for RadioButton1, False for RadioButton2.
    ''' Only the newly checked button changes it, and sender.Equals tells the two apart.
    ''' </summary>
    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        If sender.Checked Then
            sender.Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Select Case True
                Case sender.Equals(RadioButton1)
                    opção3a = True
                Case sender.Equals(RadioButton2)
                    opção3a = False

            End Select
        Else
            sender.Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If
    End Sub

    Private Sub cExposiçãoIH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
