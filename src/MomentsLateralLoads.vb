''' <summary>
''' Collects a lateral load (point or uniform) and a span length L for one bending axis, shows the
''' resulting moment in TextBox1, and stores the results in shared module-level variables. On load,
''' every TextBox, including those inside GroupBox or Panel containers, gets a TextChanged handler
''' that turns commas into dots and checks the entry. Editing the load or length, or switching the
''' load-type radio buttons, recomputes the moment. Confirming validates the input and writes either
''' the y-axis or the z-axis globals, depending on Loads.Label1.Text. Cancelling resets that axis's
''' globals, and both buttons set closewindow before closing so that FormClosing lets the close
''' through.
''' </summary>
Public Class MomentsLateralLoads

    ''' <summary>
    ''' Shows a single warning and returns False when any TextBox anywhere in the form fails
    ''' TextValueValid.
    ''' </summary>
    Private Function CheckValues(Optional ByVal Silent As Boolean = False) As Boolean

        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Walks All's controls recursively, descending into GroupBox and Panel containers. The loop
    ''' does not stop at the first bad box: each invalid TextBox sets the result and takes focus, so
    ''' the last invalid one visited ends up focused.
    ''' </summary>
    Private Function HasInvalidValue(ByVal All) As Boolean

        HasInvalidValue = False

        For Each ctrl As Control In All.controls
            If TypeOf (ctrl) Is TextBox Then
                If TextValueValid(ctrl) = False Then
                    HasInvalidValue = True
                    ctrl.Select()
                    ctrl.Focus()
                End If
            End If
            If TypeOf (ctrl) Is GroupBox Or TypeOf (ctrl) Is Panel Then
                If HasInvalidValue(ctrl) Then
                    HasInvalidValue = True
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Attaches TextChangedEvent to every TextBox under All, recursing through the same container
    ''' types as HasInvalidValue. Calling it again would add the handler a second time.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All)
        Dim c As Control

        For Each c In All.Controls
            If TypeOf c Is TextBox Then
                AddHandler c.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                ValidateTextBoxs(c)
            End If
        Next

    End Sub

    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As EventArgs)

        Dim temp As String = ""

        ' Replacing the comma sets Text, which raises TextChanged again; that nested call finds no
        ' comma and only validates. The caret is moved to the end because setting Text resets it.
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If

        temp = T.T("Please enter a valid number!")
        TextValueOk(sender, temp)

    End Sub

    ''' <summary>
    ''' Cancel path: clears the current axis's moment globals and flag, and re-selects the
    ''' uniform-load option for the next opening.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click

        Me.Hide()

        RadioButton2.Checked = True

        ' Loads.Label1.Text picks the axis: either y label means the y-axis globals, and anything
        ' else means the z-axis ones. Button2_Click uses the same test.
        If Loads.Label1.Text = "y,fi,Ed" Or Loads.Label1.Text = "y,Ed" Then
            momdef_y = False
            momY_M1 = 0.0
            momY_M2 = 0.0
            momY_MQ = 0.0
            momY_tipo = 0
            momY_carga = 0.0
        Else
            momdef_z = False
            momZ_M1 = 0.0
            momZ_M2 = 0.0
            momZ_MQ = 0.0
            momZ_tipo = 0
            momZ_carga = 0.0
        End If

        ' closewindow must be set before Close, or Form1_FormClosing would cancel this close.
        closewindow = True
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ExitAll()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click

        closewindow = True
        Dim _beta As Double

        If Not CheckValues(False) Then
            Exit Sub
        End If

        ' Val gives 0 for a zero or non-numeric entry, so such an entry is blanked and caught by
        ' the empty checks below. When both fields are empty, the length message wins because it
        ' is assigned last.
        If Val(TextBox3.Text) = 0.0 Then
            TextBox3.Text = ""
        End If

        If Val(TextBox2.Text) = 0.0 Then
            TextBox2.Text = ""
        End If

        message = ""
        If TextBox2.Text = "" Then message = T.T("Please enter ") & Label4.Text & "!"
        If TextBox3.Text = "" Then message = T.T("Please enter length L!")
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        ' The point load gives _beta = 1.4 and tipo 1; the uniform load gives 1.3 and tipo 2.
        If RadioButton1.Checked Then
            _beta = 1.4
        ElseIf RadioButton2.Checked Then
            _beta = 1.3
        End If

        If Loads.Label1.Text = "y,fi,Ed" Or Loads.Label1.Text = "y,Ed" Then
            momdef_y = True
            betaMy = _beta
            ' Both moment globals receive the same TextBox1 value, which the text-changed handlers
            ' computed from the load and the length.
            MyfiEd = Val(TextBox1.Text)
            MyEd = Val(TextBox1.Text)
            If RadioButton2.Checked Then
                BendingDiagrams_y = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
                momY_carga = Val(TextBox2.Text)
            ElseIf RadioButton1.Checked Then
                BendingDiagrams_y = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
                ' The point load is stored times 1000, so F = 10 gives momY_carga = 10000, while a
                ' uniform load is stored as entered.
                momY_carga = Val(TextBox2.Text) * 1000.0
            End If
            Ly = Val(TextBox3.Text)
            momY_M1 = 0.0
            momY_M2 = 0.0

            momY_MQ = MyfiEd

            If _beta = 1.4 Then
                momY_tipo = 1
            Else
                momY_tipo = 2
            End If

            If opção6 Then RM_BendingCompression.Button2.Text = T.T("Change")

        Else
            momdef_z = True
            betaMz = _beta
            MzfiEd = Val(TextBox1.Text)
            MzEd = Val(TextBox1.Text)
            Lz = Val(TextBox3.Text)
            momZ_M1 = 0.0
            momZ_M2 = 0.0

            momZ_MQ = MzfiEd

            If _beta = 1.4 Then
                momZ_tipo = 1
            Else
                momZ_tipo = 2
            End If

            If opção6 Then RM_BendingCompression.Button3.Text = T.T("Change")

            If RadioButton2.Checked Then
                BendingDiagrams_z = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
                momZ_carga = Val(TextBox2.Text)
            ElseIf RadioButton1.Checked Then
                BendingDiagrams_z = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
                momZ_carga = Val(TextBox2.Text) * 1000.0
            End If

        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Shared by both radio buttons: switches the label, unit and picture, then recomputes TextBox1
    ''' only if the length is non-zero, clearing it when no load is entered.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged

        Dim L As Double

        If RadioButton1.Checked Then
            Label4.Text = "F"
            Label7.Text = "kN"
            PictureBox1.Image = My.Resources.MomLatCargaConc
        Else
            Label4.Text = "q"
            Label7.Text = "kN/m"
            PictureBox1.Image = My.Resources.MomLatCargaDist
        End If

        L = Val(TextBox3.Text)
        If L = 0.0 Then Exit Sub

        If RadioButton1.Checked Then
            If TextBox2.Text = "" Then
                TextBox1.Text = ""
                Exit Sub
            End If
            ' Point load is F·1000·L/4 scaled by 1e-6. For F = 10 and L = 2000: 10·1000·2000/4 =
            ' 5,000,000, shown as 5. Trim strips the leading space Str gives positive numbers.
            TextBox1.Text = Str(Val(Val(TextBox2.Text) * 1000.0 * L / 4.0) * 0.000001).Trim
        Else
            If TextBox2.Text = "" Then
                TextBox1.Text = ""
                Exit Sub
            End If
            ' Uniform load is q·L²/8 scaled by 1e-6. For q = 10 and L = 2000: 10·4,000,000/8 =
            ' 5,000,000, shown as 5.
            TextBox1.Text = Str(Val(Val(TextBox2.Text) * (L ^ 2) / 8.0) * 0.000001).Trim
        End If

    End Sub

    ''' <summary>
    ''' Hides this form while About is shown modally, then shows it again.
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

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Programmatic closes set closewindow first. Any other close but a shutdown, a task-manager
        ' close or application exit is cancelled, and a user close goes to ExitAll.
        If closewindow Then
            Exit Sub
        End If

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

    ''' <summary>
    ''' Recomputes TextBox1 while the load or the length is typed, using the same formulas as the
    ''' radio handler. Unlike that handler, an empty load yields "0" rather than clearing TextBox1,
    ''' and a zero length leaves the previous result in place.
    ''' </summary>
    Private Sub TextBox23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged, TextBox3.TextChanged, TextBox2.TextChanged

        Dim L As Double

        L = Val(TextBox3.Text)
        If L = 0.0 Then Exit Sub

        Try

            If RadioButton2.Checked Then
                TextBox1.Text = Str(Val(Val(TextBox2.Text) * (L ^ 2) / 8.0) * 0.000001).Trim
            Else
                TextBox1.Text = Str(Val(Val(TextBox2.Text) * 1000.0 * L / 4.0) * 0.000001).Trim
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Restarts only after a Yes answer and only when profile.FireCondition is true. It then resets
    ''' all data via reiniciarTUDO and returns to InitialMenu, hiding this form rather than closing
    ''' it.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim response As DialogResult

        message = ""
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")

        title = T.T("Warning")
        response = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        If response = DialogResult.No Then Exit Sub

        If profile.FireCondition Then
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If

    End Sub

    Private Sub MomentsLateralLoads_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cleared on each load so that FormClosing again blocks closes not started by the buttons.
        closewindow = False
        ValidateTextBoxs(Me)

    End Sub

End Class
