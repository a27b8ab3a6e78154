''' <summary>
''' Start-up window that enforces a single running instance, migrates saved settings, clears the
''' local setup download folder and can check for updates when it loads, then hands off to the
''' initial menu when the user continues. The update check runs on a worker thread. That thread
''' reads key=value lines from a server text file, fills the update dialog's address and save path,
''' and opens that dialog only when the server version is newer. The autoChecking field is shared
''' between the load path and that thread so that a startup check stays silent when nothing is new.
''' The version label is rebuilt whenever the form's visibility changes.
''' </summary>
Class Splash
    ''' <summary>
    ''' Set when the check is started from loading; the worker resets it when it finishes, so later
    ''' checks started by the button report an up-to-date result.
    ''' </summary>
    Private autoChecking As Boolean = False
    ''' <summary>
    ''' Kept in a field so the named mutex stays owned while the form lives.
    ''' </summary>
    Private objMutex As System.Threading.Mutex


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The splash is hidden while the About box is modal, then restored and focused once that
        ' box closes.
        Hide()

        About.ShowDialog()

        Show()
        Focus()


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        If demo = True Then 'Esta versão é uma demonstração
            Button2.Text = T.T("Wait...")
            Button2.Enabled = False
            Cursor = Cursors.WaitCursor


            Cursor = Cursors.Default

            Dim title As String = ""
            Dim msg As String = ""

            title = T.T("Demo Version")
            msg = T.T("This is a demonstration version with limited capabilities, to use the full version you need to register with a valid Bookcode wich is included in the book ""Fire Design of Steel Structures"", ECCS Ed.") & vbCrLf & vbCrLf & _
            T.T("Do you wish to open the web page where it is possible to buy this book?")
            If MsgBox(msg, vbInformation + vbYesNo, title) = vbYes Then
                MsgBox(T.T("It was not possible to retrieve the purchase page of the book, please try again later!"), vbCritical)
            End If

        End If

        ' The stored setting is copied to kfy_calc and then cast to the enum, so the saved integer
        ' must match an enum member value.
        kfy_calc = My.Settings.HowToEvaluateTemperature
        HowToEvaluateCriticalTemperature = CType(kfy_calc, HowToEvaluateCriticalTemperatureEnum)

        ComboBox3SelectedIndex = 0
        profile.FireCondition = True


        ' The splash is only hidden, not closed, so it can be shown again later.
        Me.Hide()
        InitialMenu.Show()
        InitialMenu.BringToFront()

    End Sub

    Private Sub Form18_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The named mutex starts unowned; WaitOne with a zero timeout returns at once, and returns
        ' False when another process already owns it, so a second instance closes its handle and
        ' ends.
        objMutex = New System.Threading.Mutex(False, "FIDESC4")
        Dim boolMutexCreated As Boolean
        boolMutexCreated = objMutex.WaitOne(0, False)

        If Not boolMutexCreated Then
            objMutex.Close()
            objMutex = Nothing
            MessageBox.Show("FIDESC4 is already running!")
            End
        End If

        ' Upgrade pulls in settings saved by a previous version; clearing the flag makes this
        ' happen once after an update.
        If My.Settings.UpdateSettings Then
            My.Settings.Upgrade()
            My.Settings.UpdateSettings = False
        End If

        ' The setup folder receives downloaded update files; it is created if absent and emptied
        ' at each start, and any IO failure is ignored so that loading continues.
        Try

            If Not (System.IO.Directory.Exists(dataFolder & "\setup")) Then
                System.IO.Directory.CreateDirectory(dataFolder & "\setup")
            End If

            For Each sFile As String In IO.Directory.EnumerateFiles(dataFolder & "\setup")
                IO.File.Delete(sFile)
            Next

        Catch ex As Exception

        End Try
   
        chkAutoUpdate.Checked = My.Settings.AutomaticUpdateCheck
        If My.Settings.AutomaticUpdateCheck Then
            autoChecking = True
            CheckForUpdates()
        End If

        title = T.T("Attention")

    End Sub

    Private Sub Splash_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And Not vaiSair Then

        End If
    End Sub

    Private Sub CheckForUpdates() Handles Button4.Click
        Try
            ' The check runs on its own thread so the network request does not block the form;
            ' only starting the thread is guarded here.
            Dim tCheck As New System.Threading.Thread(AddressOf CheckForUpdatesThread)
            tCheck.Start()
            Show()
        Catch ex As Exception
            'Ignore error
        End Try
    End Sub

    Private Sub CheckForUpdatesThread()
        ' Reset so that a later failure is reported unless the update dialog was cancelled.
        dlgUpdate.updateCanceled = False
        ' When HasWritePermissions returns False, the check ends without any message.
        If Not HasWritePermissions() Then
            Exit Sub
        End If
        Try
            Dim dataString As String
            Using client As New System.Net.WebClient
                dataString = client.DownloadString("http://updates.example/fidesc4/fidesc4_updateversion.txt")
            End Using

            ' The reply is split into CRLF-separated key=value lines; keys are matched
            ' case-insensitively, the value is the second piece of the split, and unknown keys are
            ' ignored.
            Dim dataLines As String() = Split(dataString, ControlChars.CrLf)
            Dim dataVersions() As String
            Dim lastVersion As String = ""
            Dim lastUrl As String = ""
            Dim currentVersion As String = String.Format("ver={0}", Application.ProductVersion)
            For Each dataLine In dataLines
                dataVersions = Split(dataLine, "=")
                Select Case dataVersions(0).ToLower
                    Case "ver"
                        lastVersion = dataVersions(1)
                    Case "url"
                        dlgUpdate.FIDESC4URL = dataVersions(1)
                    Case "filename"
                        ' Only the file name part of the value is kept, and it is placed under the
                        ' setup folder that is emptied at load.
                        dlgUpdate.SaveFile = dataFolder & "\setup\" & IO.Path.GetFileName(dataVersions(1))
                End Select
            Next
            Dim serverVersion As Version = Nothing
            If Version.TryParse(lastVersion, serverVersion) AndAlso serverVersion > New Version(Application.ProductVersion) Then
                If MsgBox("There is a new version of FIDESC4 available. Do you wish to update?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
                dlgUpdate.ShowDialog()
            Else
                If Not autoChecking Then
                    MsgBox("Your version of FIDESC4 is up to date")
                End If
            End If
        Catch ex As Exception
            ' Download and parsing failures land here; the message is skipped when the user
            ' cancelled the update dialog.
            If dlgUpdate.updateCanceled = False Then
                MsgBox(T.T("Could not connect to server. Please verify your connection"))
            End If
        End Try
        autoChecking = False
    End Sub
    Private Sub ParaRegistar()
        Show()
        BringToFront()
        Focus()

    End Sub
    Private Sub Radiobuttons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' sender is used late-bound, so the checked button becomes bold at 9 pt and an unchecked
        ' one becomes regular at 9.75 pt.
        If sender.checked = True Then
            sender.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Else
            sender.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If

    End Sub

    Private Sub Form18_Visible(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Dim revision_number As String = System.Windows.Forms.Application.ProductVersion.Substring(System.Windows.Forms.Application.ProductVersion.LastIndexOf(".") + 1)
        Dim revision_character As String
        If revision_number > 0 Then
            revision_character = Mid("abcdefghijkLmnopqrstuvwxyz", revision_number, 1)
        Else
            revision_character = ""
        End If
        If Str(revision_number).Length = 3 Then
            lb_Version.Text = T.T("Version: ") & System.Windows.Forms.Application.ProductVersion.Remove(System.Windows.Forms.Application.ProductVersion.Length - 3) & revision_character
        ElseIf Str(revision_number).Length = 2 Then
            lb_Version.Text = T.T("Version: ") & System.Windows.Forms.Application.ProductVersion.Remove(System.Windows.Forms.Application.ProductVersion.Length - 2) & revision_character
        End If

    End Sub

    Private Sub chkAutoUpdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoUpdate.CheckedChanged
        ' The preference is saved to settings right away and is read again at the next load.
        My.Settings.AutomaticUpdateCheck = chkAutoUpdate.Checked
    End Sub
End Class
