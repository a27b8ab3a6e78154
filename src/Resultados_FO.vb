Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The modal report window. It shows the RTF report built in the global value and, when
''' showGraph is set, the temperature graph of Gráfico under it; the report can be printed and
''' saved as .rtf.
''' </summary>
Public Class Resultados_FO
    ''' <summary>
    ''' Index of the next report character to print; BeginPrint resets it.
    ''' </summary>
    Private checkPrint As Integer
    ''' <summary>
    ''' True while the graph page is still to be printed in the current job.
    ''' </summary>
    Private graphPending As Boolean

    Private Sub Resultados_FO_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding also raises this event. Only showing rebuilds, so each showing reflects the
        ' current value and graph.
        If Not Me.Visible Then Exit Sub
        rtbReport.Rtf = ReportRtf()
        rtbReport.SelectionStart = 0

        ' Cleared first so a graph from an earlier showing never remains when showGraph is off.
        picGraph.Image = Nothing
        If showGraph Then
            Try
                ' A snapshot the size of the chart. If drawing fails, the report is shown without
                ' a graph.
                Dim bmp As New Bitmap(Gráfico.AxMSChart1.Width, Gráfico.AxMSChart1.Height)
                Gráfico.AxMSChart1.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                picGraph.Image = bmp
            Catch ex As Exception
                picGraph.Image = Nothing
            End Try
        End If
        picGraph.Visible = picGraph.Image IsNot Nothing
        If picGraph.Visible Then
            ' With a graph, the text ends 6 px above it; without one, the text takes the graph's
            ' space down to its bottom edge.
            rtbReport.Height = picGraph.Top - rtbReport.Top - 6
        Else
            rtbReport.Height = picGraph.Bottom - rtbReport.Top
        End If
    End Sub

    ''' <summary>
    ''' The report as a complete RTF document: characters beyond ASCII written as RTF escapes and
    ''' the groups the report left open closed, so the box and other RTF readers read it alike.
    ''' </summary>
    Private Function ReportRtf() As String
        ' Concatenating "" turns a Nothing value into an empty string.
        Dim src As String = value & ""
        Dim sb As New System.Text.StringBuilder
        Dim depth As Integer = 0
        Dim i As Integer = 0
        While i < src.Length
            Dim c As Char = src(i)
            Dim code As Integer = AscW(c)
            ' An escape pair is copied whole, so \{ and \} do not change depth and \\ does not
            ' escape the next character. A lone backslash at the end is copied as text.
            If c = "\"c AndAlso i + 1 < src.Length Then
                sb.Append(c).Append(src(i + 1))
                i += 2
                Continue While
            End If
            If c = "{"c Then depth += 1
            If c = "}"c Then depth -= 1
            If code > 255 OrElse (code > 127 AndAlso code < 160) Then
                sb.Append("\u" & If(code > 32767, code - 65536, code) & "?")
            ElseIf code > 127 Then
                sb.Append("\'" & Hex(code).ToLower())
            Else
                sb.Append(c)
            End If
            i += 1
        End While
        ' Only groups still open are closed; a balanced report leaves depth at 0 and gets nothing
        ' added.
        While depth > 0
            sb.Append("}")
            depth -= 1
        End While
        Return sb.ToString()
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim hasPrinter As Boolean
        Try
            ' Enumerating printers can throw, and that counts as having none.
            hasPrinter = PrinterSettings.InstalledPrinters.Count > 0
        Catch ex As Exception
            hasPrinter = False
        End Try
        If Not hasPrinter Then
            MsgBox(T.T("No printer is installed on this computer. Save the report as .rtf to print it elsewhere."), vbExclamation, T.T("Print"))
            Exit Sub
        End If

        ' Linking them makes PrintDocument1 use the printer picked in the dialog.
        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Try
            PrintDocument1.Print()
        Catch ex As Exception
            MsgBox(T.T("The report could not be printed: ") & ex.Message, vbExclamation, T.T("Print"))
        End Try
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Reset for each job, so a second print starts again from the first character and includes
        ' the graph.
        checkPrint = 0
        graphPending = picGraph.Visible
    End Sub

    ''' <summary>The text pages first, then the graph on a page of its own.</summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If checkPrint < rtbReport.TextLength Then
            ' The value Print returns becomes the next start, so each page continues where the
            ' last one stopped.
            checkPrint = rtbReport.Print(checkPrint, rtbReport.TextLength, e)
        ElseIf graphPending Then
            Dim img As Image = picGraph.Image
            ' The graph is fitted inside the margins with its aspect ratio kept. An 800×600 image
            ' in 650×900 margins gets a scale of 0.8125, giving 650×487.
            Dim scale As Double = Math.Min(e.MarginBounds.Width / img.Width, e.MarginBounds.Height / img.Height)
            e.Graphics.DrawImage(img, e.MarginBounds.Left, e.MarginBounds.Top, CInt(img.Width * scale), CInt(img.Height * scale))
            graphPending = False
        End If
        ' An empty report without a graph yields one blank page.
        e.HasMorePages = checkPrint < rtbReport.TextLength OrElse graphPending
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFileDialog1.Filter = T.T("Rich text (*.rtf)|*.rtf")
        SaveFileDialog1.DefaultExt = "rtf"
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Try
            ' ReportRtf writes non-ASCII characters as escapes, which is why ASCII encoding is
            ' used for the file.
            IO.File.WriteAllText(SaveFileDialog1.FileName, ReportRtf(), System.Text.Encoding.ASCII)
        Catch ex As Exception
            MsgBox(T.T("The report could not be saved: ") & ex.Message, vbExclamation, T.T("Save"))
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
