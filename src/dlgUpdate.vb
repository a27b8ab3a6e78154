Imports System.Net
Imports System.Net.Mail
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Threading

''' <summary>
''' Downloads the file at the shared FIDESC4URL into SaveFile as soon as the dialog is shown, with a
''' progress display, then offers to open the file and end the program. Both values must be set
''' before the dialog appears. The download runs on the UI thread, and Application.DoEvents between
''' chunks lets the Cancel button set _Cancel, which the loop reads to stop. isDownloading keeps the
''' repeated Activated and VisibleChanged events from starting a second download.
''' </summary>
Public Class dlgUpdate
    Public Shared FIDESC4URL As String

    ''' <summary>
    ''' Set by the Cancel button and polled by the download loop after each chunk.
    ''' </summary>
    Public _Cancel As Boolean = False

    Public isDownloading As Boolean = False

    ''' <summary>
    ''' Shared, so the cancellation stays visible after this dialog instance has closed.
    ''' </summary>
    Public Shared updateCanceled As Boolean = False

    Public Property SaveFile As String
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Try
            Dim th As System.Threading.Thread
            th = System.Threading.Thread.CurrentThread
            Me._Cancel = True
            updateCanceled = True
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            MsgBox("The operation was aborted")
            updateCanceled = True
        End Try

    End Sub

    Private Sub dlgUpdate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.VisibleChanged
        ' Mono without a window manager raises no Activated when the window is shown.
        If isDownloading Then Return
        ' Set before Show and DoEvents, which can raise Activated or VisibleChanged again. Those
        ' re-entries, and the VisibleChanged raised by the final Close, return at the guard.
        isDownloading = True
        Me.Show()
        Me.BringToFront()
        Application.DoEvents()
        Dim imgArray(999) As Byte
        Dim dwnLoad As Integer = 0
        Dim dwnComplete As Integer
        Dim _Error As Boolean = False
        Dim Cancel As Boolean = False
        Dim _Aborted As Boolean

        Dim _Response As WebResponse = Nothing
        Dim _FileStream As System.IO.FileStream = Nothing
        Dim _ResponseStream As IO.Stream = Nothing

        Try
            Dim _Req As WebRequest
            _Error = False
            ProgressBar1.Value = 0

            _Req = WebRequest.Create(FIDESC4URL)
            _Req.Credentials = CredentialCache.DefaultCredentials
            _Response = _Req.GetResponse
            _FileStream = New System.IO.FileStream(SaveFile, IO.FileMode.Create)
            _ResponseStream = _Response.GetResponseStream
            Me.ProgressBar1.Minimum = 0
            ' ContentLength is -1 when the server sends no length. Maximum then becomes 0, and the
            ' clamp below keeps Value at 0.
            If _Response.ContentLength > 0 Then
                Me.ProgressBar1.Maximum = _Response.ContentLength
            Else
                Me.ProgressBar1.Maximum = 0
            End If
            Dim totBytes As Integer = CInt(_Response.ContentLength)
            Do
                ' Read returns 0 at end of stream, which ends the loop after a zero-length write.
                dwnLoad = _ResponseStream.Read(imgArray, 0, 1000)
                _FileStream.Write(imgArray, 0, dwnLoad)
                dwnComplete += dwnLoad
                ' The factor is 1/1048576 and converts bytes to MB, so 5242880 bytes shows as
                ' 5.00.
                Me.lblProgress.Text = String.Format("{0:F2} MB/{1:F2} MB", dwnComplete * 9.5367431640625E-07, totBytes * 9.5367431640625E-07)

                If ProgressBar1.Value + dwnLoad <= ProgressBar1.Maximum Then
                    ProgressBar1.Value += dwnLoad
                Else
                    ProgressBar1.Value = ProgressBar1.Maximum
                End If


                ' Pumps pending UI messages so that a Cancel click can run between chunks.
                Application.DoEvents()
                Cancel = Me._Cancel

            Loop While Not (dwnLoad = 0 Or Cancel)

            dwnLoad = 0
            dwnComplete = 0
            _FileStream.Close()

        Catch ex As Exception
            Application.DoEvents()
            _Error = True
            _Aborted = True
            MsgBox("The update could not be downloaded: " & ex.Message)

        Finally
            ' Runs on every path and closes whatever was opened, even when GetResponse or the file
            ' creation threw.
            If _FileStream IsNot Nothing Then _FileStream.Close()
            If _ResponseStream IsNot Nothing Then _ResponseStream.Close()
            If _Response IsNot Nothing Then _Response.Close()
        End Try
        If Not _Error AndAlso Not Cancel Then
            Me.Hide()
            ' Offered only after a complete, uncancelled download. Shell asks explorer.exe to open
            ' the saved file, and End then terminates the whole process at once.
            If MsgBox("Do you wish to install the application now? (Program will close)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Shell("explorer.exe """ & SaveFile & """")
                End
            End If
        End If

        If Cancel Then
            ' se foi cancelado
            Cancel = False
            _Aborted = True

        End If
        Me.Close()


    End Sub

    Private Sub dlgUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.BringToFront()
    End Sub
End Class
