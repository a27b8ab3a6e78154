' Lets the user move back or forward, or load a saved localised-fire file whose first line picks
' the loader. Each navigation button clears OpenedFile and sets DialogResult, which closes the
' dialog when it is shown modally, so the caller can read OpenedFile afterwards. A successful load
' fills shared state (alfaconv, fl_NumSeparated, fl_CurSeparated) and sets the combo box before
' closing with OK.
Imports System.IO
Imports System.Text

Public Class dlgNumberSeparated
    ''' <summary>
    ''' True only after a file was loaded here; both navigation buttons reset it to False.
    ''' </summary>
    Public OpenedFile As Boolean = False

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub butBack_Click(sender As System.Object, e As System.EventArgs) Handles butBack.Click
        OpenedFile = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub butNext_Click(sender As System.Object, e As System.EventArgs) Handles butNext.Click
        OpenedFile = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim fd As OpenFileDialog = OpenFileDialog1
        fd.Filter = T.T("FIDESC4 thermal files (*.thermal)|*.thermal|All files (*.*)|*.*")
        fd.FilterIndex = 1
        fd.Title = T.T("Open")
        fd.CheckFileExists = True
        fd.CheckPathExists = True
        fd.ValidateNames = True
        fd.DereferenceLinks = True
        fd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If fd.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim arq As StreamReader = New StreamReader(fd.FileName, Encoding.Default)
        Using (arq)
            Dim status$ = ""
            status = arq.ReadLine()
            ' ReadLine gives Nothing for an empty file; an empty string lets ToLower run and sends
            ' the file to the invalid case.
            If status Is Nothing Then status = ""
            Select Case status.ToLower
                Case "#localized fire 1.0"
                    ' A single-fire file means one separated fire, so the combo box gets index 0
                    ' and both counters become 1.
                    If fl_OpenFile(fd.FileName) = True Then
                        ComboBox1.SelectedIndex = 0
                        alfaconv = 35.0
                        fl_NumSeparated = 1
                        fl_CurSeparated = 1
                        OpenedFile = True
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Case "#multiple localised fire 1.0"
                    If fl_Multiplos.Open(fd.FileName) Then
                        OpenedFile = True
                        ' OpenedFile is already True here, even when the dialog stays open; with
                        ' fl_NumSeparated = 3 the combo box selects index 2.
                        If fl_NumSeparated > 1 Then
                            If HasWritePermissions() = False Then Exit Sub
                            alfaconv = 35.0
                            fl_CurSeparated = 1
                            ComboBox1.SelectedIndex = fl_NumSeparated - 1
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If
                    End If

                Case Else
                    message = T.T("This file is not a valid localised fire!")
                    MsgBox(message, MsgBoxStyle.Exclamation)
            End Select
        End Using
    End Sub

    Private Sub dlgNumberSeparated_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
