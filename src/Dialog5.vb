''' <summary>
''' Offers three outcomes through DialogResult: Yes, No or Cancel, with No also setting the shared
''' flags fl_NumSeparated and fl_CurSeparated to 1 first. Picking any combo box entry past the first
''' disables No. butOpen reads a .thermal file's first line as a header and passes the file to
''' pUtilizador or pCompartimento, ending with Yes or No when that Open call succeeds.
''' </summary>
Public Class Dialog5
    Private Sub No_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles No_Button.Click
        ' Both flags are set before DialogResult so the caller sees them as soon as the dialog
        ' returns No.
        fl_NumSeparated = 1 'novo sistema cena ..
        fl_CurSeparated = 1
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Yes_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Yes_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' An index of -1, meaning no selection, also re-enables No, since only indexes above 0
        ' disable it.
        If Me.ComboBox1.SelectedIndex > 0 Then
            No_Button.Enabled = False
        Else
            No_Button.Enabled = True
        End If

    End Sub

    Private Sub butOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOpen.Click
        With OpenFileDialog1
            .Filter = T.T("FIDESC4 thermal files (*.thermal)|*.thermal|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Open")
            .CheckFileExists = True
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            Else

                Dim FileReader As IO.StreamReader = New IO.StreamReader(.FileName, System.Text.Encoding.Default)
                Try
                    Dim O_File As String = ""
                    O_File = FileReader.ReadLine
                    ' ReadLine gives Nothing for an empty file; mapping it to "" sends that case
                    ' to the invalid-file message.
                    If O_File Is Nothing Then O_File = ""

                    ' The header is lowered first, so any letter case matches, but extra spaces do
                    ' not.
                    Select Case O_File.ToLower
                        Case "#parametric curve userdefined 1.0"
                            ' If Open returns False, no message is shown and the dialog stays
                            ' open.
                            If pUtilizador.Open(.FileName) Then
                                Me.DialogResult = Windows.Forms.DialogResult.Yes
                                ' Exit Sub inside Try still runs Finally, so the reader is
                                ' disposed on every path.
                                Exit Sub
                            End If
                        Case "#parametric curve 1.0"
                            If pCompartimento.Open(.FileName) Then
                                Me.DialogResult = Windows.Forms.DialogResult.No
                                Exit Sub
                            End If
                        Case Else
                            message = T.T("This file is not a valid parametric fire!")
                            MsgBox(message, MsgBoxStyle.Exclamation)
                            Exit Sub
                    End Select


                Finally
                    If (FileReader IsNot Nothing) Then
                        FileReader.Dispose()
                    End If
                End Try

            End If
        End With

    End Sub

    Private Sub Dialog5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
