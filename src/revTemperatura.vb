Imports System.Text
Imports System.IO

Public Class revTemperatura

    ''' <summary>
    ''' Reads the state ValueOk left behind. Empty text or red text counts as invalid.
    ''' </summary>
    Private Function ValorValido(ByVal x As TextBox) As Boolean
        'CASO DO VALOR SER EM BRANCO OU O FORE COLOR LIGAR A VERMELHO
        If x.Text = "" Then
            ValorValido = False  'é inválida
        ElseIf x.ForeColor = Color.Red Then
            ValorValido = False  'é inválida
        Else
            ValorValido = True  'é válida
        End If
    End Function

    ' Checks the value of the given text box
    Public Function ValueOk(ByVal obj As TextBox, _
                            ByVal txt As String, _
                            Optional ByVal OnlyPositive As Boolean = False) As Boolean


        'verifica se é número
        If IsNumeric(obj.Text) Then
            'se for numero verificar se é positvo
            Dim value As Double = obj.Text
            If value < 0 Then
                If OnlyPositive Then
                    obj.ForeColor = System.Drawing.Color.Red
                Else
                    obj.ForeColor = System.Drawing.Color.FromName("WindowText")
                End If
            Else
                obj.ForeColor = System.Drawing.Color.FromName("WindowText")
            End If
        Else
            'caso não seja numero mas apenas o sinal de menos
            If obj.Text = "-" Then
                ' A lone "-" is an entry still being typed. It turns red only when negatives are
                ' not allowed.
                If OnlyPositive Then
                    obj.ForeColor = System.Drawing.Color.Red
                Else

                    obj.ForeColor = System.Drawing.Color.FromName("WindowText")
                End If
            Else
                'caso não seja valor nulo e não seja numérico
                obj.ForeColor = System.Drawing.Color.Red
            End If
        End If

        'se estiver fora das condições aparece tooltip
        If obj.ForeColor = System.Drawing.Color.Red And obj.Text <> "" Then
            Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
            Me.ToolTip1.ToolTipTitle = ""
            Me.ToolTip1.ShowAlways = True
            Me.ToolTip1.Active = True
            ' The tip text is the shared message, not txt, so callers set message before the call.
            Me.ToolTip1.Show(message, obj)
        Else
            Me.ToolTip1.Hide(obj)
            Me.ToolTip1.Active = False
        End If

        'se for forecolor red então falso
        If obj.ForeColor = System.Drawing.Color.Red Then
            ValueOk = False
        Else
            ValueOk = True
        End If

    End Function

    Private Function isNumericPositive(ByVal v As String, Optional ByVal Comparer As Single = 0) As Boolean
        If Not IsNumeric(v) Then
            'Not a number
            isNumericPositive = False
            Exit Function
        ElseIf CLng(v) < Comparer Then
            'Is Numeric, but is it positive?
            isNumericPositive = False
            Exit Function
        End If

        isNumericPositive = True
    End Function

    ''' <summary>
    ''' Checks the name, humidity and grid, saves the rows, fills revTemp, then moves to the
    ''' thickness step only if the rows ascend and start at 20 ºC.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click

        'confirma se em material é em branco
        If TextBox1.Text = "" Then
            message = T.T("Please enter a name for this material")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        ' VERIFICAÇÃO DOS VALORES NO DATAGRID --> CONFIRA QUE TEM VALORES VÁLIDOS
        ' E QUE GUARDE NUMA MATRIZ OS VALORES DA CONDUTIVIDADE
        'em caso de ter caracteres que não são números apresentar msgbox com inspiração

        If Not ValorValido(TextBox2) Then
            'caso carrege com um valor invalido 
            message = T.T("Please enter a positive number for humidity content!")
            MsgBox(message, MsgBoxStyle.Information)
            TextBox1.Focus()
            Exit Sub
        End If

        'confirmar valores Positivos
        For Linha_Temp_Exl As Integer = 0 To (DataGridView1.RowCount - 2)
            For Coluna_Temp_Exl As Integer = 0 To (DataGridView1.ColumnCount - 1)
                ' Blank cells fail here because IsNumeric("") is False.
                If Not isNumericPositive(CStr(DataGridView1(Coluna_Temp_Exl, Linha_Temp_Exl).Value)) Then
                    'caso carrege com um valor invalido
                    message = T.T("Invalid values! All values must be positive numbers!")
                    MsgBox(message, MsgBoxStyle.Exclamation, title)
                    Exit Sub
                End If
            Next
        Next

        'Codigo para guardar num ficheiro de texto
        Dim Opcao_Exl As String = ""
        ' -------------------
        Opcao_Exl = "\revTemperatura_en.ini"
        ' The file is overwritten before the order and 20 ºC checks below, so it is rewritten even
        ' when those checks stop the step.
        Using sw As New StreamWriter(dataFolder & Opcao_Exl, False, System.Text.Encoding.Default) ' true quer dizer que adiciona por baixo

            ' An empty grid leaves a table of zeros here, not the table of an earlier step.
            ReDim revTemp(4, 0)
            ' RowCount - 2 leaves out the empty new-entry row at the bottom of the grid.
            For Counter As Int16 = 0 To CShort(DataGridView1.RowCount - 2)
                Dim var1 As String = CStr(DataGridView1.Rows(Counter).Cells(0).Value) ' Temp
                Dim var2 As String = CStr(DataGridView1.Rows(Counter).Cells(1).Value) ' Thermal conductivity
                Dim var3 As String = CStr(DataGridView1.Rows(Counter).Cells(2).Value) ' Specific heat
                Dim var4 As String = CStr(DataGridView1.Rows(Counter).Cells(3).Value) ' density
                Dim var5 As String = TextBox2.Text 'Humidity

                If var1 = "" Then var1 = "0"
                If var2 = "" Then var2 = "0"
                If var3 = "" Then var3 = "0"
                If var4 = "" Then var4 = "0"

                If var5 = "" Then var5 = "0"

                ' Row layout is temp;conductivity;specific heat;density;humidity; and humidity is
                ' repeated on every row.
                sw.WriteLine(var1 & ";" & var2 & ";" & var3 & ";" & var4 & ";" & var5 & ";")

                ' Preserve can only grow the last dimension, so it indexes rows and the first
                ' dimension holds the five fields 0..4.
                ReDim Preserve revTemp(4, Counter)
                ' Val reads only a period as the decimal mark, so a comma is read as one, as for
                ' the humidity box.
                revTemp(0, Counter) = Val(Replace(var1, ",", "."))
                ' revTemp rows are 1 unit mass, 2 conductivity, 3 specific heat, as _Curvas reads them.
                revTemp(1, Counter) = Val(Replace(var4, ",", "."))
                revTemp(2, Counter) = Val(Replace(var2, ",", "."))
                revTemp(3, Counter) = Val(Replace(var3, ",", "."))
                revTemp(4, Counter) = Val(var5)

            Next
            sw.Close()
        End Using
        '--------------------

        'uma vez que os pontos são adcionados de modo ordenado não é preciso fazer a verificação de do caso estar em ordem crescente
        'mas se for adicionado algum ponto no meio dos outros já adicionados, então é preciso verificar.
        If Not éCrescente(revTemp) Then
            message = T.T("Sort in ascending order!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
        ElseIf revTemp(0, 0) <> 20 Then
            message = T.T("Enter the protection material characteristics at 20ºC!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
        Else
            dlgEspessura.Show()
            dlgEspessura.BringToFront()
            Me.Hide()
        End If


    End Sub


    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click

        Me.Hide()
        ' dim de exposição ou novo calculo
        '----------------------------------------
        Dim other As String = T.T("Other")
        ' When defMassividade is set, Back restarts through Form10 instead of returning to an
        ' exposure form.
        If Not defMassividade Then
            ' perfil is compared with the translated "Other", so it must hold that same translated
            ' text.
            If (perfil = "CHS") Or (perfil = other And OtherProfile.RadioButton3.Checked) Then
                cExposiçãoC.Show()
                cExposiçãoC.BringToFront()
            ElseIf (perfil = "SHS") Or (perfil = "RHS") Or (perfil = other And OtherProfile.RadioButton2.Checked) Then
                cExposiçãoSR.Show()
                cExposiçãoSR.BringToFront()
            ElseIf (perfil = "L") Then
                cExposiçãoL.Show()
                cExposiçãoL.BringToFront()
            ElseIf (perfil = other And OtherProfile.RadioButton5.Checked) Then
                cExposiçãoC.Show()
                cExposiçãoC.BringToFront()
            ElseIf (perfil = other And OtherProfile.RadioButton4.Checked) Then
                cExposiçãoSR.Show()
                cExposiçãoSR.BringToFront()
            Else
                ' Fallback for every other profile, including "Other" with none of buttons 2 to 5
                ' checked.
                cExposiçãoIH.Show()
                cExposiçãoIH.BringToFront()
            End If
        Else
            reiniciar()
            Form10.Show()
            Form10.BringToFront()
        End If
        '------------------------------------
        Exit Sub
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close request but a shutdown, a task-manager close or application exit is cancelled,
        ' so closing otherwise never disposes this form. Only a user close goes on to ExitAll.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.BringToFront()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.BringToFront()
            Me.Focus()
        End If
    End Sub

    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click, Button1.Click
        'open file
        With OpenFileDialog1
            .Filter = T.T("Files (*.prot)|*.prot|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Open:")
            .CheckFileExists = True
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End With
        Try
            'read file
            If OpenFileDialog1.FileName <> "" Then
                Using sr As New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.Default)
                    Dim Textline As String
                    Dim splitted As String()

                    'name of the material
                    TextBox1.Text = sr.ReadLine() ' first line, name
                    ' Setting RowCount to 1 leaves only the new-entry row before loading.
                    DataGridView1.RowCount = 1
                    Do
                        Textline = sr.ReadLine 'read from the file and put in variable Textline
                        If Textline Is Nothing Then Exit Do 'until the variable reaches the end of the file
                        splitted = Textline.Split(";"c) 'split the lines by the ';'
                        DataGridView1.Rows.Add(splitted.Take(DataGridView1.ColumnCount).ToArray())
                        ' Humidity is read from each line, so the last line wins. A line with
                        ' fewer than five fields throws and lands in the Catch.
                        TextBox2.Text = splitted(4) 'Humidity
                        ' It gives an error if it can not perform

                    Loop Until Textline Is Nothing
                    sr.Close()
                End Using
            Else
            End If

        Catch ex As Exception
            ' Let the user know what went wrong.
            TextBox1.Text = ""
            ' Any read failure clears the name, humidity and table, so a partly loaded table is
            ' not left on screen.
            TextBox2.Text = ""
            DataGridView1.RowCount = 1
            err_message = T.T("An error occurred while trying to open the file.") & vbCrLf & vbCrLf & T.T("The file is corrupted or it is not a valid data file!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try

        Exit Sub
    End Sub

    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click, Button2.Click
        'confirma se em material é em branco
        If TextBox1.Text = "" Then
            message = T.T("Please enter a name for this material")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Exit Sub
        End If

        ' save as ...
        With SaveFileDialog1
            .Filter = T.T("Files (*.prot)|*.prot|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Save As:")
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If .ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End With
        '---------------------------
        Try
            ' write file
            If SaveFileDialog1.FileName <> "" Then
                Using sw As New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.Default) '(False) quer dizer que escreve de novo sempre
                    ' The .prot layout is the name line first, then the same row lines as the ini
                    ' file. Open expects this layout.
                    sw.WriteLine(TextBox1.Text) ' TextBox1 -> Material Name Input
                    For Counter As Int16 = 0 To CShort(DataGridView1.RowCount - 2)
                        Dim var1 As String = CStr(DataGridView1.Rows(Counter).Cells(0).Value) 'Temp
                        Dim var2 As String = CStr(DataGridView1.Rows(Counter).Cells(1).Value) 'Thermal conductivity
                        Dim var3 As String = CStr(DataGridView1.Rows(Counter).Cells(2).Value) 'Cp
                        Dim var4 As String = CStr(DataGridView1.Rows(Counter).Cells(3).Value) 'Ro
                        Dim var5 As String = TextBox2.Text 'Humidity

                        ' Save does not validate, so blank cells and blank humidity are written as
                        ' 0.
                        If var1 = "" Then var1 = "0"
                        If var2 = "" Then var2 = "0"
                        If var3 = "" Then var3 = "0"
                        If var4 = "" Then var4 = "0"
                        If var5 = "" Then var5 = "0"

                        sw.WriteLine(var1 & ";" & var2 & ";" & var3 & ";" & var4 & ";" & var5 & ";")
                    Next
                    sw.Close()
                End Using
            End If

        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Exit Sub
    End Sub


    Private Sub CopyCells()
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
        End If
    End Sub

    Private Sub CopyRows()
        Dim selectedRows As Int32 = DataGridView1.SelectedRows.Count
        If selectedRows > 0 Then
            Clipboard.SetDataObject(DataGridView1.SelectedRows)
        End If
    End Sub


    Private Sub PasteRows()
        Dim rows As DataGridViewRowCollection = DataGridView1.Rows
        rows.Insert(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected), Clipboard.GetDataObject())
    End Sub

    Private Sub PasteCells()
        If DataGridView1.SelectedCells.Count < 1 Then Exit Sub
        Dim row_begin, col_begin, row_end, col_end As Integer
        row_end = DataGridView1.Rows.Count
        col_end = DataGridView1.Columns.Count
        row_begin = 0
        col_begin = 0
        Dim SelectedCellCount As Int32 = DataGridView1.SelectedCells.Count
        For Each dgvc As DataGridViewCell In DataGridView1.SelectedCells
            ' row_end ends up holding the smallest selected row index and row_begin the largest;
            ' col_end and col_begin work the same way for columns.
            If dgvc.RowIndex < row_end Then row_end = dgvc.RowIndex
            If dgvc.RowIndex > row_begin Then row_begin = dgvc.RowIndex
            If dgvc.ColumnIndex < col_end Then col_end = dgvc.ColumnIndex
            If dgvc.ColumnIndex > col_begin Then col_begin = dgvc.ColumnIndex
        Next

        ' Tab or newline text is pasted as a block from the top-left selected cell. With one cell
        ' selected it runs right and down to the grid edge. With several selected it is clipped to
        ' the selection.
        If Clipboard.GetText.Contains(Environment.NewLine) Or Clipboard.GetText.Contains(vbTab) Then
            Dim rowsInClipboard() As String = Clipboard.GetText.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            For i As Integer = 0 To rowsInClipboard.Length - 1
                Dim valuesInRow() As String = rowsInClipboard(i).Split(vbTab)
                ' VB binds And tighter than Or, so this reads A Or B Or (C And D). With several
                ' cells selected, rows below the selection are skipped; rows past the grid or on
                ' the new row are always skipped.
                If row_end >= DataGridView1.Rows.Count Or DataGridView1.Rows(row_end).IsNewRow Or SelectedCellCount > 1 And row_end > row_begin Then Continue For
                For j As Integer = 0 To valuesInRow.Length - 1
                    If col_end + j >= DataGridView1.Columns.Count Or SelectedCellCount > 1 And col_end + j > col_begin Then Continue For
                    DataGridView1.Rows(row_end).Cells(col_end + j).Value = valuesInRow(j)
                Next
                row_end += 1
            Next
        Else
            ' A single value is trimmed and written into every selected cell.
            Dim s As String = Clipboard.GetText.Trim
            For Each dgvc As DataGridViewCell In DataGridView1.SelectedCells
                dgvc.Value = s
            Next
        End If
    End Sub

    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CopyRows()
    End Sub


    Private Sub ColarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PasteRows()
    End Sub

    Private Sub InserirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserirToolStripMenuItem.Click
        Dim selectedRows As Integer = DataGridView1.SelectedRows.Count
        For i As Integer = 0 To selectedRows - 1
            ' Each pass inserts one empty row above the current first selected row, giving as many
            ' new rows as were selected.
            DataGridView1.Rows.Insert(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected))
        Next
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarToolStripMenuItem.Click
        Dim selectedRows As Integer = DataGridView1.SelectedRows.Count
        For i As Integer = 0 To selectedRows - 1
            ' Each pass removes the current first selected row, so the loop deletes every selected
            ' row but the new-entry row at the bottom, which cannot be removed.
            If DataGridView1.Rows(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected)).IsNewRow Then Exit For
            DataGridView1.Rows.RemoveAt(DataGridView1.Rows.GetFirstRow(DataGridViewElementStates.Selected))
        Next
    End Sub


    Private Sub DataGridView1_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseClick
        If e.Button = MouseButtons.Right Then
            ' e.Y is relative to the clicked row header. Rows are taken as 22 px high, with the
            ' column header counted as one, so row 2 gives 66 + e.Y.
            ContextMenuStrip2.Show(DataGridView1, e.X, 22 * (e.RowIndex + 1) + e.Y)
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim dlg As DialogResult = Dialog4.ShowDialog()
        ' Only Yes restarts everything.
        If dlg <> Windows.Forms.DialogResult.Yes Then
        Else
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If

    End Sub


    Private Sub revTemperatura_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Starts humidity at 0, which passes ValueOk and ValorValido.
        TextBox2.Text = "0"
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged


        message = ""

        If sender.text.contains(",") Then
            ' Val reads only a period, so commas are turned into periods. Setting Text raises this
            ' event again, and the second pass finds no comma.
            sender.text = sender.text.replace(",", ".")
            ' Replacing the text moves the caret, so it is put back at the end.
            CType(sender, TextBox).SelectionStart = Len(sender.text)

        End If
        'chama a funçao ValuesOk
        message = T.T("Please enter a positive number!")
        ' The result is not used here; ValorValido reads the red colour later.
        ValueOk(sender, message, True)

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        vaiSair = True
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.BringToFront()
        Me.Focus()
        vaiSair = False
    End Sub


    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        relatorio3()
    End Sub

End Class
