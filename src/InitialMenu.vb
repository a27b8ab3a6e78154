Imports System.Math

Public Class InitialMenu

    Private Sub InitialMenu_Activated(sender As Object, e As System.EventArgs) Handles Me.Load
        'Vai colocar a versão correcta na label da versão
        Dim Sfx As String
        Dim gmVersion As String
        gmVersion = Application.ProductVersion.Substring(Application.ProductVersion.LastIndexOf(".") + 1)
        If gmVersion > 0 Then
            ' A revision from 1 to 26 becomes a letter suffix by its position in the alphabet
            ' string, so revision 3 gives "c".
            Sfx = Mid("abcdefghijkLmnopqrstuvwxyz", gmVersion, 1)
        Else
            Sfx = ""
        End If

        If Len(Str(gmVersion)) = 3 Then
            lblVersion.Text = "Version: " & Application.ProductVersion.Remove(Application.ProductVersion.Length - 3) & Sfx
        ElseIf Len(Str(gmVersion)) = 2 Then
            lblVersion.Text = "Version: " & Application.ProductVersion.Remove(Application.ProductVersion.Length - 2) & Sfx
        End If

        'set default values at startup
        If Not OptionsMenuVisible Then
            With My.Settings
                .HowToCalculateCS = 1
                .HowToCalculateLTB = 1
                .HowToEvaluateTemperature = 0
                FrenchAnnex = False
                .HowToCalculateUy = 1
            End With
            My.Settings.Save()
        End If

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With byPassExitProgram set, the close goes ahead untouched, since the legacy Closing
        ' handler also skips its cancel then.
        If Not byPassExitProgram Then
            ' Undo Form1_Closing's cancel for a shutdown, a task-manager close or the program's own exit (GoingExit).
            If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then e.Cancel = False : Exit Sub
            ' Every other close reason keeps the menu open.
            e.Cancel = True
            If e.CloseReason = CloseReason.UserClosing Then
                ' Closing from the title bar or Alt+F4 goes through ExitAll. If ExitAll returns
                ' without ending the program, the lines below make sure the hidden or minimised
                ' menu is visible again.
                ExitAll()

                Me.Show()
                Me.BringToFront()
                Me.Focus()
            Else
                ' Closes started in other ways, for example by another form's code, are cancelled
                ' and only re-show the menu.
                Me.Show()
                Me.BringToFront()
                Me.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing is raised together with FormClosing, and its Cancel value carries into
    ''' FormClosingEventArgs. That is why FormClosing has to clear e.Cancel explicitly for the cases
    ''' it lets through.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'ensures that no other form has a command to close this one
        If Not byPassExitProgram Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all ten verification choices, so a new option button must be added to
    ''' this Handles list to get the same styling.
    ''' </summary>
    Private Sub Radiobuttons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        RadioButton2.CheckedChanged, _
        RadioButton4.CheckedChanged, _
        RadioButton7.CheckedChanged, _
        RadioButton1.CheckedChanged, _
        RadioButton3.CheckedChanged, _
        RadioButton5.CheckedChanged, _
        RadioButton6.CheckedChanged, _
        RadioButton10.CheckedChanged, _
        RadioButton11.CheckedChanged, _
        RadioButton14.CheckedChanged

        ' The sender is late-bound, so Checked and Font are resolved at run time. The selected
        ' choice is drawn bold at 9 pt and the others regular at 9.75 pt.
        If sender.checked = True Then
            sender.Font = New Font("Arial", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Else
            sender.font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        End If

    End Sub

    Private Sub Command2_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles Command2.Click

        ' Only controls placed directly on the form are searched. The text of the checked button
        ' is stored in Navigation.Mechanical for the next form to read.
        For Each ctl In Me.Controls
            If TypeOf ctl Is RadioButton AndAlso ctl.Checked Then Navigation.Mechanical = ctl.text
        Next

        ' Select Case True runs the first Case whose button is checked, in the order listed here.
        Select Case True

            ' Each branch follows the same order: set the global option flags, hide this menu,
            ' clear the target form's inputs, then call LoadForm and bring that form to the front.
            ' The flags are set before LoadForm so it can read them.
            Case RadioButton1.Checked
                opção1 = True
                opçãoEta = False
                Me.Hide()
                CS_Tension.Text1.Text = ""
                CS_Tension.Text2.Text = ""
                CS_Tension.LoadForm()
                CS_Tension.BringToFront()

            Case RadioButton2.Checked
                opção2 = True
                opçãoEta = False
                Me.Hide()
                RM_Compression.Text1.Text = ""
                RM_Compression.Text2.Text = ""
                RM_Compression.Text4.Text = ""

                RM_Compression.TextBox1.Text = ""
                RM_Compression.TextBox2.Text = ""
                RM_Compression.LoadForm()

                RM_Compression.BringToFront()

            ' Shear and bending-with-shear are the only branches that set opçãoEta to True.
            Case RadioButton3.Checked
                opção3 = True
                opçãoEta = True
                Me.Hide()

                CS_Shear.Text1.Text = ""
                CS_Shear.Text2.Text = ""

                CS_Shear.LoadForm()
                CS_Shear.BringToFront()

            ' Bending reuses opção4. The bending-and-shear branch below also sets opção4, and adds
            ' opçãoB to tell the two apart.
            Case RadioButton4.Checked
                RM_BendingCompression.optNO_LTB.Checked = True
                Me.Hide()

                opção4 = True
                opçãoEta = False

                RM_Bending.lblK1.Text = "?"
                RM_Bending.lblK2.Text = "?"

                RM_Bending.Text4.Text = ""

                RM_Bending.LoadForm()
                RM_Bending.BringToFront()

            ' Bi-axial bending and bending with axial force share opção10; opção10b is True only
            ' for the bi-axial case.
            Case RadioButton10.Checked
                opção10 = True
                opção10b = True
                opçãoEta = False
                Me.Hide()
                CS_BiAxialBending.txtMyFiEd.Text = ""
                CS_BiAxialBending.txtMzFiEd.Text = ""
                CS_BiAxialBending.TextBox4.Text = ""

                CS_BiAxialBending.LoadForm()
                CS_BiAxialBending.BringToFront()

            Case RadioButton5.Checked
                opção10 = True
                opção10b = False
                opçãoEta = False
                Me.Hide()
                CS_BendingAxial.TextBox1.Text = ""
                CS_BendingAxial.TextBox2.Text = ""
                CS_BendingAxial.TextBox3.Text = ""
                CS_BendingAxial.TextBox4.Text = ""
                CS_BendingAxial.RadioButton1.Checked = True
                CS_BendingAxial.LoadForm()
                CS_BendingAxial.BringToFront()

            Case RadioButton11.Checked
                opção11 = True
                opçãoEta = False
                Me.Hide()
                CS_BendingShearAxial.TextBox1.Text = ""
                CS_BendingShearAxial.TextBox2.Text = ""
                CS_BendingShearAxial.TextBox3.Text = ""
                CS_BendingShearAxial.TextBox4.Text = ""
                CS_BendingShearAxial.TextBox7.Text = ""
                CS_BendingShearAxial.TextBox6.Text = ""
                CS_BendingShearAxial.RadioButton1.Checked = True

                CS_BendingShearAxial.LoadForm()
                CS_BendingShearAxial.BringToFront()

            Case RadioButton6.Checked
                opção6 = True
                opçãoEta = False
                Me.Hide()
                RM_BendingCompression.txtBuckZ.Text = ""
                RM_BendingCompression.txtBuckY.Text = ""
                RM_BendingCompression.TextBox3.Text = ""
                RM_BendingCompression.TextBox4.Text = ""
                RM_BendingCompression.TextBox5.Text = ""
                RM_BendingCompression.txtEncLatL.Text = ""
                RM_BendingCompression.Option1.Checked = True
                RM_Bending.optNO_LTB.Checked = True
                RM_BendingCompression.LoadForm()

                RM_BendingCompression.BringToFront()

            Case RadioButton7.Checked
                opçãoB = True
                opção4 = True
                opçãoEta = True
                Me.Hide()
                CS_BendingShear.RadioButton8.Checked = True

                CS_BendingShear.LoadForm()
                CS_BendingShear.BringToFront()

            Case RadioButton14.Checked
                opção12 = True
                opçãoEta = False
                Me.Hide()
                CS_Compression.Text1.Text = ""

                CS_Compression.LoadForm()
                CS_Compression.BringToFront()

            ' Reached when none of the listed buttons is checked.
            Case Else
                MsgBox(T.T("Not implemented yet!"), vbExclamation)

        End Select

    End Sub

    ''' <summary>
    ''' No Handles clause, so this runs only if it is wired up elsewhere.
    ''' </summary>
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Encerrar
        ExitAll()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The menu is hidden while the modal About box is open and restored once it closes.
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
        Me.BringToFront()
    End Sub

    Private Sub AdicionarMaterialDeRevestimentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Editing the coating-material list needs write access, so the dialog is not opened
        ' without it.
        If Not HasWritePermissions() Then Exit Sub

        Me.Hide()
        Dim dialog As New xlRevestimento()
        dialog.ShowDialog()

        Me.Show()
        Me.BringToFront()
        Me.Focus()

    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same write-access guard as the coating dialog before the layers dialog opens.
        If Not HasWritePermissions() Then Exit Sub

        Me.Hide()
        Dim dialog As New xlCamadas()
        dialog.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub InitialMenu_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
    End Sub

    ''' <summary>
    ''' Accepts a comma as the decimal separator by swapping it for a dot, so "3,5" becomes "3.5"
    ''' with the caret moved to the end. Text that is still not numeric is cleared after a warning.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        message = ""

        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If

        If Not IsNumeric(sender.Text) And sender.Text <> "" And sender.text <> "." Then
            message = T.T("Please enter a positive number!")
            MsgBox(message, vbExclamation, title)
            sender.Text = ""
        End If
        ' A lone "." is let through the numeric check so typing can continue, and it is shown as
        ' "0.".
        If sender.text = "." Then
            sender.text = "0."
        End If
        sender.SelectionStart = Len(sender.text)
    End Sub

    Private Sub ComoCalcularATemperaturaCríticaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dialog As New optTemperature1
        dialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Also handles Load, alongside the version-label handler above. Menu visibility follows the
    ''' same OptionsMenuVisible flag that decides whether defaults are forced.
    ''' </summary>
    Private Sub InitialMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        OptionsToolStripMenuItem.Visible = OptionsMenuVisible
        ToolStripMenuItem5.Visible = OptionsMenuVisible

        profile.FireCondition = True
        ' Val reads up to the first character it cannot parse, so "1.15" gives 1.15 and a
        ' non-numeric setting gives 0.
        gamaMfi = Val(My.Settings.UserGamaMfi)
        gamaM1 = Val(My.Settings.UserGamaM1)
        gamaM0 = Val(My.Settings.UserGamaM0)
    End Sub

    Private Sub VerificarActualizaçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerificarActualizaçõesToolStripMenuItem.Click
        ' Reset first so a cancel from an earlier update run does not hide this run's connection
        ' error.
        dlgUpdate.updateCanceled = False

        If Not HasWritePermissions() Then Exit Sub
        Try
            Dim versionFile As String
            Using updateChecker As New Net.WebClient
                versionFile = updateChecker.DownloadString("http://updates.example/fidesc4/fidesc4_updateversion.txt")
            End Using

            ' The server file is read as CRLF-separated key=value lines with case-insensitive
            ' keys. Only the text between the first and second "=" is used as the value, and
            ' unknown keys or blank lines are ignored.
            Dim settings() As String = Split(versionFile, vbCrLf)
            Dim panels() As String
            Dim line As String
            Dim txtVersion As String = ""
            Dim txtDownloadURL As String = ""
            Dim currentVersion As String

            currentVersion = String.Format("ver={0}", Application.ProductVersion)

            'parse file and get values
            For Each line In settings
                panels = Split(line, "=")
                Dim lineName As String = panels(0).ToLower()
                Select Case lineName
                    Case "ver"
                        txtVersion = panels(1)
                    Case "url"
                        dlgUpdate.FIDESC4URL = panels(1)
                    Case "filename"
                        Dim setupFolder As String = String.Format("{0}\setup", dataFolder)
                        Dim savePath As String = String.Format("{0}\{1}", setupFolder, panels(1))
                        ' The file name must be a single name under the setup folder. Empty names,
                        ' names with a slash, backslash or colon, and names made only of dots are
                        ' rejected. The exception is handled by the Catch below, like a failed
                        ' download.
                        If panels(1) = "" OrElse panels(1).IndexOfAny({"\"c, "/"c, ":"c}) >= 0 OrElse panels(1).Trim("."c) = "" Then
                            Throw New IO.InvalidDataException("Invalid file name in version file.")
                        End If
                        dlgUpdate.SaveFile = savePath
                End Select

            Next

            'compare versions
            Dim serverVersion As Version = Nothing
            If Version.TryParse(txtVersion, serverVersion) AndAlso serverVersion > New Version(Application.ProductVersion.Split("+"c)(0)) Then
                Dim rslt = MsgBox("There is a new version of FIDESC4 available. Do you wish to update?", vbYesNo)
                If rslt = vbNo Then Exit Sub
                dlgUpdate.ShowDialog()
            Else
                MsgBox("Your version of FIDESC4 is up to date", vbOKOnly)
            End If

        Catch ex As Exception
            ' Every failure in the check, including a bad file name, shows the same connection
            ' message unless the update dialog set updateCanceled.
            If Not dlgUpdate.updateCanceled Then
                MsgBox(T.T("Could not connect to server. Please verify your connection"), vbOKOnly)
            End If
        End Try
        ' Runs after success, refusal or failure, so the menu is visible again in every case.
        Me.Show()
    End Sub

    Private Sub SteelPropertiesAtHighTemperaturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SteelPropertiesAtHighTemperaturesToolStripMenuItem.Click
        Dim dialog As New ReductionFactors()
        dialog.ShowDialog()
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        Dim dialog As New optTemperature1()
        dialog.ShowDialog()
    End Sub

    Private Sub SafetyFactorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SafetyFactorsToolStripMenuItem.Click
        ' Only the carbon-steel γM0 and γM,fi are taken from the dialog on OK; gamaM1 keeps the
        ' value loaded at startup. Val turns a non-numeric entry into 0.
        If SafetyFactors.ShowDialog() = Windows.Forms.DialogResult.OK Then
            gamaM0 = Val(SafetyFactors.txtGamaM0CarbonSteel.Text)
            gamaMfi = Val(SafetyFactors.txtGamaMfiCarbonSteel.Text)
        End If
    End Sub

    Private Sub ManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualToolStripMenuItem.Click

        ' The path is wrapped in quotes so explorer receives it as one argument even when
        ' ElefirDir contains spaces.
        Shell("explorer.exe """ & ElefirDir & "\F4_Manual.pdf""")
    End Sub

    Private Sub LicenseAgreementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseAgreementToolStripMenuItem.Click
        License.ShowDialog()
    End Sub

End Class
