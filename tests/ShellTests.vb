Imports System.Windows.Forms

''' <summary>
''' Start path (Splash > Start > main menu) and File > Check for updates against the update
''' server stand-in (stubs/update_server.py). Needs a display (Xvfb) and python3.
''' </summary>
Public Class ShellTests

    ''' <summary>Starts stubs/update_server.py on a free port serving a version file with ver=version.</summary>
    Private Shared Function StartUpdateServer(ByVal version As String, ByRef folder As String) As Process
        Dim dir As New IO.DirectoryInfo(IO.Path.GetDirectoryName(GetType(ShellTests).Assembly.Location))
        While dir IsNot Nothing AndAlso Not IO.File.Exists(IO.Path.Combine(dir.FullName, "stubs", "update_server.py"))
            dir = dir.Parent
        End While
        Assert.NotNull(dir)
        folder = IO.Path.Combine(IO.Path.GetTempPath(), "fidesc4_updates_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "fidesc4_updateversion.txt"),
                             "ver=" & version & vbCrLf & "url=http://updates.example/fidesc4/fidesc4_setup.exe" & vbCrLf & "filename=fidesc4_setup.exe" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(folder, "fidesc4_setup.exe"), "setup")
        Dim psi As New ProcessStartInfo("python3", """" & IO.Path.Combine(dir.FullName, "stubs", "update_server.py") & """ """ & folder & """ --port 0")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim server As Process = Process.Start(psi)
        Dim port As String = server.StandardOutput.ReadLine().Replace("listening on ", "").Trim()
        ' The name updates.example reaches the stand-in through the proxy, as http_proxy does in the README.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
        Return server
    End Function

    ''' <summary>
    ''' Answers every message box that this thread opens (No, which also closes an OK box, or Yes to the text YesTo) and
    ''' keeps its text. Mono's message box is a form whose text is in its msgbox_text field.
    ''' </summary>
    Private Class MessageWatcher
        Implements IDisposable
        Public ReadOnly Seen As New List(Of String)
        Public YesTo As String
        Private WithEvents tmr As New Timer With {.Interval = 200}

        Public Sub New()
            tmr.Start()
        End Sub

        Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f.Modal AndAlso Not f.InvokeRequired Then
                    Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Seen.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                    f.DialogResult = If(Seen.Last() = YesTo, DialogResult.Yes, DialogResult.No)
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class

    Private Shared Sub CloseAllForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.InvokeRequired Then
                f.Hide()
                f.Dispose()
            End If
        Next
    End Sub

    Private Shared Function FindMenuItem(ByVal items As ToolStripItemCollection, ByVal name As String) As ToolStripMenuItem
        For Each item As ToolStripItem In items
            If item.Name = name Then Return CType(item, ToolStripMenuItem)
            If TypeOf item Is ToolStripMenuItem Then
                Dim found = FindMenuItem(CType(item, ToolStripMenuItem).DropDownItems, name)
                If found IsNot Nothing Then Return found
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Runs File > Check for updates on the main menu and returns the messages it showed.</summary>
    Private Shared Function CheckForUpdates(ByVal serverVersion As String, Optional ByVal yesTo As String = Nothing) As List(Of String)
        Dim folder As String = Nothing
        Dim server As Process = StartUpdateServer(serverVersion, folder)
        Try
            Dim menu As New InitialMenu()
            menu.Show()
            Application.DoEvents()
            Dim strip = CType(menu.Controls.Find("MenuStrip1", True)(0), MenuStrip)
            Using watcher As New MessageWatcher() With {.YesTo = yesTo}
                FindMenuItem(strip.Items, "VerificarActualizaçõesToolStripMenuItem").PerformClick()
                Return watcher.Seen
            End Using
        Finally
            CloseAllForms()
            server.Kill()
            server.WaitForExit()
            IO.Directory.Delete(folder, True)
        End Try
    End Function

    ''' <summary>
    ''' The start path as a user takes it: Splash, Start, then the main menu with the program's version.
    ''' Application.ProductVersion comes from the entry assembly, which here is the test runner, so the path runs in a
    ''' domain of its own, where the version is the program's.
    ''' </summary>
    <Fact>
    Public Sub StartOpensTheMainMenu()
        Dim domain = AppDomain.CreateDomain("start", Nothing, New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(GetType(ShellTests).Assembly.Location)})
        ' The domain is not unloaded: Windows Forms in it set the process's X error handler, which must stay alive.
        domain.DoCallBack(AddressOf StartPath)
        Assert.Equal(True, domain.GetData("menuVisible"))
        Assert.Equal(False, domain.GetData("splashVisible"))
        Assert.Equal("Version: 4.0.0", domain.GetData("version"))
    End Sub

    Private Shared Sub StartPath()
        Dim s As New Splash()
        s.Show()
        Application.DoEvents()
        CType(s.Controls.Find("Button2", True)(0), Button).PerformClick()
        Application.DoEvents()
        Dim menu = Application.OpenForms.OfType(Of InitialMenu)().First()
        AppDomain.CurrentDomain.SetData("menuVisible", menu.Visible)
        AppDomain.CurrentDomain.SetData("splashVisible", s.Visible)
        AppDomain.CurrentDomain.SetData("version", menu.Controls.Find("lblVersion", True)(0).Text)
        CloseAllForms()
    End Sub

    ''' <summary>
    ''' Start restores the way of evaluating the temperature saved by Tools > Options (here the analytical expression)
    ''' for the whole program: the calculation, the Options dialog and the ky,θ of Results and Steel properties.
    ''' </summary>
    <Fact>
    Public Sub StartRestoresTheSavedTemperatureMethod()
        Dim settings = Global.Fidesc4.My.MySettings.Default
        Dim kept As Byte = settings.HowToEvaluateTemperature
        Dim s As New Splash()
        Try
            settings.HowToEvaluateTemperature = 1
            s.GetType().GetMethod("Button2_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal(HowToEvaluateCriticalTemperatureEnum.Expression, HowToEvaluateCriticalTemperature)
        Finally
            settings.HowToEvaluateTemperature = kept
            kfy_calc = 0
            HowToEvaluateCriticalTemperature = HowToEvaluateCriticalTemperatureEnum.Interpolation
            Global.Fidesc4.My.MyProject.Forms.InitialMenu.Hide()
            s.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCheckFindsNewerVersion()
        Dim seen = CheckForUpdates("99.0.0.0")
        Assert.Contains("There is a new version of FIDESC4 available. Do you wish to update?", seen)
    End Sub

    <Fact>
    Public Sub UpdateCheckFindsUpToDate()
        Dim seen = CheckForUpdates(Application.ProductVersion)
        Assert.Contains("Your version of FIDESC4 is up to date", seen)
    End Sub

    ''' <summary>A version file listing an older version than the installed one offers no update.</summary>
    <Fact>
    Public Sub UpdateCheckIgnoresAnOlderVersion()
        Dim seen = CheckForUpdates("1.0.0.0")
        Assert.DoesNotContain("There is a new version of FIDESC4 available. Do you wish to update?", seen)
        Assert.Contains("Your version of FIDESC4 is up to date", seen)
    End Sub

    ''' <summary>
    ''' Yes to the newer version: dlgUpdate downloads the setup into the data folder's setup\ (which Splash makes at
    ''' start) and asks whether to install it; No keeps the file.
    ''' </summary>
    <Fact>
    Public Sub UpdateDownloadsTheSetupAndAsksToInstall()
        Dim setup As String = dataFolder & "\setup\fidesc4_setup.exe"
        IO.Directory.CreateDirectory(dataFolder & "\setup")
        IO.File.Delete(setup)
        Dim seen = CheckForUpdates("99.0.0.0", "There is a new version of FIDESC4 available. Do you wish to update?")
        Assert.Contains("Do you wish to install the application now? (Program will close)", seen)
        Assert.True(IO.File.Exists(setup))
    End Sub

    ''' <summary>
    ''' Cancel on the update dialog cancels the update: the dialog closes and the program runs on, its thread not aborted.
    ''' </summary>
    <Fact>
    Public Sub CancelOnTheUpdateDialogCancelsTheUpdate()
        dlgUpdate.updateCanceled = False
        Dim dlg As New dlgUpdate With {.isDownloading = True}
        Dim aborted As Boolean = False
        Using watcher As New MessageWatcher()
            Try
                dlg.Show()
                Application.DoEvents()
                dlg.Cancel_Button.PerformClick()
                ' Mono keeps a thread's abort pending past the handler's catch, to throw it later.
                aborted = (Threading.Thread.CurrentThread.ThreadState And Threading.ThreadState.AbortRequested) <> 0
                If aborted Then Threading.Thread.ResetAbort()
            Catch ex As Threading.ThreadAbortException
                aborted = True
                Threading.Thread.ResetAbort()
            Finally
                dlg.Dispose()
            End Try
        End Using
        Assert.False(aborted)
        Assert.True(dlgUpdate.updateCanceled)
    End Sub
End Class
