' STAND-IN (not the original control): the printing rich text box the report window uses.
' The original outside control printed through a Windows-only message; this one is a plain
' RichTextBox that prints its text page by page through a PrintDocument, drawing each run of
' text with its own font (bold, Symbol-font Greek letters, smaller sub/superscripts).
Imports System.Drawing.Printing

Namespace Global.RichTextBoxPrintCtrl
    Public Class RichTextBoxPrintCtrl
        Inherits System.Windows.Forms.RichTextBox

        Private Class TextRun
            Public Start As Integer
            Public Text As String
            Public Font As Font
            Public Offset As Integer
        End Class

        Private runs As List(Of TextRun)
        Private runsText As String

        ''' <summary>
        ''' Prints the characters from charFrom up to charTo inside e.MarginBounds and returns the
        ''' index of the first character that did not fit on this page (charTo when all did).
        ''' Call it again from the next PrintPage while the result is below TextLength.
        ''' </summary>
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
            If runs Is Nothing OrElse charFrom = 0 OrElse runsText <> Me.Text Then BuildRuns()
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            Dim fmt As New StringFormat(StringFormat.GenericTypographic)
            fmt.FormatFlags = fmt.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoClip
            Dim tabWidth As Single = 50 ' hundredths of an inch

            ' Pieces of the text to lay out: words (with their trailing spaces), tabs and line ends.
            Dim pieces As New List(Of TextRun)
            For Each r As TextRun In runs
                Dim a As Integer = Math.Max(r.Start, charFrom)
                Dim b As Integer = Math.Min(r.Start + r.Text.Length, charTo)
                Dim i As Integer = a
                While i < b
                    Dim c As Char = runsText(i)
                    Dim j As Integer = i + 1
                    If c <> vbLf AndAlso c <> vbTab Then
                        While j < b AndAlso runsText(j) <> " "c AndAlso runsText(j) <> vbLf AndAlso runsText(j) <> vbTab
                            j += 1
                        End While
                        While j < b AndAlso runsText(j) = " "c
                            j += 1
                        End While
                    End If
                    pieces.Add(New TextRun With {.Start = i, .Text = runsText.Substring(i, j - i), .Font = r.Font, .Offset = r.Offset})
                    i = j
                End While
            Next

            Dim y As Single = area.Top
            Dim p As Integer = 0
            While p < pieces.Count
                ' Gather one printed line.
                Dim line As New List(Of TextRun)
                Dim xs As New List(Of Single)
                Dim x As Single = 0
                Dim lineHeight As Single = Me.Font.GetHeight(g)
                Dim q As Integer = p
                Dim ended As Boolean = False
                While q < pieces.Count AndAlso Not ended
                    Dim pc As TextRun = pieces(q)
                    Dim w As Single
                    If pc.Text = vbLf Then
                        ended = True
                        w = 0
                    ElseIf pc.Text = vbTab Then
                        w = (Math.Floor(x / tabWidth) + 1) * tabWidth - x
                    Else
                        w = g.MeasureString(pc.Text, pc.Font, New PointF(0, 0), fmt).Width
                        If x + w > area.Width AndAlso line.Count > 0 Then Exit While
                    End If
                    line.Add(pc)
                    xs.Add(x)
                    x += w
                    lineHeight = Math.Max(lineHeight, pc.Font.GetHeight(g))
                    q += 1
                End While

                If y + lineHeight > area.Bottom AndAlso y > area.Top Then Return pieces(p).Start

                For k As Integer = 0 To line.Count - 1
                    Dim pc As TextRun = line(k)
                    If pc.Text <> vbLf AndAlso pc.Text <> vbTab Then
                        Using brush As New SolidBrush(Me.ForeColor)
                            g.DrawString(pc.Text, pc.Font, brush, area.Left + xs(k), y + lineHeight - pc.Font.GetHeight(g) - pc.Offset, fmt)
                        End Using
                    End If
                Next
                y += lineHeight
                p = q
            End While
            Return charTo
        End Function

        ''' <summary>Splits the text into runs of one font and one vertical offset.</summary>
        Private Sub BuildRuns()
            runs = New List(Of TextRun)
            runsText = Me.Text
            Dim keepStart As Integer = SelectionStart
            Dim keepLength As Integer = SelectionLength
            Dim runStart As Integer = 0
            Dim runFont As Font = Nothing
            Dim runOffset As Integer = 0
            For i As Integer = 0 To runsText.Length - 1
                [Select](i, 1)
                Dim f As Font = If(SelectionFont, Me.Font)
                Dim off As Integer = SelectionCharOffset
                If runFont Is Nothing OrElse Not f.Equals(runFont) OrElse off <> runOffset Then
                    If i > runStart Then runs.Add(New TextRun With {.Start = runStart, .Text = runsText.Substring(runStart, i - runStart), .Font = runFont, .Offset = runOffset})
                    runStart = i
                    runFont = f
                    runOffset = off
                End If
            Next
            If runsText.Length > runStart Then runs.Add(New TextRun With {.Start = runStart, .Text = runsText.Substring(runStart), .Font = If(runFont, Me.Font), .Offset = runOffset})
            [Select](keepStart, keepLength)
        End Sub
    End Class
End Namespace
