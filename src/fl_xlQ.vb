' Edits a two-column table of time and rate of heat release for the current separated fire in a
' Windows Forms grid. UpdateList fills the grid from TabelasQ, OpenRHRCurve fills it from a
' semicolon- or tab-separated .rhr file, and SaveRHRCurve writes it back in the same format. The
' butNext handler commits the grid: it writes QfuncT.ini in dataFolder, parses each row into
' _FogoLocalizado.tabelaQ, checks the values, stores the table for the current fire and closes the
' form with OK. Module-level state such as fl_CurSeparated, fl_NumSeparated, QfuncT, message and
' title is shared with the rest of the program.
Imports System.IO
Public Class fl_xlQ
    Private gravou As Boolean
    Private m_Blocked As Boolean
    ''' <summary>
    ''' Set to True while the butNext handler runs, and reset to False before each early return and
    ''' at its end.
    ''' </summary>
    Public Property Blocked() As Boolean
        Get
            Blocked = m_Blocked
        End Get
        Set(ByVal value As Boolean)
            m_Blocked = value
        End Set
    End Property
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub Abrir(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        OpenRHRCurve()
    End Sub

    Private Sub Guardar(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        SaveRHRCurve()
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: write permission on dataFolder, write QfuncT.ini and build
    ''' tabelaQ, ascending check, t=0 check, store per fire, peak calculation with an optional
    ''' confirmation, then close with OK. Any failed check returns early and leaves the form open.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click
        Dim count As Short

        Blocked = True

        With New clsPermissions
            If Not .CanWrite(dataFolder) Then
                message = T.T("You don't have write permission on the folder ") + dataFolder + "." + vbCrLf + vbCrLf + T.T("To run FIDESC4 you need to have write permission on this folder.") + vbCrLf + vbCrLf + T.T("Contact your system administrator.")
                dlgPermissions.Label1.Text = message
                message = ""
                dlgPermissions.BringToFront()
                dlgPermissions.ShowDialog()
                Blocked = False
                Exit Sub
            End If
        End With

        Dim stringtemp As String
        Dim f As String
        Dim temp As System.Windows.Forms.DialogResult

        ' False means an existing QfuncT.ini is overwritten rather than appended to;
        ' Encoding.Default is the system ANSI code page.
        Dim fich As StreamWriter = New StreamWriter(dataFolder + "\QfuncT.ini", False, System.Text.Encoding.Default)

        Try
            ' Starts a fresh array of two rows and one column. If the grid has no data rows, the
            ' loop is skipped and tabelaQ stays a single (0, 0) pair.
            ReDim _FogoLocalizado.tabelaQ(1, 0)
            ' The last grid row is excluded. For example, three typed rows plus the empty entry
            ' row give RowCount 4, so indices 0 to 2 are read.
            For count = 0 To DataGridView1.RowCount - 2
                stringtemp = DataGridView1.Rows(count).Cells(0).Value
                f = DataGridView1.Rows(count).Cells(1).Value
                ' A cell whose Value is Nothing also compares equal to "" in VB, so empty and
                ' never-edited cells are stored as "0" in both the file and the table.
                If stringtemp = "" Then stringtemp = "0"
                If f = "" Then f = "0"
                fich.WriteLine(stringtemp + ";" + f + ";")

                ' ReDim Preserve can grow only the last dimension, so each point is a column: row
                ' 0 holds times and row 1 holds rates.
                ReDim Preserve _FogoLocalizado.tabelaQ(1, count)

                ' Val uses '.' as the decimal separator in every culture, so a comma is read as one,
                ' and stops at the first non-numeric character. For example, "12.5kW" gives 12.5 and
                ' "abc" gives 0.
                _FogoLocalizado.tabelaQ(0, count) = Val(Replace(stringtemp, ",", "."))
                _FogoLocalizado.tabelaQ(1, count) = Val(Replace(f, ",", "."))
            Next count
            fich.Close()
        Finally
            If fich IsNot Nothing Then CType(fich, IDisposable).Dispose()
        End Try
        ' QfuncT.ini has already been written at this point, so it keeps the rows even when this
        ' check rejects them.
        If Not éCrescente(_FogoLocalizado.tabelaQ) Then
            message = T.T("Sort in ascending order!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Blocked = False
            Exit Sub
        End If

        ' After the ascending check, the first time must be exactly 0.
        If _FogoLocalizado.tabelaQ(0, 0) <> 0 Then
            message = T.T("Enter the rate of heat release for time t=0!")
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            Blocked = False
            Exit Sub
        End If


        ' Only with several separated fires is the table copied into the slot of the current fire.
        ' The next ReDim without Preserve makes a new array, so the stored one is not overwritten.
        If fl_NumSeparated > 1 Then
            TabelasQ(fl_CurSeparated) = _FogoLocalizado.tabelaQ
        End If

        ' calc_maxQ runs after QfuncT is set; its result for this fire is read from
        ' fl_Qmax(fl_CurSeparated).
        QfuncT = True
        calc_maxQ()
        ' A peak above 50000000 asks for confirmation through dlgQ2. Cancel empties this fire's
        ' slot in TabelasQ and keeps the form open for editing.
        If fl_Qmax(fl_CurSeparated) > 50000000 Then
            temp = dlgQ2.ShowDialog()

            If temp = Windows.Forms.DialogResult.Cancel Then
                TabelasQ(fl_CurSeparated) = Nothing
                Blocked = False
                Exit Sub
            End If
        End If

        ' Both branches set DialogResult to OK and close the form. The statements after this still
        ' run, so the button text is updated for the next time the form is shown.
        If _FogoLocalizado.fl_NumSeparated = _FogoLocalizado.fl_CurSeparated Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

        If _FogoLocalizado.fl_CurSeparated = _FogoLocalizado.fl_NumSeparated Then
            message = T.T("Continue")
            butNext.Text = message
        Else
            message = T.T("Next")
            butNext.Text = message
        End If
        Blocked = False
    End Sub
    ''' <summary>
    ''' Cancelling clears QfuncT and resets the current separated fire to 1 before closing with
    ''' Cancel.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        QfuncT = False
        _FogoLocalizado.fl_CurSeparated = 1
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub InserirLinhaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserirLinhaToolStripMenuItem.Click
        Dim count As Integer

        For count = 0 To DataGridView1.SelectedRows.Count - 1
            DataGridView1.Rows.Insert(DataGridView1.Rows.GetFirstRow(DataGridView1.Rows.GetRowState(DataGridView1.SelectedRows.Count).Selected))
        Next
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarToolStripMenuItem.Click
        Dim count As Integer
        Dim exponent As Exception

        For count = 0 To DataGridView1.SelectedRows.Count - 1
            Try
                ' An error from RemoveAt is caught and ignored, so one failed removal does not
                ' stop the loop.
                DataGridView1.Rows.RemoveAt(DataGridView1.Rows.GetFirstRow(DataGridView1.Rows.GetRowState(DataGridView1.SelectedRows.Count).Selected))
            Catch exponent
            End Try
        Next

    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, _
                                               ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        ' With several separated fires, any edit marks the multiple-fire data as changed;
        ' otherwise it marks only this curve as changed.
        If fl_NumSeparated > 1 Then
            fl_SaveAsMultiple = True
        Else
            fl_SaveAsQfunct_Changes = True
        End If

    End Sub

    Private Sub DataGridView1_RowHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.RowHeaderMouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' e.Y is relative to the clicked header cell, so the row offset is added assuming
            ' 22-pixel rows. For example, a click at Y=5 on row 2 opens the menu at 3*22+5 = 71
            ' pixels below the grid top.
            ContextMenuStrip1.Show(DataGridView1, e.X, (e.RowIndex + 1) * 22 + e.Y)
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim temp2 As Integer

        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title

        Dim decision As DialogResult = Dialog4.ShowDialog

        ' Any answer other than Yes leaves everything unchanged.
        If decision <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        ' The count of separated fires is read before reiniciarTUDO runs, so the result chosen
        ' below uses the count from before the restart.
        temp2 = _FogoLocalizado.fl_NumSeparated

        Call reiniciarTUDO()

        InitialMenu.Show()
        InitialMenu.BringToFront()

        fl_Multiplos.Hide()

        Curvas.Hide()
        Curvas.Hide()
        Me.Hide()


        ' Abort for several separated fires and Cancel for a single fire lets the caller tell the
        ' two cases apart.
        If temp2 > 1 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub fl_xlQ_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        message = T.T("Rate of heat release")

        ' The fire number appears in the title only when there is more than one separated fire.
        If fl_NumSeparated = fl_CurSeparated And fl_NumSeparated = 1 Then
            Me.Text = message
        Else
            message = T.T("Rate of heat release - Separated fire ") + CStr(fl_CurSeparated)
            Me.Text = message
        End If

        message = T.T("Continue")
        butNext.Text = message
        message = ""
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for fl_CurSeparated. An undefined fire gets an empty grid; a defined one
    ''' gets one row per column of its stored table.
    ''' </summary>
    Sub UpdateList()

        Dim q As Object
        Dim row As String()

        If _FogoLocalizado.fl_Definido(fl_CurSeparated) = False Then
            DataGridView1.Rows.Clear()
        Else
            DataGridView1.Rows.Clear()
            DataGridView1.RowCount = 1

            q = _FogoLocalizado.TabelasQ(fl_CurSeparated)


            ReDim row(1)
            For Q2 As Integer = 0 To UBound(q, 2)
                ' InvariantCulture writes '.' as the decimal separator, which the Val parse on
                ' commit reads back unchanged.
                row(0) = Convert.ToString(q(0, Q2), System.Globalization.CultureInfo.InvariantCulture)
                row(1) = Convert.ToString(q(1, Q2), System.Globalization.CultureInfo.InvariantCulture)

                DataGridView1.Rows.Add(row)
            Next Q2
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        vaiSair = True
        Me.Hide()
        ' vaiSair stays True for the whole time this form is hidden behind the modal About box.
        About.ShowDialog()
        Me.Show()
        Me.BringToFront()
        Me.Focus()
        vaiSair = False
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Each line is given a trailing ';', then tabs become ';', and it is split; only the first
    ''' ColumnCount fields are kept. For example, "0&lt;tab&gt;1500" becomes "0&lt;tab&gt;1500;",
    ''' then "0;1500;", then splits to "0", "1500", "", and the first two fill the row.
    ''' </summary>
    Private Sub OpenRHRCurve()

        Dim temp As StreamReader

        Dim stringtemp As String
        Dim row() As String

        With OpenFileDialog1
            .Filter = T.T("Files (*.rhr)|*.rhr|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Open:")
            .CheckFileExists = True
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True

            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Try
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    If .FileName() <> "" Then
                        temp = New StreamReader(.FileName(), System.Text.Encoding.Default)
                        Try
                            ' Setting RowCount to 1 discards the rows already in the grid before
                            ' the file is loaded.
                            DataGridView1.RowCount = 1
                            Do
                                stringtemp = temp.ReadLine()
                                ' The loop ends only here, at end of file, because the loop
                                ' condition is tested after the line has been replaced with the
                                ' modified text.
                                If stringtemp Is Nothing Then Exit Do
                                If Not stringtemp.EndsWith(";") Then stringtemp += ";"
                                stringtemp = stringtemp.Replace(vbTab, ";")
                                row = stringtemp.Split(";")
                                DataGridView1.Rows.Add(row.Take(DataGridView1.ColumnCount).ToArray())
                            Loop While Not stringtemp Is Nothing
                            temp.Close()
                        Finally
                            If temp IsNot Nothing Then CType(temp, IDisposable).Dispose()
                        End Try
                    End If
                End If
            Catch e As Exception
                ' On any failure during opening or reading, the grid is reset to a single row, so
                ' a partly loaded file is not kept.
                DataGridView1.RowCount = 1
                err_message = T.T("An error occurred while trying to open the file.") + vbNewLine + vbNewLine + T.T("The file is corrupted or it is not a valid data file!")
                MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
                Exit Sub
            End Try
        End With
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button2.Click
        OpenRHRCurve()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button1.Click
        SaveRHRCurve()
    End Sub

    ''' <summary>
    ''' Writes the same "time;rate;" line format as QfuncT.ini, with blank cells written as 0, so
    ''' OpenRHRCurve can load the file back.
    ''' </summary>
    Private Sub SaveRHRCurve()
        Dim temp As StreamWriter
        Dim count As Int16
        Dim stringtemp As String
        Dim f As String
        Dim spot As Exception

        With SaveFileDialog1
            .Filter = T.T("Files (*.rhr)|*.rhr|All files (*.*)|*.*")
            .FilterIndex = 1
            .Title = T.T("Save As:")
            .CheckPathExists = True
            .ValidateNames = True
            .DereferenceLinks = True

            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

            Try
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    If .FileName() <> "" Then
                        temp = New StreamWriter(.FileName(), False, System.Text.Encoding.Default)
                        Try
                            For count = 0 To DataGridView1.RowCount - 2
                                stringtemp = DataGridView1.Rows(count).Cells(0).Value
                                f = DataGridView1.Rows(count).Cells(1).Value
                                If stringtemp = "" Then stringtemp = "0"
                                If f = "" Then f = "0"
                                temp.WriteLine(stringtemp + ";" + f + ";")
                            Next count
                            temp.Close()
                        Finally
                            If temp IsNot Nothing Then CType(temp, IDisposable).Dispose()
                        End Try
                    End If
                End If
            Catch spot
                ' Any exception from the dialog, the file creation or the writes ends up here and
                ' shows the write-permission message.
                err_message = T.T("An error occurred while trying to save.") + vbNewLine + vbNewLine + T.T("Check if you have write permission!")
                MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
                Exit Sub
            End Try
        End With
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub


    Private Sub fl_xlQ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
