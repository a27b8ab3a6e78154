' Stand-in for the chart control of System.Windows.Forms.DataVisualization, whose Mono build doesn't draw
' (ChartAreas.Add throws NotImplementedException and nothing is painted). It holds only the types and
' members this program calls, and paints them with GDI+ in OnPaint: chart areas with axes (limits,
' interval, titles and grid as set, or automatic from the data), each series as a line with its colour,
' width and marker, and the legend.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Chart owns three name-keyed collections, and their Owner link makes every add, remove or
    ''' clear repaint it; changing a property of an area, axis, legend or series does not, unlike
    ''' the library, where such setters repaint the chart themselves. OnPaint first runs DrawLegend
    ''' only to measure the legend, then draws it at the right and narrows the bounds. It splits the
    ''' remaining height equally among the areas in collection order. Each DrawArea takes the
    ''' non-empty points of its series and derives axis limits and steps through AxisRange and
    ''' NiceStep. It sizes the plot from the label widths, then draws grid, border, ticks and
    ''' titles, and last the series clipped to the plot.
    ''' </summary>
    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum

    Public Enum MarkerStyle
        None
        Circle
    End Enum

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    <Flags()> _
    Public Enum AntiAliasingStyles
        None = 0
        Text = 1
        Graphics = 2
        All = 3
    End Enum

    Public Enum ChartColorPalette
        None
    End Enum

    Public Enum TextAntiAliasingQuality
        Normal
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>Collection of named chart elements. Adding a second element with a name already in it throws,
    ''' and every change repaints the owning chart.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Friend Owner As Chart

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each el As T In Me
                    If el.Name = name Then Return el
                Next
                Throw New ArgumentException("No element named '" & name & "' in the collection.")
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            If item.Name <> "" AndAlso Me.Any(Function(el) el.Name = item.Name) Then
                Throw New ArgumentException("An element named '" & item.Name & "' already exists in the collection.")
            End If
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class Grid
        Public Property Interval As Double = Double.NaN
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font = New Font("Microsoft Sans Serif", 8)
        ''' <summary>NaN: taken from the data.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        ''' <summary>0: chosen from the range.</summary>
        Public Property Interval As Double = 0
        ''' <summary>
        ''' Stored but never read: automatic steps here always aim at about five parts of the range,
        ''' whereas in the library VariableCount lets the number of intervals follow the axis
        ''' length.
        ''' </summary>
        Public Property IntervalAutoMode As IntervalAutoMode = IntervalAutoMode.FixedCount
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid
        Public ReadOnly Property MinorTickMark As New TickMark With {.Enabled = False}
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Property BorderColor As Color = Color.Black
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property BorderWidth As Integer = 1
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        ''' <summary>Vertical placement of the legend, which is docked at the right of the chart.</summary>
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        ''' <summary>Largest share of the chart width the legend may take, in percent.</summary>
        Public Property MaximumAutoSize As Single = 50
        ''' <summary>Legend texts are wrapped at the first space after this many characters.</summary>
        Public Property TextWrapThreshold As Integer = 25
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0.0}
        Friend IsEmpty As Boolean
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>A missing Y value (Nothing, DBNull or "") makes an empty point, which leaves a gap in the line.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Dim p As New DataPoint
            If Not IsMissing(xValue) Then p.XValue = CDbl(xValue)
            If IsMissing(yValue) Then p.IsEmpty = True Else p.YValues(0) = CDbl(yValue)
            Add(p)
            Return Count - 1
        End Function

        Private Shared Function IsMissing(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        ''' <summary>Name of the chart area and legend; empty or unknown means the first one.</summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        ''' <summary>Empty: taken from the chart's palette.</summary>
        Public Property Color As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        ''' <summary>
        ''' Stored but never read by the painting here, while the library parses this string into
        ''' per-series drawing options.
        ''' </summary>
        Public Property CustomProperties As String = ""
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection
        Public Property AntiAliasing As AntiAliasingStyles = AntiAliasingStyles.All
        ''' <summary>
        ''' IsSoftShadows, Palette and TextAntiAliasingQuality are kept only so they can be set.
        ''' Painting reads none of them: SeriesColor goes by PaletteCustomColors or the built-in
        ''' list alone. In the library they change the shadows, the colour set and the text
        ''' smoothing.
        ''' </summary>
        Public Property IsSoftShadows As Boolean = True
        Public Property Palette As ChartColorPalette = ChartColorPalette.None
        ''' <summary>Colours for series whose Color is not set, in turn; a built-in list when empty.</summary>
        Public Property PaletteCustomColors As Color() = {}
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality = TextAntiAliasingQuality.Normal

        Private Shared ReadOnly DefaultColors As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), _
            Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105)}
        Private Shared ReadOnly LabelFont As New Font("Microsoft Sans Serif", 8)
        Private Const TickLen As Integer = 5

        Public Sub New()
            ChartAreas.Owner = Me
            Legends.Owner = Me
            Series.Owner = Me
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            If (AntiAliasing And AntiAliasingStyles.Graphics) <> 0 Then g.SmoothingMode = SmoothingMode.AntiAlias
            If (AntiAliasing And AntiAliasingStyles.Text) <> 0 Then g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            Dim bounds As New Rectangle(5, 5, ClientSize.Width - 10, ClientSize.Height - 10)
            If bounds.Width < 20 OrElse bounds.Height < 20 Then Return

            ' Legend docked at the right; the chart areas share the rest, one below the other.
            If Legends.Count > 0 Then
                ' Only the first legend is measured and drawn, so series assigned to any other
                ' legend never appear in one, whereas the library draws every legend in the
                ' collection.
                Dim w As Integer = DrawLegend(g, Legends(0), bounds, False)
                If w > 0 Then
                    DrawLegend(g, Legends(0), New Rectangle(bounds.Right - w, bounds.Top, w, bounds.Height), True)
                    bounds.Width -= w + 5
                End If
            End If
            For i As Integer = 0 To ChartAreas.Count - 1
                Dim h As Integer = bounds.Height \ ChartAreas.Count
                DrawArea(g, ChartAreas(i), New Rectangle(bounds.Left, bounds.Top + i * h, bounds.Width, h))
            Next
        End Sub

        Private Function SeriesColor(ByVal s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Dim colours As Color() = If(PaletteCustomColors IsNot Nothing AndAlso PaletteCustomColors.Length > 0, PaletteCustomColors, DefaultColors)
            Return colours(Series.IndexOf(s) Mod colours.Length)
        End Function

        Private Function InArea(ByVal s As Series, ByVal area As ChartArea) As Boolean
            ' A series naming an area that does not exist falls back to the first area here, while
            ' the library stops painting with an error saying that the series uses a chart area
            ' that does not exist.
            If ChartAreas.Any(Function(a) a.Name = s.ChartArea) Then Return s.ChartArea = area.Name
            Return ChartAreas.IndexOf(area) = 0
        End Function

        Private Function InLegend(ByVal s As Series, ByVal leg As Legend) As Boolean
            If Legends.Any(Function(l) l.Name = s.Legend) Then Return s.Legend = leg.Name
            Return Legends.IndexOf(leg) = 0
        End Function

        Private Shared Function MakePen(ByVal c As Color, ByVal width As Single, ByVal style As ChartDashStyle) As Pen
            If style = ChartDashStyle.NotSet OrElse width <= 0 Then Return Nothing
            Return New Pen(c, width)
        End Function

        ''' <summary>Wraps at the first space after every threshold characters.</summary>
        Private Shared Function Wrap(ByVal text As String, ByVal threshold As Integer) As String
            If threshold <= 0 Then Return text
            Dim result As String = "", lineLen As Integer = 0
            For Each ch As Char In text
                If ch = " "c AndAlso lineLen >= threshold Then
                    result &= vbLf
                    lineLen = 0
                Else
                    result &= ch
                    lineLen += 1
                End If
            Next
            Return result
        End Function

        ''' <summary>Measures (draw False) or draws the legend in r. Returns the width it needs, 0 when it has no item.</summary>
        Private Function DrawLegend(ByVal g As Graphics, ByVal leg As Legend, ByVal r As Rectangle, ByVal draw As Boolean) As Integer
            Dim items As List(Of Series) = Series.Where(Function(s) InLegend(s, leg)).ToList()
            If items.Count = 0 Then Return 0
            Dim symW As Integer = leg.Font.Height * 2
            Dim maxW As Single = ClientSize.Width * leg.MaximumAutoSize / 100
            Dim textW As Single = 0, totalH As Single = 0
            Dim sizes As New List(Of SizeF)
            For Each s As Series In items
                Dim sz As SizeF = g.MeasureString(Wrap(s.Name, leg.TextWrapThreshold), leg.Font, CInt(Math.Max(1, maxW - symW - 10)))
                sizes.Add(sz)
                textW = Math.Max(textW, sz.Width)
                totalH += sz.Height + 2
            Next
            Dim width As Integer = CInt(Math.Min(maxW, symW + textW + 12))
            If Not draw Then Return width

            Dim y As Single = r.Top
            If leg.Alignment = StringAlignment.Center Then y = r.Top + (r.Height - totalH) / 2
            If leg.Alignment = StringAlignment.Far Then y = r.Bottom - totalH
            For i As Integer = 0 To items.Count - 1
                Dim s As Series = items(i)
                Dim cy As Single = y + leg.Font.Height / 2.0F
                Using p As New Pen(SeriesColor(s), Math.Max(1, s.BorderWidth))
                    g.DrawLine(p, r.Left + 4, cy, r.Left + 4 + symW - 4, cy)
                End Using
                DrawMarker(g, s, r.Left + 2 + symW / 2.0F, cy)
                Using b As New SolidBrush(ForeColor)
                    g.DrawString(Wrap(s.Name, leg.TextWrapThreshold), leg.Font, b, New RectangleF(r.Left + symW + 6, y, r.Width - symW - 6, sizes(i).Height))
                End Using
                y += sizes(i).Height + 2
            Next
            Return width
        End Function

        Private Sub DrawMarker(ByVal g As Graphics, ByVal s As Series, ByVal x As Single, ByVal y As Single)
            If s.MarkerStyle <> MarkerStyle.Circle OrElse s.MarkerSize <= 0 Then Return
            Using b As New SolidBrush(SeriesColor(s))
                g.FillEllipse(b, x - s.MarkerSize / 2.0F, y - s.MarkerSize / 2.0F, s.MarkerSize, s.MarkerSize)
            End Using
        End Sub

        ''' <summary>A round step (1, 2 or 5 times a power of ten) that splits the range into about five parts.</summary>
        Private Shared Function NiceStep(ByVal range As Double) As Double
            If range <= 0 OrElse Double.IsNaN(range) OrElse Double.IsInfinity(range) Then Return 1
            Dim raw As Double = range / 5
            Dim mag As Double = 10 ^ Math.Floor(Math.Log10(raw))
            For Each f As Double In {1, 2, 5, 10}
                If f * mag >= raw Then Return f * mag
            Next
            Return 10 * mag
        End Function

        ''' <summary>The axis limits and label step: as set on the axis, else from the data (starting at zero
        ''' when no value is negative).</summary>
        Private Shared Sub AxisRange(ByVal ax As Axis, ByVal dataMin As Double, ByVal dataMax As Double, ByRef min As Double, ByRef max As Double, ByRef stp As Double)
            If dataMin > dataMax Then dataMin = 0 : dataMax = 1
            min = ax.Minimum : max = ax.Maximum
            Dim lo As Double = If(Double.IsNaN(min), Math.Min(0, dataMin), min)
            Dim hi As Double = If(Double.IsNaN(max), dataMax, max)
            If hi <= lo Then hi = lo + 1
            stp = If(ax.Interval > 0, ax.Interval, NiceStep(hi - lo))
            If Double.IsNaN(min) Then min = Math.Floor(lo / stp) * stp
            If Double.IsNaN(max) Then max = Math.Ceiling(hi / stp) * stp
            If max <= min Then max = min + stp
            If (max - min) / stp > 200 Then stp = NiceStep(max - min)
        End Sub

        Private Shared Function Ticks(ByVal min As Double, ByVal max As Double, ByVal stp As Double) As List(Of Double)
            Dim list As New List(Of Double)
            If stp <= 0 OrElse Double.IsNaN(stp) OrElse (max - min) / stp > 500 Then Return list
            Dim k As Integer = 0
            Do While min + k * stp <= max + stp * 0.000001
                list.Add(Math.Round(min + k * stp, 10))
                k += 1
            Loop
            Return list
        End Function

        Private Shared Function GridStep(ByVal ax As Axis, ByVal labelStep As Double) As Double
            Return If(ax.MajorGrid.Interval > 0, ax.MajorGrid.Interval, labelStep)
        End Function

        Private Sub DrawArea(ByVal g As Graphics, ByVal area As ChartArea, ByVal r As Rectangle)
            Dim list As List(Of Series) = Series.Where(Function(s) InArea(s, area)).ToList()
            Dim xs As New List(Of Double), ys As New List(Of Double)
            For Each s As Series In list
                For Each p As DataPoint In s.Points
                    If Not p.IsEmpty Then xs.Add(p.XValue) : ys.Add(p.YValues(0))
                Next
            Next
            Dim xMin, xMax, xStep, yMin, yMax, yStep As Double
            AxisRange(area.AxisX, If(xs.Count > 0, xs.Min(), 1), If(xs.Count > 0, xs.Max(), 0), xMin, xMax, xStep)
            AxisRange(area.AxisY, If(ys.Count > 0, ys.Min(), 1), If(ys.Count > 0, ys.Max(), 0), yMin, yMax, yStep)
            Dim xTicks As List(Of Double) = Ticks(xMin, xMax, xStep), yTicks As List(Of Double) = Ticks(yMin, yMax, yStep)

            ' Plot rectangle: room for the Y labels and title on the left, the X labels and title below.
            Dim fh As Integer = LabelFont.Height
            Dim yLabelW As Single = 0
            For Each v As Double In yTicks
                yLabelW = Math.Max(yLabelW, g.MeasureString(v.ToString(), LabelFont).Width)
            Next
            Dim yTitleH As Integer = If(area.AxisY.Title <> "", area.AxisY.TitleFont.Height + 4, 0)
            Dim xTitleH As Integer = If(area.AxisX.Title <> "", area.AxisX.TitleFont.Height + 4, 0)
            Dim lastXW As Single = If(xTicks.Count > 0, g.MeasureString(xTicks.Last().ToString(), LabelFont).Width, 0)
            Dim left As Integer = r.Left + yTitleH + CInt(yLabelW) + TickLen + 4
            Dim top As Integer = r.Top + fh \ 2 + 2
            Dim plot As New Rectangle(left, top, Math.Max(10, r.Right - CInt(lastXW / 2) - 2 - left), _
                                      Math.Max(10, r.Bottom - xTitleH - fh - TickLen - 4 - top))
            Dim px = Function(x As Double) CSng(Math.Max(-100000.0, Math.Min(100000.0, plot.Left + (x - xMin) / (xMax - xMin) * plot.Width)))
            Dim py = Function(y As Double) CSng(Math.Max(-100000.0, Math.Min(100000.0, plot.Bottom - (y - yMin) / (yMax - yMin) * plot.Height)))

            ' Grid.
            Using p As Pen = MakePen(area.AxisX.MajorGrid.LineColor, 1, area.AxisX.MajorGrid.LineDashStyle)
                If p IsNot Nothing Then
                    For Each v As Double In Ticks(xMin, xMax, GridStep(area.AxisX, xStep))
                        g.DrawLine(p, px(v), plot.Top, px(v), plot.Bottom)
                    Next
                End If
            End Using
            Using p As Pen = MakePen(area.AxisY.MajorGrid.LineColor, 1, area.AxisY.MajorGrid.LineDashStyle)
                If p IsNot Nothing Then
                    For Each v As Double In Ticks(yMin, yMax, GridStep(area.AxisY, yStep))
                        g.DrawLine(p, plot.Left, py(v), plot.Right, py(v))
                    Next
                End If
            End Using

            ' Border, axis lines, ticks and labels.
            Using p As Pen = MakePen(area.BorderColor, area.BorderWidth, area.BorderDashStyle)
                If p IsNot Nothing Then g.DrawRectangle(p, plot)
            End Using
            Dim centre As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            Using p As New Pen(Color.Black), b As New SolidBrush(ForeColor)
                g.DrawLine(p, plot.Left, plot.Top, plot.Left, plot.Bottom)
                g.DrawLine(p, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                For Each v As Double In xTicks
                    g.DrawLine(p, px(v), plot.Bottom, px(v), plot.Bottom + TickLen)
                    g.DrawString(v.ToString(), LabelFont, b, px(v), plot.Bottom + TickLen + 2 + fh / 2.0F, centre)
                Next
                Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For Each v As Double In yTicks
                    g.DrawLine(p, plot.Left - TickLen, py(v), plot.Left, py(v))
                    g.DrawString(v.ToString(), LabelFont, b, plot.Left - TickLen - 1, py(v), right)
                Next
                For Each ax As Axis In {area.AxisX, area.AxisY}
                    If ax.MinorTickMark.Enabled AndAlso ax.MinorTickMark.Interval > 0 Then
                        Dim min As Double = If(ax Is area.AxisX, xMin, yMin), max As Double = If(ax Is area.AxisX, xMax, yMax)
                        For Each v As Double In Ticks(min, max, ax.MinorTickMark.Interval)
                            If ax Is area.AxisX Then g.DrawLine(p, px(v), plot.Bottom, px(v), plot.Bottom + 2) Else g.DrawLine(p, plot.Left - 2, py(v), plot.Left, py(v))
                        Next
                    End If
                Next
                If xTitleH > 0 Then g.DrawString(area.AxisX.Title, area.AxisX.TitleFont, b, plot.Left + plot.Width / 2.0F, r.Bottom - xTitleH / 2.0F, centre)
                If yTitleH > 0 Then
                    Dim state As GraphicsState = g.Save()
                    g.TranslateTransform(r.Left + yTitleH / 2.0F, plot.Top + plot.Height / 2.0F)
                    g.RotateTransform(-90)
                    g.DrawString(area.AxisY.Title, area.AxisY.TitleFont, b, 0, 0, centre)
                    g.Restore(state)
                End If
            End Using

            ' Series, clipped to the plot.
            Dim clip As Region = g.Clip
            g.SetClip(Rectangle.Inflate(plot, 1, 1))
            For Each s As Series In list
                Dim run As New List(Of PointF)
                Using p As New Pen(SeriesColor(s), Math.Max(1, s.BorderWidth)) With {.LineJoin = LineJoin.Round}
                    For Each pt As DataPoint In s.Points.Concat({New DataPoint With {.IsEmpty = True}})
                        If pt.IsEmpty Then
                            If run.Count > 1 Then g.DrawLines(p, run.ToArray())
                            run.Clear()
                        Else
                            run.Add(New PointF(px(pt.XValue), py(pt.YValues(0))))
                        End If
                    Next
                End Using
                For Each pt As DataPoint In s.Points
                    If Not pt.IsEmpty Then DrawMarker(g, s, px(pt.XValue), py(pt.YValues(0)))
                Next
            Next
            g.Clip = clip
        End Sub
    End Class

End Namespace
