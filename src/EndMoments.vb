''' <summary>
''' A dialog that reads two end moments, M1 and M2, and turns them into the moment ratio psi, the
''' factor beta = 1.8 − 0.7·psi and the larger absolute moment, then writes these into shared state
''' for the y or the z axis. Loads.Label1.Text picks the axis. Load attaches a comma-to-dot handler
''' to every TextBox, including those inside GroupBox and Panel containers. Button2 validates the
''' input and stores the results, while Command2 cancels and zeroes the stored moments for that
''' axis. Both buttons set closewindow before calling Close, because FormClosing cancels any close
''' that lacks this flag.
''' </summary>
Public Class EndMoments
    Public M1 As Double
    Public M2 As Double
    Public psi As Double


    'Check if all values are ok
    Private Function CheckValues(Optional Silent As Boolean = False) As Boolean
        ' HasInvalidValue checks the whole form, and a single message is shown however many boxes
        ' fail.
        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If
        Return True
    End Function


    Private Function HasInvalidValue(ByVal All As Object) As Boolean
        Dim HasInvalid As Boolean = False
        ' The loop keeps going after the first failure and selects each invalid box in turn, so
        ' focus ends on the last invalid box found. Only GroupBox and Panel are searched as
        ' containers.
        For Each Controle As Control In All.controls
            If TypeOf (Controle) Is TextBox Then
                If Not TextValueValid(Controle) Then
                    HasInvalid = True
                    Controle.Select()
                    Controle.Focus()
                End If
            End If
            If TypeOf (Controle) Is GroupBox Or TypeOf (Controle) Is Panel Then
                If HasInvalidValue(Controle) Then HasInvalid = True
            End If
        Next
        Return HasInvalid
    End Function

    Private Sub ValidateTextBoxs(ByVal All As Object)
        For Each Controle As Control In All.Controls
            If TypeOf (Controle) Is TextBox Then
                ' This runs once from Load; running it again would attach the handler twice to
                ' each box.
                AddHandler Controle.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf (Controle) Is GroupBox Or TypeOf (Controle) Is Panel Then
                ValidateTextBoxs(Controle)
            End If
        Next
    End Sub


    Private Sub TextChangedEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim text As String = ""
        ' Commas become dots so that Val, which reads only a dot as the decimal separator, parses
        ' "1,5" as 1.5 rather than 1. Rewriting Text resets the caret, so it is moved back to the
        ' end.
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If

        text = T.T("Please enter a valid number!")

        TextValueOk(sender, text)

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub


    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Hide()
        ' The boxes are cleared so that the next time the dialog opens it starts empty.
        TextBox1.Text = ""
        TextBox2.Text = ""


        ' Only these two label texts select the y axis; any other text falls to the z branch.
        If Loads.Label1.Text = "y,fi,Ed" Or Loads.Label1.Text = "y,Ed" Then
            momdef_y = False
            momY_M1 = 0
            momY_M2 = 0
            momY_MQ = 0

        Else 'Pilar ensaiado em torno de z-z
            momdef_z = False
            momZ_M1 = 0
            momZ_M2 = 0
            momZ_MQ = 0
        End If

        closewindow = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim beta As Double
        Dim MfiEd As Double

        If Not CheckValues() Then

        Else
            message = ""
            ' Each later check overwrites the message, so the both-zero message wins over the
            ' empty-box ones. Two empty boxes give Val 0 for each and show the both-zero message.
            If TextBox2.Text = "" Then message = T.T("Please enter M2!")
            If TextBox1.Text = "" Then message = T.T("Please enter M1!")
            If Val(TextBox1.Text) = 0 And Val(TextBox2.Text) = 0 Then message = T.T("M1 and M2 can't both be null!")


            If message <> "" Then
                MsgBox(message, MsgBoxStyle.Exclamation, title)
            Else

                M1 = Val(TextBox1.Text)
                M2 = Val(TextBox2.Text)

                'Decidir quem é o extremo maior e quem é o menor, para estabelecer a relação psi e o extremo A pelos extremos
                If M1 = 0 Or M2 = 0 Then
                    psi = 0
                    ' When one moment is zero, psi is 0 and the nonzero moment is taken as the
                    ' governing value, so beta is 1.8.
                    If M1 = 0 Then
                        MfiEd = Math.Abs(M2)

                    Else
                        MfiEd = Math.Abs(M1)
                    End If

                Else
                    ' The smaller magnitude is divided by the larger, which keeps psi between −1
                    ' and 1. For M1 = 100 and M2 = −50, psi = −0.5, MfiEd = 100 and beta = 2.15.
                    ' Equal magnitudes take the Else branch, which gives psi = ±1.
                    If (Math.Abs(M1) > Math.Abs(M2)) Then
                        psi = M2 / M1
                        MfiEd = Math.Abs(M1)
                    Else
                        psi = M1 / M2
                        MfiEd = Math.Abs(M2)
                    End If

                End If
                ' Over the range of psi, beta runs from 1.1 at psi = 1 (both end moments of equal
                ' size and sign) to 2.5 at psi = −1.
                beta = 1.8 - 0.7 * psi

                If Loads.Label1.Text = "y,fi,Ed" Or Loads.Label1.Text = "y,Ed" Then
                    ' psi is passed to FormatarNum with 3 before being stored for display.
                    DiagramaMomentosPsi = FormatarNum(psi, 3)
                    momdef_y = True

                    If opção6 = True Then RM_BendingCompression.Button2.Text = T.T("Change")
                    betaMy = beta
                    MyfiEd = MfiEd
                    ' The same governing moment is stored as both MyfiEd and MyEd.
                    MyEd = MfiEd
                    If profile.FireCondition = True Then
                        ' Under the fire condition, the y length is also read from TextBox4 of
                        ' RM_BendingCompression; the z branch reads TextBox5.
                        Ly = Val(RM_BendingCompression.TextBox4.Text)
                    End If
                    momY_M1 = M1
                    momY_M2 = M2
                    momY_MQ = 0
                    ' MQ is cleared and tipo is set to 0 together with the EndMoments diagram
                    ' kind.
                    momY_tipo = 0
                    BendingDiagrams_y = BendingDiagramsEnum.EndMoments
                Else
                    momdef_z = True
                    If opção6 = True Then RM_BendingCompression.Button3.Text = T.T("Change")
                    betaMz = beta
                    MzfiEd = MfiEd
                    MzEd = MfiEd
                    If profile.FireCondition = True Then
                        Lz = Val(RM_BendingCompression.TextBox5.Text)
                    End If
                    momZ_M1 = M1
                    momZ_M2 = M2
                    momZ_MQ = 0
                    momZ_tipo = 0
                    BendingDiagrams_z = BendingDiagramsEnum.EndMoments
                End If

                ' closewindow has to be set before Close, or FormClosing would cancel this close.
                closewindow = True
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            End If

        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog stays hidden while About is open modally, then comes back with focus.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitAll()
    End Sub

    Private Sub TextBox12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        message = ""

        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If

        ' An empty box, a lone "." and a lone "-" are accepted as partial input while typing. Any
        ' other non-numeric text shows a warning and clears the box.
        If Not IsNumeric(sender.Text) And sender.Text <> "" And sender.text <> "." And sender.text <> "-" Then
            message = T.T("Please enter a number!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            sender.Text = ""
        End If

        ' A lone "." is expanded to "0." and the caret is moved to the end.
        If sender.text = "." Then
            sender.text = "0."
            sender.SelectionStart = Len(sender.text)
        End If

    End Sub

    ''' <summary>
    ''' Unless a button set closewindow or it is a shutdown, a task-manager close or application
    ''' exit, the close is cancelled. A close by the user ends the whole program through ExitAll.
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
                Me.Show()
                Me.Focus()
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        message = ""
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dim reply As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        If reply = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' After confirmation, the restart only happens when profile.FireCondition is True;
        ' otherwise the handler returns without doing anything.
        If profile.FireCondition = True Then
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
            Exit Sub
        End If

    End Sub


    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub

    Private Sub EndMoments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateTextBoxs(Me)
        ' The flag is reset each time the form loads, so a value left over from an earlier close
        ' cannot let the next close through.
        closewindow = False
    End Sub
End Class
