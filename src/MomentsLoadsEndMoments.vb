''' <summary>
''' A dialog that collects end moments M1 and M2, a lateral load (point load F or uniform load q)
''' and a length L for one bending axis. It previews MQ, Mmax, deltaM and betaM from
''' clsBendingCompression.BetaM while the user types. On confirm it writes the results into shared
''' variables for the y axis or the z axis, chosen by Loads.Label1.Text; on cancel it clears that
''' axis. Load hooks comma replacement onto every TextBox. The closewindow flag gates FormClosing,
''' so each button path sets it before calling Close.
''' </summary>
Public Class MomentsLoadsEndMoments
    Public M1 As Double
    Public M2 As Double
    Public MQ As Double
    Public p As Double

  
    ''' <summary>
    ''' Shows the warning and returns False if any text box holds an invalid number; the shared
    ''' message variable is emptied again afterwards.
    ''' </summary>
    Private Function CheckValues(Optional ByVal Silent As Boolean = False) As Boolean
        If HasInvalidValue(Me) = True Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation, Nothing)
            message = ""
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Scans every control instead of stopping at the first bad one, so focus ends on the last
    ''' invalid TextBox in traversal order; GroupBox and Panel contents are scanned recursively.
    ''' </summary>
    Private Function HasInvalidValue(ByVal All As Object) As Boolean
        Dim retVal As Boolean = False
        Dim ctl As Control
        For Each ctl In All.controls
            If TypeOf ctl Is TextBox Then
                If TextValueValid(CType(ctl, TextBox)) = False Then
                    retVal = True
                    ctl.Select()
                    ctl.Focus()
                End If
            End If
            ' Only GroupBox and Panel are descended into; text boxes inside any other kind of
            ' container are not checked.
            If TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel Then
                If HasInvalidValue(ctl) Then
                    retVal = True
                End If
            End If
        Next
        Return retVal
    End Function

    ''' <summary>
    ''' Each call adds one more TextChanged handler per TextBox; Load calls it once for the whole
    ''' form.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All As Object)
        Dim ctl As Control

        For Each ctl In All.Controls
            If TypeOf ctl Is TextBox Then
                AddHandler ctl.TextChanged, AddressOf Me.TextChangedEvent
            End If
            If TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel Then
                ValidateTextBoxs(ctl)
            End If
        Next

    End Sub


    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As EventArgs)
        Dim message As String = ""
        ' Val reads only "." as a decimal point, so "1,5" would give 1; commas become periods
        ' first. Setting Text fires this handler again, but that pass finds no comma.
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            ' Replacing Text moves the caret, so it is put back at the end to let typing continue.
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)

    End Sub
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub

    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' Cancel resets the dialog to the uniform-load option and empties the M1, M2 and MQ boxes
        ' before clearing the stored state.
        Me.Hide()
        RadioButton2.Checked = True
        TextBox1.Text = "" : TextBox2.Text = "" : TextBox4.Text = ""

        ' "y,fi,Ed" or "y,Ed" selects the y axis; any other label text is treated as the z axis,
        ' here and in the confirm and preview handlers.
        If Loads.Label1.Text = "y,fi,Ed" Or Loads.Label1.Text = "y,Ed" Then
            momdef_y = False
            momY_M1 = 0
            momY_M2 = 0
            momY_MQ = 0
            momY_tipo = 0
            momY_carga = 0
        Else

            momdef_z = False
            momZ_M1 = 0
            momZ_M2 = 0
            momZ_MQ = 0
            momZ_tipo = 0
            momZ_carga = 0
        End If
        ' Without this flag FormClosing would cancel the Close below.
        closewindow = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click

        If CheckValues() = False Then
            Exit Sub
        End If
        closewindow = True

        ' A zero load or length counts as missing, so "0" in TextBox7 leads to "Please enter
        ' length L!" below.
        If Val(TextBox3.Text) = 0 Then TextBox3.Text = ""
        If Val(TextBox7.Text) = 0 Then TextBox7.Text = ""

     
        message = ""
        Dim integer1 As Double
        Dim integer3 As Double
        Dim integer4 As Double
     

        ' Each check overwrites message, so only the last failing one is shown. With M1 and L both
        ' blank the user sees the length message. With M1 and M2 both blank the both-zero message
        ' replaces the M1 one, because Val("") is 0.
        If TextBox2.Text = "" Then message = T.T("Please enter M2!")
        If TextBox1.Text = "" Then message = T.T("Please enter M1!")
        If Val(TextBox1.Text) = 0 And Val(TextBox2.Text) = 0 Then message = T.T("M1 and M2 can't both be = 0!")
        If TextBox3.Text = "" Then message = T.T("Please enter ") & Label10.Text & "!"

        If TextBox7.Text = "" Then message = T.T("Please enter length L!")
       
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
        Else
            
            ' MQ and Mmax are read back from TextBox4 and TextBox5, which the preview handler
            ' filled. The stored values are therefore those of the last preview, in kNm.
            MQ = Val(TextBox4.Text)
            M1 = Val(TextBox1.Text)
            M2 = Val(TextBox2.Text)

            integer1 = Val(TextBox5.Text)
            integer4 = integer1

            If Loads.Label1.Text = "y,fi,Ed" Or Loads.Label1.Text = "y,Ed" Then
                momdef_y = True
                If opção6 Then RM_BendingCompression.Button2.Text = T.T("Change")
                betaMy = Val(TextBox8.Text)
                MyfiEd = integer4
                MyEd = integer4
                Ly = Val(TextBox7.Text)


                ' psi is the smaller end moment divided by the larger, sign kept, or 0 when either
                ' end moment is 0. For M1 = -20 and M2 = 40, |M1| < |M2| gives -20 / 40 = -0.5.
                ' Equal magnitudes take M1 / M2.
                If M1 = 0 Or M2 = 0 Then
                    integer3 = 0
                Else
                    If Math.Abs(M1) > Math.Abs(M2) Then
                        integer3 = M2 / M1
                    Else
                        integer3 = M1 / M2

                    End If
                End If
                DiagramaMomentosPsi = FormatarNum(integer3, 3)
                momY_M1 = M1
                momY_M2 = M2
                momY_MQ = MQ
                momy_Mmax = integer1


                ' Point loads are stored as type 1 with F multiplied by 1000. Uniform loads are
                ' type 2 with q stored as entered, matching the scaling the preview passes to
                ' BetaM.
                If RadioButton1.Checked Then
                    momY_tipo = 1
                    BendingDiagrams_y = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad
                    momY_carga = Val(TextBox3.Text) * 1000
                Else
                    momY_tipo = 2
                    BendingDiagrams_y = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad
                    momY_carga = Val(TextBox3.Text)

                End If


            Else
                momdef_z = True
                If opção6 Then RM_BendingCompression.Button3.Text = T.T("Change")
                betaMz = Val(TextBox8.Text)
                MzfiEd = integer4
                MzEd = integer4
                Lz = Val(TextBox7.Text)

               

                momZ_M1 = M1
                momZ_M2 = M2
                momZ_MQ = MQ
                momZ_Mmax = integer1


                If RadioButton1.Checked Then
                    momZ_tipo = 1
                    BendingDiagrams_z = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad
                    momZ_carga = Val(TextBox3.Text) * 1000
                Else
                    momZ_tipo = 2
                    BendingDiagrams_z = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad
                    momZ_carga = Val(TextBox3.Text)

                End If


            End If
            ' closewindow was already set at the start of this handler, so this Close is not
            ' cancelled.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' The form is hidden while About is shown modally, then shown and focused again.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub

   

    ''' <summary>
    ''' Runs for edits to M1, M2, the load and L, and for either load-type option, so the preview
    ''' follows every input.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged, TextBox1.TextChanged, RadioButton2.CheckedChanged, RadioButton1.CheckedChanged, TextBox7.TextChanged, TextBox3.TextChanged


       
        ' The picture and result fields are switched only when opção6 is set; the load symbol and
        ' unit labels always follow the chosen option.
        If RadioButton1.Checked = True Then
            If opção6 Then
                PictureBox1.Image = My.Resources.cargaconcentrada1
                Label19.Visible = True
                Label18.Visible = True
                TextBox6.Visible = True
                Label20.Visible = True
                Label23.Visible = True
                Label24.Visible = True
                TextBox8.Visible = True
                Label25.Visible = True

            End If

            Label10.Text = "F" : Label13.Text = "kN"
        End If
        If RadioButton2.Checked = True Then
            If opção6 Then
                PictureBox1.Image = My.Resources.CargaDistribuida1
                Label19.Visible = True
                Label18.Visible = True
                TextBox6.Visible = True
                Label20.Visible = True
                Label23.Visible = True
                Label24.Visible = True
                TextBox8.Visible = True
                Label25.Visible = True

            End If


            Label10.Text = "q" : Label13.Text = "kN/m"

        End If

        M1 = Val(TextBox1.Text)
        M2 = Val(TextBox2.Text)
        p = Val(TextBox3.Text)

        Dim integer1 As Double
        Dim integer2 As Double
        Dim integer3 As Double

      
        Dim lenght As Double

        lenght = Val(TextBox7.Text)
        ' With no length the handler stops before BetaM, leaving the previous preview values and
        ' momY_MI or momZ_MI unchanged.
        If lenght = 0 Then Exit Sub
        Dim B As New clsBendingCompression(profile)

        ' Moments are multiplied by 1e6 and F by 1000, while q is passed unchanged. With inputs in
        ' kNm, kN and kN/m this gives BetaM consistent N and mm values, since 1 kN/m equals 1
        ' N/mm.
        If RadioButton1.Checked Then
            ' A blank load field gives zeros for all four results rather than a BetaM call.
            If TextBox3.Text = "" Then
                
                integer1 = 0 : integer2 = 0 : integer3 = 0 : MQ = 0
            Else
                ' Each of the four calls recomputes BetaM with the same arguments and keeps one
                ' field, so any change to the arguments must be made in all four.
                integer1 = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad, M1 * 1000000, M2 * 1000000, p * 1000).betaM
                integer2 = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad, M1 * 1000000, M2 * 1000000, p * 1000).deltaM
                integer3 = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad, M1 * 1000000, M2 * 1000000, p * 1000).Mmax
                MQ = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad, M1 * 1000000, M2 * 1000000, p * 1000).MQ
            End If
        Else
            If TextBox3.Text = "" Then

                integer1 = 0 : integer2 = 0 : integer3 = 0 : MQ = 0
            Else
                integer1 = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad, M1 * 1000000, M2 * 1000000, p).betaM
                integer2 = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad, M1 * 1000000, M2 * 1000000, p).deltaM
                integer3 = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad, M1 * 1000000, M2 * 1000000, p).Mmax
                MQ = B.BetaM(lenght, clsBendingCompression.BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad, M1 * 1000000, M2 * 1000000, p).MQ
            End If


        End If

        ' Results come back in N·mm, so multiplying by 1e-6 shows them in kNm. betaM is displayed
        ' without scaling.
        TextBox4.Text = FormatarNum(MQ * 0.000001, 3)


        ' momY_MI and momZ_MI keep MQ in the unscaled N·mm value, unlike momY_MQ and momZ_MQ,
        ' which the confirm handler fills in kNm.
        If Loads.Label1.Text = "y,fi,Ed" Or Loads.Label1.Text = "y,Ed" Then
            momY_MI = MQ

        Else
            momZ_MI = MQ
        End If

        TextBox5.Text = FormatarNum(integer3 * 0.000001, 3) : TextBox6.Text = FormatarNum(integer2 * 0.000001, 3) : TextBox8.Text = FormatarNum(integer1, 3)

    End Sub


    ''' <summary>
    ''' Closing is refused until a button sets closewindow, except on shutdown, a task-manager close
    ''' or application exit. A user close, such as the title-bar X, goes to ExitAll instead.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If closewindow = True Then

        Else
            If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
            e.Cancel = True
            If e.CloseReason = CloseReason.UserClosing Then
                Me.Show()
                Me.Focus()
                ExitAll()
            Else
                ' For other close reasons the close is cancelled and the form is simply kept
                ' visible.
                Me.Show()
                Me.Focus()
            End If

        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'restart calculation
        message = ""
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dim result As DialogResult

        result = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        ' Choosing No leaves everything as it was. Choosing Yes resets all data through
        ' reiniciarTUDO and returns to InitialMenu, hiding this form rather than closing it, so
        ' FormClosing is not involved.
        If result = DialogResult.No Then Exit Sub
        If profile.FireCondition Then
            reiniciarTUDO()
            Call InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
        reiniciarTUDO()
        Call InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub MomentsLoadsEndMoments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load so a reopened form again refuses a plain close until a button sets
        ' the flag.
        closewindow = False

        ValidateTextBoxs(Me)
        ' Clears betaM left from an earlier use until the preview recomputes it.
        TextBox8.Text = ""


        ' The CheckedChanged handler fires only on a change, so the initial load-type display is
        ' set here as well.
        If RadioButton1.Checked = True Then
            If opção6 Then
                PictureBox1.Image = My.Resources.cargaconcentrada1
                Label19.Visible = True
                Label18.Visible = True
                TextBox6.Visible = True
                Label20.Visible = True
                Label23.Visible = True
                Label24.Visible = True
                TextBox8.Visible = True
                Label25.Visible = True

            End If

            Label10.Text = "F" : Label13.Text = "kN"
        End If
        If RadioButton2.Checked = True Then
            If opção6 Then
                PictureBox1.Image = My.Resources.CargaDistribuida1
                Label19.Visible = True
                Label18.Visible = True
                TextBox6.Visible = True
                Label20.Visible = True
                Label23.Visible = True
                Label24.Visible = True
                TextBox8.Visible = True
                Label25.Visible = True

            End If


            Label10.Text = "q" : Label13.Text = "kN/m"

        End If


    End Sub

End Class
