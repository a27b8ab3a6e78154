Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' The modal report window. It shows the RTF report built in the global value and, when
''' showGraph is set, the temperature graph of Gráfico under it; the report can be printed and
''' saved as .rtf.
''' </summary>
Public Class Resultados_FO
    Private checkPrint As Integer
    Private graphPending As Boolean

    Private Sub Resultados_FO_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        rtbReport.Rtf = ReportRtf()
        FixSingleCharacterRuns()
        rtbReport.SelectionStart = 0

        picGraph.Image = Nothing
        If showGraph Then
            Try
                Using ms As New IO.MemoryStream
                    Gráfico.AxMSChart1.SaveImage(ms, ChartImageFormat.Png)
                    picGraph.Image = New Bitmap(New IO.MemoryStream(ms.ToArray()))
                End Using
            Catch ex As Exception
                picGraph.Image = Nothing
            End Try
        End If
        picGraph.Visible = picGraph.Image IsNot Nothing
        If picGraph.Visible Then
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
        Dim src As String = value & ""
        Dim sb As New System.Text.StringBuilder
        Dim depth As Integer = 0
        Dim i As Integer = 0
        While i < src.Length
            Dim c As Char = src(i)
            Dim code As Integer = AscW(c)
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
        While depth > 0
            sb.Append("}")
            depth -= 1
        End While
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Mono's rich text box gives a one-character run in mid-line the format of the text before
    ''' it (a Symbol-font Greek letter comes out as a Latin one). The report's RTF is read here
    ''' once more, and every run whose font in the box differs from the one the RTF asks for is
    ''' set again. Nothing is changed when the text read here differs from the box's text.
    ''' </summary>
    Private Sub FixSingleCharacterRuns()
        Dim src As String = ReportRtf()
        Dim fonts As New Dictionary(Of Integer, String)
        Dim text As New System.Text.StringBuilder
        Dim runStarts As New List(Of Integer)
        Dim runFonts As New List(Of Font)

        Dim stack As New Stack(Of Object())
        Dim fnum As Integer = 0, fsize As Single = 12, bold As Boolean, italic As Boolean, under As Boolean
        Dim skipDepth As Integer = -1
        Dim fallbackSkip As Integer = 0

        Dim addChar = Sub(ch As String)
                          Dim style As FontStyle = If(bold, FontStyle.Bold, FontStyle.Regular) Or If(italic, FontStyle.Italic, FontStyle.Regular) Or If(under, FontStyle.Underline, FontStyle.Regular)
                          Dim family As String = If(fonts.ContainsKey(fnum), fonts(fnum), "Arial")
                          Dim last As Font = If(runFonts.Count > 0, runFonts(runFonts.Count - 1), Nothing)
                          If last Is Nothing OrElse last.OriginalFontName <> family OrElse last.Size <> fsize OrElse last.Style <> style Then
                              runStarts.Add(text.Length)
                              runFonts.Add(New Font(family, fsize, style))
                          End If
                          text.Append(ch)
                      End Sub

        Dim i As Integer = 0
        Dim inFontTable As Integer = -1
        Dim fontName As New System.Text.StringBuilder
        Dim fontTableNum As Integer = 0
        While i < src.Length
            Dim c As Char = src(i)
            If c = "{"c Then
                stack.Push(New Object() {fnum, fsize, bold, italic, under})
                i += 1
                Continue While
            End If
            If c = "}"c Then
                If stack.Count = skipDepth Then skipDepth = -1
                If stack.Count = inFontTable + 1 AndAlso fontName.Length > 0 Then
                    fonts(fontTableNum) = fontName.ToString().Trim().TrimEnd(";"c)
                    fontName.Length = 0
                End If
                If stack.Count = inFontTable Then inFontTable = -1
                If stack.Count > 0 Then
                    Dim s As Object() = stack.Pop()
                    fnum = s(0) : fsize = s(1) : bold = s(2) : italic = s(3) : under = s(4)
                End If
                i += 1
                Continue While
            End If
            If c = "\"c AndAlso i + 1 < src.Length Then
                Dim nx As Char = src(i + 1)
                If nx = "\"c OrElse nx = "{"c OrElse nx = "}"c Then
                    If skipDepth < 0 AndAlso inFontTable < 0 Then addChar(nx)
                    i += 2
                    Continue While
                End If
                If nx = "*"c Then
                    If skipDepth < 0 Then skipDepth = stack.Count
                    i += 2
                    Continue While
                End If
                If nx = "'"c AndAlso i + 3 < src.Length Then
                    If skipDepth < 0 AndAlso inFontTable < 0 Then
                        If fallbackSkip > 0 Then fallbackSkip -= 1 Else addChar(ChrW(Convert.ToInt32(src.Substring(i + 2, 2), 16)))
                    End If
                    i += 4
                    Continue While
                End If
                ' control word and its numeric parameter
                Dim j As Integer = i + 1
                While j < src.Length AndAlso Char.IsLetter(src(j))
                    j += 1
                End While
                Dim word As String = src.Substring(i + 1, j - i - 1)
                Dim k As Integer = j
                If k < src.Length AndAlso src(k) = "-"c Then k += 1
                While k < src.Length AndAlso Char.IsDigit(src(k))
                    k += 1
                End While
                Dim hasParam As Boolean = k > j
                Dim param As Integer = If(hasParam, CInt(src.Substring(j, k - j)), 1)
                If k < src.Length AndAlso src(k) = " "c Then k += 1
                i = k
                If word = "" Then Continue While
                If skipDepth >= 0 Then Continue While
                Select Case word
                    Case "fonttbl"
                        inFontTable = stack.Count
                    Case "f"
                        If inFontTable >= 0 Then fontTableNum = param Else fnum = param
                    Case "fs"
                        fsize = param / 2.0F
                    Case "b"
                        bold = param <> 0
                    Case "i"
                        italic = param <> 0
                    Case "ul"
                        under = param <> 0
                    Case "ulnone"
                        under = False
                    Case "plain"
                        fnum = 0 : fsize = 12 : bold = False : italic = False : under = False
                    Case "par", "line"
                        If inFontTable < 0 Then addChar(vbLf)
                    Case "tab"
                        If inFontTable < 0 Then addChar(vbTab)
                    Case "u"
                        If inFontTable < 0 Then addChar(ChrW(If(param < 0, param + 65536, param))) : fallbackSkip = 1
                End Select
                Continue While
            End If
            If c = vbCr OrElse c = vbLf Then
                i += 1
                Continue While
            End If
            If inFontTable >= 0 Then
                fontName.Append(c)
            ElseIf skipDepth < 0 Then
                If fallbackSkip > 0 Then fallbackSkip -= 1 Else addChar(c)
            End If
            i += 1
        End While

        Dim boxText As String = rtbReport.Text
        If boxText.TrimEnd(vbLf) <> text.ToString().TrimEnd(vbLf) Then Exit Sub
        For r As Integer = 0 To runStarts.Count - 1
            Dim start As Integer = runStarts(r)
            Dim finish As Integer = If(r + 1 < runStarts.Count, runStarts(r + 1), text.Length)
            If finish - start <> 1 OrElse start >= boxText.Length Then Continue For
            rtbReport.Select(start, 1)
            Dim f As Font = rtbReport.SelectionFont
            Dim want As Font = runFonts(r)
            If f Is Nothing OrElse f.Size <> want.Size OrElse f.Style <> want.Style OrElse f.Name <> want.Name Then
                rtbReport.SelectionFont = want
            End If
        Next
        rtbReport.Select(0, 0)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim hasPrinter As Boolean
        Try
            hasPrinter = PrinterSettings.InstalledPrinters.Count > 0
        Catch ex As Exception
            hasPrinter = False
        End Try
        If Not hasPrinter Then
            MsgBox(T.T("No printer is installed on this computer. Save the report as .rtf to print it elsewhere."), vbExclamation, T.T("Print"))
            Exit Sub
        End If

        PrintDialog1.Document = PrintDocument1
        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Try
            PrintDocument1.Print()
        Catch ex As Exception
            MsgBox(T.T("The report could not be printed: ") & ex.Message, vbExclamation, T.T("Print"))
        End Try
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        checkPrint = 0
        graphPending = picGraph.Visible
    End Sub

    ''' <summary>The text pages first, then the graph on a page of its own.</summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If checkPrint < rtbReport.TextLength Then
            checkPrint = rtbReport.Print(checkPrint, rtbReport.TextLength, e)
        ElseIf graphPending Then
            Dim img As Image = picGraph.Image
            Dim scale As Double = Math.Min(e.MarginBounds.Width / img.Width, e.MarginBounds.Height / img.Height)
            e.Graphics.DrawImage(img, e.MarginBounds.Left, e.MarginBounds.Top, CInt(img.Width * scale), CInt(img.Height * scale))
            graphPending = False
        End If
        e.HasMorePages = checkPrint < rtbReport.TextLength OrElse graphPending
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFileDialog1.Filter = T.T("Rich text (*.rtf)|*.rtf")
        SaveFileDialog1.DefaultExt = "rtf"
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Try
            IO.File.WriteAllText(SaveFileDialog1.FileName, ReportRtf(), System.Text.Encoding.ASCII)
        Catch ex As Exception
            MsgBox(T.T("The report could not be saved: ") & ex.Message, vbExclamation, T.T("Save"))
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
