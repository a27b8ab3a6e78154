' Lets the user edit a curve in DataGridView1 (time in column 0, temperature in column 1) and a
' coefficient in TextBox1. On OK, it validates both, writes each complete row to TT.txt in
' dataFolder and loads the same rows into mTemperatura, the array the later checks read.
' Coefficient validation works in two stages: TextChanged calls ValueOk, which paints invalid text
' red, and OK later asks ValorValido whether the text is red. Any edit sets HasChanged, which
' makes OK offer SaveAs before closing. Open and SaveAs use a format with a header line and an
' alphac= line, while Import and Export use bare "time;temperature;" lines.
Imports System.IO

''' <summary>
''' Data-entry form for the fire curve (time in column 0, temperature in column 1) and the
''' convection coefficient. On OK it writes the curve to TT.txt in dataFolder and fills
''' mTemperatura for the later calculations.
''' </summary>
Public Class xlTT

#Region "... Cut and paste into 'xlTT' class of ThisProject  ..."

#Region " Declarations "
    ''' <summary>
    ''' Backing flag for HasChanged. It is set True by any grid cell edit or coefficient text
    ''' change. It is cleared by Open, by a confirmed SaveAs, or when the user declines to save
    ''' during OK.
    ''' </summary>
    Private m_alterado As Boolean = False

#End Region

#Region " Property Procedures "

    '''*********************** PROPERTY PROCEDURE **************************
    '''* Name: HasChanged
    '''*********************************************************************
    '''* Description: Tests whether the contents have been modified from
    '''*              the original.
    '''*********************************************************************
#Region " HasChanged "
    ''' <summary>
    ''' OK_Button_Click reads this to decide whether to offer saving before the form closes.
    ''' </summary>
    Public Property HasChanged() As Boolean
        Get
            Return m_alterado
        End Get
        Set(ByVal Value As Boolean)
            m_alterado = Value
        End Set
    End Property
#End Region


#End Region

#Region " Methods "


    '''*********************** FUNCTION ************************************
    '''* Name: isNumericPositive
    '''*********************************************************************
    '''* Returns True if v is numeric and not less than Comparer.
    Private Function isNumericPositive(ByVal v As String, Optional ByVal Comparer As Single = 0) As Boolean
        ' IsNumeric runs first so that CLng below never receives text it cannot convert.
        If Not IsNumeric(v) Then Return False
        ' CLng rounds to a whole number before comparing with Comparer. Only values below Comparer
        ' are rejected, so "0" passes with the default Comparer of 0.
        If CLng(v) < Comparer Then Return False
        Return True
    End Function


#Region " Button Clicks "

    '''*********************** SUBROUTINE **********************************
    '''* Name: OK_Button_Click
    '''*********************************************************************
    '''* Description: Validates the input and closes the parent form if OK
    '''*********************************************************************
#Region " OK_Button_Click "
    ''' <summary>
    ''' The checks run in a fixed order, and each failure shows a message and returns with the form
    ''' still open. The order is: folder write access, the coefficient, every grid row, the order
    ''' and start time of the built curve, the save prompt, and the check chosen by the calculation
    ''' flags. Only when all of them pass is DialogResult set to OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click
        Dim permissions As New clsPermissions

        ' TT.txt is written into dataFolder further down, so write access is checked before
        ' anything else.
        If Not permissions.CanWrite(dataFolder) Then
            ' The text is built in the shared message field and handed to dlgPermissions, then
            ' cleared straight after.
            message = T.T("You don't have write permission on the folder ") & dataFolder & _
                "." & vbCrLf & vbCrLf & T.T("To run FIDESC4 you need to have write permission on this folder.") & _
                vbCrLf & vbCrLf & T.T("Contact your system administrator.")
            dlgPermissions.Label1.Text = message
            message = ""
            dlgPermissions.BringToFront()
            dlgPermissions.ShowDialog()
            Exit Sub
        End If

        ' ValorValido only reads the colour that ValueOk set during TextChanged, so empty or red
        ' text fails here. The coefficient is checked only while TextBox1 is visible.
        If Not ValorValido(TextBox1) And TextBox1.Visible = True Then
            message = T.T("Please enter a positive number for the coefficient of heat transfer by convection!")
            MsgBox(message, MsgBoxStyle.Information)
            TextBox1.Focus()
            Exit Sub
        Else

            message = ""
            ' RowCount - 2 stops before the grid's last row, which is the new-entry row. Times
            ' must be numeric and not below 0.
            For i = 0 To DataGridView1.RowCount - 2
                If Not isNumericPositive(CStr(DataGridView1.Item(0, i).Value), 0) Then
                    message = T.T("Please check the values of the curve, the time must be positive!")
                    MsgBox(message, MsgBoxStyle.Exclamation, title)
                    Exit Sub
                End If
                ' Temperatures go through the same helper with 20 as the lower bound, so a value
                ' such as "15" stops OK here.
                If Not isNumericPositive(CStr(DataGridView1.Item(1, i).Value), 20) Then
                    message = T.T("Temperatures must be greater or equal to 20ºC!")
                    MsgBox(message, MsgBoxStyle.Exclamation, title)
                    Exit Sub
                End If
            Next i

            ' False overwrites any existing TT.txt instead of appending. Encoding.Default is the
            ' same encoding Open and Import read with.
            Using sw As New StreamWriter(dataFolder & "\TT.txt", False, System.Text.Encoding.Default)
                Dim tempo As String
                Dim T20 As String
                For i As Int16 = 0 To DataGridView1.RowCount - 2


                    ' Cell values are Objects, and assigning them to String lets an empty cell's
                    ' Nothing compare equal to "" below.
                    tempo = DataGridView1.Rows(i).Cells(0).Value
                    T20 = DataGridView1.Rows(i).Cells(1).Value

                    ' A row with either cell empty is left out of both TT.txt and mTemperatura.
                    ' Each line written ends in ";", for example "10;450;".
                    If Not (tempo = "" Or T20 = "") Then
                        sw.WriteLine(tempo & ";" & T20 & ";")

                        ' Preserve can only resize the last dimension, which is why rows grow
                        ' along the second index. When row 0 is filled the array is first cut to
                        ' one column, so a longer curve from an earlier OK does not survive past
                        ' the rows read now.
                        ReDim Preserve mTemperatura(1, i)
                        ' Val only accepts a period as the decimal separator, so "12,5" becomes
                        ' "12.5" and reads as 12.5. Without the Replace, Val would stop at the
                        ' comma and give 12.
                        mTemperatura(0, i) = Val(Replace(tempo, ",", "."))
                        mTemperatura(1, i) = Val(Replace(T20, ",", "."))
                    End If

                Next i
                sw.Close()
            End Using
            ' The order is checked on the curve just read from the grid.
            If Not éCrescente(mTemperatura) Then
                message = T.T("Sort in ascending order!")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
                Exit Sub
            End If

            ' The curve must begin at time 0, so a first row of 5;20 stops here.
            If mTemperatura(0, 0) <> 0 Then
                message = T.T("Enter the temperature for time t=0!")
                MsgBox(message, MsgBoxStyle.Exclamation, title)
                Exit Sub
            End If

            ' Answering Yes runs SaveAs, and a cancelled or failed save keeps the form open. Any
            ' other answer clears the flag without saving.
            If HasChanged Then
                message = T.T("Do you wish to save thermal data?")
                Dialog4.Label1.Text = message
                Dialog4.Text = title
                Dim dres As DialogResult = Dialog4.ShowDialog()
                If dres = System.Windows.Forms.DialogResult.Yes Then
                    If Not SaveAs() Then
                        Exit Sub
                    End If
                Else
                    HasChanged = False
                End If
            End If
            message = ""

            ' Select Case True runs only the first case whose flag is True, so if several flags
            ' are set the earliest check wins.
            Select Case True
                Case espCalcular_allFire ' não se pretende efectuar cálculos
                    Dim arcf As Boolean = False ' há arrefecimento
                    ' Cooling means some temperature is lower than the one before it. For rows
                    ' 0;20, 30;900, 60;700, the drop from 900 to 700 at i = 2 sets arcf.
                    For i = 1 To mTemperatura.GetLength(1) - 1
                        If mTemperatura(1, i) < mTemperatura(1, i - 1) Then
                            arcf = True
                            Exit For
                        End If
                    Next i
                    If Not arcf Then
                        message = T.T("This type of calculation is not permitted for fire curves " & _
                                      "without cooling phase!")
                        MsgBox(message, MsgBoxStyle.Exclamation, title)
                        Exit Sub
                    End If

                Case espCalcular ' cálculos
                    ' The last time in the curve, multiplied by 60, is the upper bound for
                    ' espTempoResist. A curve ending at time 30 allows values up to 1800.
                    If espTempoResist > (mTemperatura(0, (mTemperatura.GetLength(1) - 1))) * 60 Then
                        message = T.T("The required resistance time is higher than the duration of the fire!")
                        MsgBox(message, MsgBoxStyle.Exclamation, title)
                        Exit Sub
                    End If

                Case calctemp
                    ' This is the same bound as above, applied to tempo_critico.
                    If tempo_critico > (mTemperatura(0, (mTemperatura.GetLength(1) - 1))) * 60 Then
                        message = T.T("The calculation time is higher than the duration of the fire!")
                        MsgBox(message, MsgBoxStyle.Exclamation, title)
                        Exit Sub
                    End If
            End Select

            Dim col = New clsContinousBeams(profile)
            ' Indicate success...
            Me.DialogResult = Windows.Forms.DialogResult.OK

            ' ...and close the form.
            Me.Close()
        End If
    End Sub
#End Region

    '''*********************** SUBROUTINE **********************************
    '''* Name: Cancel_Button_Click
    '''*********************************************************************
    '''* Description: Closes the parent form
    '''*********************************************************************
#Region " Cancel_Button_Click "

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command2.Click

        ' Indicate cancellation by the user...
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        ' ...and close the form.
        Me.Close()

    End Sub
#End Region

#End Region

    Private Sub Guardar(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        SaveAs()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()

    End Sub

    Private Sub InserirLinhaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserirLinhaToolStripMenuItem.Click
        ' Each pass inserts a blank row at the index of the first selected row, pushing that row
        ' down. After the loop there is one new row per selected row, all stacked above the first
        ' selection.
        Dim rSel = DataGridView1.SelectedRows.Count
        For i As Integer = 0 To rSel - 1
            DataGridView1.Rows.Insert(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected))
        Next
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarToolStripMenuItem.Click
        Dim rSel = DataGridView1.SelectedRows.Count
        For i As Integer = 0 To rSel - 1
            ' Each pass removes the current first selected row, so after rSel passes every
            ' selected row is gone but the new-entry row at the bottom, which cannot be removed.
            If DataGridView1.Rows(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)).IsNewRow Then Exit For
            DataGridView1.Rows.RemoveAt(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected))
        Next
    End Sub


    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        HasChanged = True
    End Sub

    Private Sub DataGridView1_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' The menu is placed inside the grid at the row index plus one, times 22, plus e.Y.
            ' For row 2 with e.Y of 5 it opens 71 pixels down.
            ContextMenuStrip1.Show(Me.DataGridView1, e.X, (e.RowIndex + 1) * 22 + e.Y)
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Only a Yes answer in Dialog4 goes on to reiniciarTUDO, shows InitialMenu and hides this
        ' form. Either way, title stays set to the translated "Warning".
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim vai As DialogResult = Dialog4.ShowDialog()

        If vai <> Windows.Forms.DialogResult.Yes Then Exit Sub

        reiniciarTUDO()
        Curvas.Hide()
        Curvas.Hide()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        HasChanged = True
        message = ""

        ' sender is untyped, so these calls are late bound. Replacing the comma changes Text,
        ' which raises TextChanged once more; that second pass finds no comma and only
        ' revalidates. Setting Text moves the caret to the start, so it is put back at the end.
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            CType(sender, TextBox).SelectionStart = Len(sender.text)
        End If

        message = T.T("Please enter a positive number!")
        ' The colour ValueOk sets here is what ValorValido reads later in OK_Button_Click.
        ValueOk(sender, message, True)
    End Sub

    ''' <summary>
    ''' The validity of obj is recorded only in its ForeColor: red means invalid and WindowText
    ''' means valid. The return value mirrors the colour chosen here.
    ''' </summary>
    Public Function ValueOk(ByVal obj As TextBox, ByVal txt As String, _
                            Optional ByVal OnlyPositive As Boolean = False) As Boolean
        Dim corOK As Color

        corOK = Drawing.Color.FromName("WindowText")

        If IsNumeric(obj.Text) Then
            ' obj.Text is compared with 0 through late-bound conversion. "0" is not below 0, so it
            ' counts as valid even when OnlyPositive is True.
            If obj.Text < 0 Then
                If OnlyPositive Then
                    obj.ForeColor = Drawing.Color.Red
                Else
                    obj.ForeColor = corOK
                End If
            Else
                obj.ForeColor = corOK
            End If
        Else
            ' A lone "-" is not numeric but begins a negative number, so it is accepted unless
            ' OnlyPositive is True. Any other non-numeric text, empty text included, turns red.
            If obj.Text = "-" Then
                If OnlyPositive Then
                    obj.ForeColor = Drawing.Color.Red
                Else
                    obj.ForeColor = corOK
                End If
            Else
                obj.ForeColor = Drawing.Color.Red
            End If

        End If

        ' The tooltip shows the shared message field, which the TextChanged handler sets just
        ' before calling. It appears only while the text is red and non-empty, so an emptied box
        ' hides it yet still returns False.
        If obj.ForeColor = Drawing.Color.Red And obj.Text <> "" Then
            ToolTip1.ToolTipIcon = ToolTipIcon.None
            ToolTip1.ToolTipTitle = ""
            ToolTip1.ShowAlways = True
            ToolTip1.Show(message, obj)
        Else
            ToolTip1.Hide(obj)
        End If

        If obj.ForeColor = Drawing.Color.Red Then
            ValueOk = False
        Else
            ValueOk = True
        End If
    End Function

    ''' <summary>
    ''' This needs non-empty text whose colour ValueOk did not set to red. It does not parse the
    ''' text itself.
    ''' </summary>
    Public Function ValorValido(ByVal x As TextBox) As Boolean
        If x.Text = "" Then
            ValorValido = False
        Else
            If x.ForeColor = Drawing.Color.Red Then
                ValorValido = False
            Else
                ValorValido = True
            End If
        End If
    End Function

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub xlTT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Both branches keep the buttons 40 pixels above the form's bottom edge. With GroupBox1
        ' hidden, the form shrinks by the group's height and the buttons move up by the same
        ' amount. This runs on every activation, so the layout follows the current flags.
        If protecção Or Navigation.HasCompartmentOnly Then
            GroupBox1.Visible = False
            Command2.Top = 533 - GroupBox1.Height - 40 - Command2.Height
            Command3.Top = 533 - GroupBox1.Height - 40 - Command2.Height

            Me.Height = 533 - GroupBox1.Height

        Else
            GroupBox1.Visible = True
            Command2.Top = 493 - Command2.Height
            Command3.Top = 493 - Command2.Height
            Me.Height = 533
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' vaiSair is raised only while About is shown modally with this form hidden, and lowered
        ' again once About closes.
        vaiSair = True
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.BringToFront()
        Me.Focus()
        vaiSair = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Import()
    End Sub

    ''' <summary>
    ''' Loads a curve into the grid from myFile when it is given, otherwise from a file the user
    ''' picks. It returns True only after the whole file is read; a cancelled dialog or any read
    ''' error leaves it False.
    ''' </summary>
    Public Function Open(Optional ByVal myFile As String = "") As Boolean
        With OpenFileDialog1
            .Filter = T.T("FIDESC4 thermal files (*.thermal)|*.thermal|User defined curves (*.temp)|*.temp|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Open")
            .CheckFileExists = True
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End With

        Try


            Dim corr As Boolean
            If Not myFile = "" Then
                OpenFileDialog1.FileName = myFile
            Else
                If Not OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Open = False
                    Exit Function
                End If
            End If


            Using sr As New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.Default)
                Dim cols() As String
                Dim line As String = sr.ReadLine


                ' Files written by SaveAs begin with this header and an alphac= line; without the
                ' header, the file is read as bare curve lines. An empty file makes line Nothing,
                ' so ToLower throws and the Catch below reports it.
                If Not line.ToLower = "#user-defined curve 1.0" Then
                    corr = False
                Else
                    corr = True
                    line = sr.ReadLine
                    cols = Split(line, "=")
                    ' TextBox1 is filled only when the second line's key is exactly alphac, and
                    ' this raises TextChanged and its validation.
                    If cols(0) = "alphac" Then TextBox1.Text = cols(1)
                End If

                Dim i As Int16 = -1
                ' Setting RowCount to 1 empties the grid to a single row before the file's rows
                ' are added.
                DataGridView1.RowCount = 1
                Do
                    ' corr records whether the line in hand was already used as the header.
                    ' Without a header, the first line read above becomes the first data row, and
                    ' every later pass reads a fresh line.
                    If corr Then
                        line = sr.ReadLine
                    End If
                    corr = True

                    If line Is Nothing Then Exit Do
                    i += 1
                    ' A trailing ";" is added and tabs become ";", so "10;450" and "10<tab>450"
                    ' both split into "10", "450" and an empty last field.
                    If Not line.EndsWith(";") Then
                        line &= ";"
                    End If
                    ' there may be a tab instead of ;
                    line = line.Replace(vbTab, ";")
                    Dim satData() As String = line.Split(";")
                    If satData.Length = 1 Then
                        satData = line.Split(vbTab)
                    End If
                    ' Take keeps only as many fields as the grid has columns, which drops the
                    ' trailing empty field and any extra values.
                    DataGridView1.Rows.Add(satData.Take(DataGridView1.ColumnCount).ToArray())

                Loop Until line Is Nothing
                sr.Close()

                ' The flag is reset after the grid and TextBox1 are filled, because setting
                ' TextBox1.Text raises TextChanged, which sets HasChanged.
                HasChanged = False
                Open = True
            End Using

        Catch ex As Exception
            ' On any failure the grid is emptied again so that no partial curve remains.
            DataGridView1.RowCount = 1
            err_message = T.T("An error occurred while trying to open the file.") & vbCrLf & _
                            vbCrLf & T.T("The file is corrupted or it is not a valid data file!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try

    End Function


    ''' <summary>
    ''' Returns True after writing the chosen file, and False on cancel or on an error caught below.
    ''' A False result keeps OK_Button_Click from closing the form.
    ''' </summary>
    Private Function SaveAs() As Boolean
        ' se cancelar retorna false
        With SaveFileDialog1
            .Filter = T.T("FIDESC4 thermal files (*.thermal)|*.thermal|User defined curves (*.temp)|*.temp|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Save as")
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End With

        Try
            If SaveFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                If Not SaveFileDialog1.FileName = "" Then
                    Using sw As New System.IO.StreamWriter(
                    SaveFileDialog1.FileName, _
                    False, System.Text.Encoding.Default)

                        ' FilterIndex 2 (*.temp) writes only curve lines, the layout Import reads.
                        ' Every other choice writes the header and the alphac= line that Open
                        ' looks for.
                        If Not SaveFileDialog1.FilterIndex = 2 Then
                            sw.WriteLine("#user-defined curve 1.0")
                            sw.WriteLine("alphac=" & TextBox1.Text)

                        Else
                            'espaço reservado para novas colunas de dados
                        End If

                        Dim tempo As String
                        Dim T20 As String

                        ' This uses the same row range and skips incomplete rows exactly as
                        ' OK_Button_Click does, so the saved file and TT.txt hold the same curve
                        ' lines.
                        For i As Int16 = 0 To DataGridView1.RowCount - 2

                            tempo = DataGridView1.Rows(i).Cells(0).Value
                            T20 = DataGridView1.Rows(i).Cells(1).Value
                            If Not (tempo = "" Or T20 = "") Then
                                sw.WriteLine(tempo & ";" & T20 & ";")
                            End If

                        Next i
                        sw.Close()
                    End Using
                End If
                ' Only a confirmed dialog clears the pending-change flag.
                HasChanged = False
                SaveAs = True
            Else
                SaveAs = False
            End If  'SaveFileDialog.ShowDialog
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & _
                            T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
    End Function

    ''' <summary>
    ''' Replaces the grid with the rows of a curve file that has no header. Unlike Open, it does not
    ''' touch TextBox1 or HasChanged.
    ''' </summary>
    Private Sub Import()

        With OpenFileDialog1
            .Filter = T.T("Files (*.temp)|*.temp|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Import curve")
            .CheckFileExists = True
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End With

        Try
            If OpenFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                If Not OpenFileDialog1.FileName = "" Then
                    Using sr As New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.Default)
                        Dim line As String
                        Dim i As Int16 = -1
                        ' The parsing from here on matches Open's: grid reset, trailing ";", tabs
                        ' to ";", and fields trimmed to the grid's column count.
                        DataGridView1.RowCount = 1
                        Do
                            line = sr.ReadLine


                            If line Is Nothing Then Exit Do
                            i += 1
                            If Not line.EndsWith(";") Then
                                line &= ";"
                            End If
                            ' there may be a tab instead of ;
                            line = line.Replace(vbTab, ";")
                            Dim satData() As String = line.Split(";")
                            If satData.Length = 1 Then
                                satData = line.Split(vbTab)
                            End If
                            DataGridView1.Rows.Add(satData.Take(DataGridView1.ColumnCount).ToArray())

                        Loop Until line Is Nothing
                        sr.Close()
                    End Using
                End If 'FileDialog1.FileName = ""
            End If 'FileDialog1.ShowDialog
        Catch ex As Exception
            DataGridView1.RowCount = 1
            err_message = T.T("An error occurred while trying to open the file.") & vbCrLf & _
                            vbCrLf & T.T("The file is corrupted or it is not a valid data file!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try

    End Sub

    ''' <summary>
    ''' Writes only the curve lines, with no header or coefficient, in the layout that Import reads
    ''' back. HasChanged is left as it is. Returns True when the dialog is confirmed, and False on
    ''' cancel or error.
    ''' </summary>
    Private Function Export() As Boolean
        ' se cancelar retorna false
        With SaveFileDialog1
            .Filter = T.T("Files (*.temp)|*.temp|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Export curve")
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End With

        Try
            If SaveFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                If Not SaveFileDialog1.FileName = "" Then
                    Using sw As New System.IO.StreamWriter(
                    SaveFileDialog1.FileName, _
                    False, System.Text.Encoding.Default)

                        Dim tempo As String
                        Dim T20 As String

                        For i As Int16 = 0 To DataGridView1.RowCount - 2

                            tempo = DataGridView1.Rows(i).Cells(0).Value
                            T20 = DataGridView1.Rows(i).Cells(1).Value
                            If Not (tempo = "" Or T20 = "") Then
                                sw.WriteLine(tempo & ";" & T20 & ";")
                            End If

                        Next i
                        sw.Close()
                    End Using
                End If
                Export = True
            Else
                Export = False
            End If  'SaveFileDialog.ShowDialog
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & _
                            T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Export()

    End Sub

    Private Sub xlTT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GroupBox2's caption is cleared when the form loads.
        GroupBox2.Text = ""
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Open's return value is not used here; Open shows its own message on failure.
        Open()
    End Sub

#End Region

#End Region

End Class
