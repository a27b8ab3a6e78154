' Validates the form's numeric text boxes and draws the chosen steel cross-section in PictureBox1
' with its dimensions and shaded non-effective parts. Form1_Load hooks TextChangedEvent to the
' editable boxes and calls Calculate, and the first Activated event runs Calculate and
' ShowProperties once. PictureBox1_Paint calls Redraw, which picks a Draw routine by profile.Type.
' Each routine opens with BeginSection (pan offset, zoom, scale ratio), fills the gross shape,
' shades strips through FillNonEffective and closes with EndSection, which resets the transform
' before the screen-space labels. The mouse handlers change m_Zoom, m_Cx and m_Cy, which every
' drawing routine reads.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Fidesc4.clsSection

Partial Public Class CrossSectionDetails
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "Brushes"


#End Region

#End Region


    ''' <summary>
    ''' Walks the container recursively and returns True if any TextBox fails TextValueValid. It
    ''' does not stop at the first failure: each invalid box is selected and focused in turn, so the
    ''' last one visited keeps the focus.
    ''' </summary>
    Private Function HasInvalidValue(All) As Boolean

        HasInvalidValue = False

        For Each C As Control In All.controls

            If TypeOf C Is TextBox Then
                If Not TextValueValid(C) Then
                    HasInvalidValue = True
                    C.Select()
                    C.Focus()
                End If
            End If
            ' Nested GroupBoxes and Panels are searched whatever their visibility, so hidden
            ' invalid boxes also count.
            If TypeOf C Is GroupBox Or TypeOf C Is Panel Then
                If HasInvalidValue(C) Then HasInvalidValue = True
            End If
        Next

    End Function

    ''' <summary>
    ''' Attaches TextChangedEvent to every non-read-only TextBox in the container tree. Form1_Load
    ''' calls it once; each further call would add another handler, so the event would run more than
    ''' once per edit.
    ''' </summary>
    Private Sub ValidateTextBoxs(All)

        For Each C As Control In All.Controls

            If TypeOf C Is TextBox Then
                If Not DirectCast(C, TextBox).ReadOnly Then
                    AddHandler C.TextChanged, AddressOf TextChangedEvent
                End If
            End If

            If TypeOf C Is GroupBox Or TypeOf C Is Panel Then
                ' Or means a container is skipped only when it is both hidden and disabled.
                If C.Visible Or C.Enabled Then ValidateTextBoxs(C)
            End If

        Next

    End Sub

    Private Sub TextChangedEvent(sender As System.Object, e As System.EventArgs)
        message = ""
        ' Turns decimal commas into dots, so "2,5" becomes "2.5". Assigning Text raises
        ' TextChanged again, but that nested call finds no comma and stops. The caret is moved to
        ' the end because setting Text resets it.
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub


#Region "Additional Drawings"

    ''' <summary>
    ''' Writes "[mm]" at the bottom right of the picture in an 8 pt form font. The text is placed in
    ''' a 10 px band at H - 20, nudged by deltaY, which is half the gap between the band and the
    ''' text height. For example, a 14 px text height gives deltaY = -2 and y = H - 22.
    ''' </summary>
    Public Sub DrawUnits(gr As Drawing.Graphics, W As Single, H As Single)
        Dim sUnits As String = "[mm]"
        Dim margin = 10
        Dim fontT = New Drawing.Font(Me.Font.Name, 8)
        Dim deltaY = (margin - gr.MeasureString("O", fontT).Height) / 2
        Dim deltaYUnits = (margin - gr.MeasureString("O" & vbNewLine & "O", fontT).Height) / 2
        Dim sUnitsWidth = gr.MeasureString(sUnits, fontT).Width
        gr.DrawString(sUnits, fontT, Drawing.Brushes.Black, New Drawing.PointF(W - sUnitsWidth - margin, H - margin * 2 + deltaY))
        fontT.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the effective-to-gross ratio for the current m_draw as a percentage with two decimals.
    ''' For example, Aeff = 4200 and A = 5000 give "Aeff / A x 100 = 84.00%".
    ''' </summary>
    Public Sub DrawEffectiveRatio(gr As Drawing.Graphics, W As Single, H As Single)

        Dim str As String = ""

        Select Case m_draw
            Case DrawSectionType.EffectiveArea
                str = String.Format("Aeff / A x 100 = {0:n2}%", (profile.Class4Properties.Aeff / profile.Class4Properties.A) * 100)
            Case DrawSectionType.EffectiveWy
                str = String.Format("Wyeff / Wy x 100 = {0:n2}%", (profile.Class4Properties.WyEff / profile.Class4Properties.Wy) * 100)
            Case DrawSectionType.EffectiveWz
                str = String.Format("Wzeff / Wz x 100 = {0:n2}%", (profile.Class4Properties.WzEff / profile.Class4Properties.Wz) * 100)
        End Select

        Dim margin = 10
        Dim fontT = New Drawing.Font(Me.Font.Name, 8)
        Dim deltaY = (margin - gr.MeasureString("O", fontT).Height) / 2
        Dim deltaYUnits = (margin - gr.MeasureString("O" & vbNewLine & "O", fontT).Height) / 2
        Dim strWidth = gr.MeasureString(str, fontT).Width
        ' Centred horizontally, x = (W - width) / 2, in the same bottom band as DrawUnits.
        gr.DrawString(str, fontT, Drawing.Brushes.Black, New Drawing.PointF((W - strWidth) / 2, H - margin * 2 + deltaY))
        fontT.Dispose()


    End Sub

    ''' <summary>
    ''' Draws a 10 x 10 swatch at (10, H - 15) with Brush_Effective, the brush FillNonEffective
    ''' uses, and its caption to the right at x = 25. Both are drawn only when DrawEffective is set.
    ''' </summary>
    Public Sub DrawLegend(gr As Drawing.Graphics, W As Single, H As Single, DrawEffective As Boolean)

        Dim margin = 10
        Dim fontT = New Drawing.Font(Me.Font.Name, 8)
        Dim deltaY = (margin - gr.MeasureString("O", fontT).Height) / 2
        Dim deltaYUnits = (margin - gr.MeasureString("O" & vbNewLine & "O", fontT).Height) / 2

        If DrawEffective Then
            gr.FillRectangle(Brush_Effective, New Drawing.Rectangle(New Drawing.Point(10, H - margin * 1.5), New Drawing.Size(margin, margin)))
            gr.DrawString("NON-EFFECTIVE".ToLower & " SECTION".ToLower, fontT, Drawing.Brushes.Black, New Drawing.PointF(15 + margin, H - margin * 1.5 + deltaY))
        End If
        fontT.Dispose()

    End Sub

    ''' <summary>
    ''' Draws two centred bold 10 pt lines: the profile designation at y = 5, and below it, at the
    ''' first line's height + 7, a caption chosen by m_draw.
    ''' </summary>
    Public Sub DrawTitle(gr As Drawing.Graphics, w As Single, h As Single)

        Dim fontT = New Drawing.Font(Me.Font.Name, 10, System.Drawing.FontStyle.Bold)
        Dim str As String

        If profile.UserDefined Then
            str = profile.Designation
        Else
            str = profile.Designation
        End If

        Dim strSize = gr.MeasureString(str, fontT)

        gr.DrawString(str, fontT, Drawing.Brushes.Black, (New Drawing.PointF((w - strSize.Width) / 2, 5)))

        Select Case m_draw
            Case DrawSectionType.Area
                str = "Gross Section"
            Case DrawSectionType.Compression
                str = "Compression"
            Case DrawSectionType.BendY_Y
                str = "Bending about y-y"
            Case DrawSectionType.BendZ_Z
                str = "Bending about z-z"
        End Select

        Dim strSize2 = gr.MeasureString(str, fontT)
        gr.DrawString(str, fontT, Drawing.Brushes.Black, (New Drawing.PointF((w - strSize2.Width) / 2, strSize.Height + 7)))
        fontT.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a leader from point 15 px down and to the right, with an arrowhead at point. A 10 px
    ''' horizontal tick follows, and the text starts 12 px past the leader's end, centred vertically
    ''' on it.
    ''' </summary>
    Public Sub DrawLegendaR(gr As Drawing.Graphics, point As PointF, text As String, theBrush As Brush)

        gr.SmoothingMode = SmoothingMode.AntiAlias

        Dim pen As Pen
        pen = New Pen(theBrush)
        pen.StartCap = LineCap.ArrowAnchor

        Dim StartPoint = point
        Dim EndPoint As PointF = New PointF(point.X + 15, point.Y + 15)

        gr.DrawLine(pen, StartPoint, EndPoint)

        gr.DrawLine(Drawing.Pens.Black, EndPoint, New PointF(EndPoint.X + 10, EndPoint.Y))

        pen.Dispose()

        ' Smoothing is restored before the text, so only the two lines are anti-aliased.
        gr.SmoothingMode = SmoothingMode.Default

        Dim fontA As New Drawing.Font("Times New Roman", 8)
        Dim strSize As SizeF = gr.MeasureString(text, fontA)

        Dim x = EndPoint.X + 12
        gr.DrawString(text, fontA, theBrush, x, EndPoint.Y - strSize.Height / 2)

    End Sub
    ''' <summary>
    ''' Mirror of DrawLegendaR: the leader goes down and to the left.
    ''' </summary>
    Public Sub DrawLegendaR_inv(gr As Drawing.Graphics, point As PointF, text As String, theBrush As Brush)

        gr.SmoothingMode = SmoothingMode.AntiAlias

        Dim pen As Pen
        pen = New Pen(theBrush)
        pen.StartCap = LineCap.ArrowAnchor

        Dim StartPoint = point
        Dim EndPoint As PointF = New PointF(point.X - 15, point.Y + 15)

        gr.DrawLine(pen, StartPoint, EndPoint)

        gr.DrawLine(Drawing.Pens.Black, EndPoint, New PointF(EndPoint.X - 10, EndPoint.Y))

        pen.Dispose()

        gr.SmoothingMode = SmoothingMode.Default

        Dim fontA As New Drawing.Font("Times New Roman", 8)
        Dim strSize As SizeF = gr.MeasureString(text, fontA)

        ' Right-aligns the text so that its right edge sits 12 px left of the leader's end.
        Dim x = EndPoint.X - 12 - strSize.Width
        gr.DrawString(text, fontA, theBrush, x, EndPoint.Y - strSize.Height / 2)

    End Sub

    ''' <summary>
    ''' Draws in a local frame moved to Point and rotated by Angle degrees. With Angle 0 the arrow
    ''' runs down the local negative y axis toward Point. Scaling by 1 / m_Zoom and multiplying the
    ''' coordinates by m_Zoom keeps the length in the caller's units, while the pen width and
    ''' arrowhead keep a zoom-independent size. For example, Size 20 and ArrowDist 5 put the tail 25
    ''' units above Point and the head 5 units above it.
    ''' </summary>
    Public Sub DrawArrow(gr As Drawing.Graphics, Point As PointF, Size As Double, Angle As Single, theBrush As Brush, Optional ArrowDist As Double = 0)

        gr.TranslateTransform(Point.X, Point.Y)
        gr.RotateTransform(Angle)
        gr.ScaleTransform(1 / m_Zoom, 1 / m_Zoom)

        gr.SmoothingMode = SmoothingMode.AntiAlias

        ' Size becomes the tail's full distance from Point. ArrowDist is the gap left between the
        ' arrowhead and Point.
        Size += ArrowDist

        Dim ArrowWidth As Double = 4
        Dim ArrowHeight As Double = 4

        Dim EndPoint = New PointF(0, -ArrowDist * m_Zoom)
        Dim StartPoint = New PointF(0, -Size * m_Zoom)
        Dim pen As Pen
        pen = New Pen(theBrush)
        pen.StartCap = LineCap.ArrowAnchor

        ' The line runs from EndPoint, so the StartCap arrowhead lands at the end nearer Point.
        gr.DrawLine(pen, EndPoint, StartPoint)

        pen.Dispose()

        ' Change to standard mode (Not Anti-aliased)
        gr.SmoothingMode = SmoothingMode.Default
        ' The three transforms are undone in reverse order, because each one was applied on top of
        ' the previous one. Undoing them in any other order would leave the Graphics offset.
        gr.ScaleTransform(m_Zoom, m_Zoom)
        gr.RotateTransform(-Angle)
        gr.TranslateTransform(-Point.X, -Point.Y)

    End Sub

    ''' <summary>
    ''' Places only text, centred on Center.X and kept clear of a plate of the given height by a gap
    ''' of 10 * ratio, capped at 5. For example, ratio 0.3 gives a 3 px gap. The text sits above the
    ''' plate with its bottom edge at the gap, or below it with its top edge at the gap.
    ''' </summary>
    Public Sub DrawLegendaV(gr As Drawing.Graphics, Center As PointF, Text As String, height As Single, ratio As Single, theBrush As Brush, TextOnTop As Boolean)

        Dim ArrowHeight As Single = 10 * ratio
        If ArrowHeight > 5 Then
            ArrowHeight = 5
        End If

        Dim fontA As New Drawing.Font("Times New Roman", 8)
        Dim strSize As SizeF = gr.MeasureString(Text, fontA)

        Dim Y As Single
        If TextOnTop Then
            Y = Center.Y - ((height / 2 + ArrowHeight) + strSize.Height)
        Else
            Y = Center.Y + (height / 2 + ArrowHeight)
        End If

        gr.DrawString(Text, fontA, theBrush, Center.X - strSize.Width / 2, Y)

    End Sub

    ''' <summary>
    ''' Draws a small 8 x 4 rectangle crossed by a slanted stroke to the right of Point, then the
    ''' text at Point.X + ArrowHeight. ArrowHeight is 30 * ratio, and any value above 30 becomes 15.
    ''' For example, ratio 0.5 gives 15, ratio 1 gives 30 and ratio 1.2 gives 15.
    ''' </summary>
    Public Sub DrawPlateDimensions(gr As Drawing.Graphics, Point As PointF, Text As String, width As Single, ratio As Single, theBrush As Brush)

        Dim ArrowHeight As Single ' Point + ArrowHeight => Place of the Text
        ArrowHeight = 30 * ratio
        If ArrowHeight > 30 Then
            ArrowHeight = 15
        End If

        Dim fontA As New Drawing.Font("Times New Roman", 8)
        Dim strSize As SizeF = gr.MeasureString(Text, fontA)

        Dim pen As Pen
        pen = New Pen(theBrush)
        gr.DrawRectangle(pen, New Drawing.Rectangle(New Drawing.Point(Point.X + 7, Point.Y - 2), New Drawing.Size(8, 4)))
        gr.DrawLine(pen, New Drawing.Point(Point.X + 12, Point.Y - 5), New Drawing.Point(Point.X + 10, Point.Y + 5))
        pen.Dispose()

        gr.DrawString(Text, fontA, theBrush, Point.X + ArrowHeight, Point.Y - strSize.Height / 2)

    End Sub

    ''' <summary>
    ''' Horizontal counterpart of DrawLegendaV. The text is centred on Center.Y and kept left or
    ''' right of a plate of the given width by a gap capped at 5.
    ''' </summary>
    Public Sub DrawLegendaH(gr As Drawing.Graphics, Center As PointF, Text As String, width As Single, ratio As Single, theBrush As Brush, TextOnLeft As Boolean)

        Dim ArrowHeight As Single = 10 * ratio
        If ArrowHeight > 5 Then
            ArrowHeight = 5
        End If

        Dim fontA As New Drawing.Font("Times New Roman", 8)
        Dim strSize As SizeF = gr.MeasureString(Text, fontA)

        Dim X As Single
        If TextOnLeft Then
            X = Center.X - ((width / 2 + ArrowHeight) + strSize.Width)
        Else
            X = Center.X + (width / 2 + ArrowHeight)
        End If

        gr.DrawString(Text, fontA, theBrush, X, Center.Y - strSize.Height / 2)

    End Sub

    ''' <summary>
    ''' Draws a vertical dimension line with arrow caps at both ends, offset from the edge by 4 *
    ''' ArrowHeight. ArrowHeight is 10 * ratio capped at 10, or 0 when ignoreB is set. It is divided
    ''' by m_Zoom, so under BeginSection's zoomed transform the offset stays fixed on screen. For
    ''' example, ratio 2 and zoom 2 give 10 / 2 = 5 units, an offset of 20 units, which is 40 px at
    ''' any zoom.
    ''' </summary>
    Public Sub DrawLegendaTotalH(gr As Drawing.Graphics, TopLeftCorner As PointF, BottomLeftCorner As PointF, text As String, ratio As Single, TextOnLeft As Boolean, ignoreB As Boolean)

        Dim ArrowHeight As Single = 10 * ratio

        If ArrowHeight > 10 Then
            ArrowHeight = 10
        End If

        If ignoreB Then
            ArrowHeight = 0
        End If

        ArrowHeight = ArrowHeight / m_Zoom

        Dim side As Double = 1
        ' side = 1 subtracts the offset, putting the line left of the edge. side = -1 puts it on
        ' the right.
        If Not TextOnLeft Then
            side = -1
        End If

        Dim startP = New PointF(TopLeftCorner.X - 4 * ArrowHeight * side, TopLeftCorner.Y)
        Dim endP = New PointF(BottomLeftCorner.X - 4 * ArrowHeight * side, BottomLeftCorner.Y)

        Dim ac As AdjustableArrowCap
        ac = New AdjustableArrowCap(3, 3, True)

        ac.BaseCap = LineCap.Round
        ac.BaseInset = 5

        Dim pen As Pen
        pen = New Pen(Brush_SectionDimensions)
        ' Dividing the pen width by the zoom keeps the line at its nominal screen width.
        pen.Width /= m_Zoom
        pen.CustomStartCap = ac
        pen.CustomEndCap = ac

        gr.SmoothingMode = SmoothingMode.HighQuality
        gr.DrawLine(pen, startP.X, startP.Y, endP.X, endP.Y)
        pen.Dispose()

        ' The text (B or H) will be drawn at its correct position with its actual size
        ' This size has to be fixed because when the Zoom factor is changed the size 
        ' of the text would change accordingly with Zoom factor changes
        Dim fontA As New Drawing.Font("Times New Roman", 8)
        ' The extra "a" widens the measurement by about one character. The wider value is used
        ' only when placing the text on the left.
        Dim strSize As SizeF = gr.MeasureString(text & "a", fontA)

        Dim XShift As Single
        If TextOnLeft Then
            ' On the left, the text ends about one character short of the line. On the right, it
            ' starts 5 px past the line. Both offsets are converted to zoomed units.
            XShift = startP.X - ArrowHeight - strSize.Width / m_Zoom + 5 / m_Zoom
        Else
            XShift = startP.X + ArrowHeight + 5 / m_Zoom
        End If
        ' Moves to the text position and undoes the zoom, so the 8 pt font keeps its screen size.
        ' The text is drawn at the local origin, then scale and translation are reversed in the
        ' opposite order.
        gr.TranslateTransform(XShift, (endP.Y + startP.Y) / 2 - strSize.Height / m_Zoom / 2)
        gr.ScaleTransform(1 / m_Zoom, 1 / m_Zoom)
        gr.DrawString(text, fontA, Brush_SectionDimensions, 0, 0)
        gr.ScaleTransform(m_Zoom, m_Zoom)
        gr.TranslateTransform(-XShift, -1 * ((endP.Y + startP.Y) / 2 - strSize.Height / m_Zoom / 2))
        ac.Dispose()
        fontA.Dispose()

    End Sub
    ''' <summary>
    ''' Horizontal dimension line between the two corners. It is below the section, or above it when
    ''' TextOnTop is set, at the same zoom-independent offset as DrawLegendaTotalH.
    ''' </summary>
    Public Sub DrawLegendaTotalB(gr As Drawing.Graphics, BottomLeftCorner As PointF, BottomRightCorner As PointF, text As String, ratio As Single, TextOnTop As Boolean, Optional ByVal IgnoreB As Boolean = False)

        ' Distance from Section
        Dim ArrowHeight As Single = 10 * ratio
        If ArrowHeight > 10 Then
            ArrowHeight = 10
        End If

        If IgnoreB Then
            ArrowHeight = 0
        End If


        Dim side As Double = 1
        If TextOnTop Then
            side = -1 ' true: value is displayed over the section
        End If

        ' Distance from Section is adjusted with Zoom value
        ArrowHeight = ArrowHeight / m_Zoom

        Dim startP = New PointF(BottomLeftCorner.X, BottomLeftCorner.Y + 4 * ArrowHeight * side)
        Dim endP = New PointF(BottomRightCorner.X, BottomRightCorner.Y + 4 * ArrowHeight * side)

        Dim ac As AdjustableArrowCap
        ac = New AdjustableArrowCap(3, 3, True)

        ac.BaseCap = LineCap.Round
        ac.BaseInset = 5

        Dim pen As Pen
        pen = New Pen(Brush_SectionDimensions)
        pen.Width /= m_Zoom
        pen.CustomStartCap = ac
        pen.CustomEndCap = ac

        gr.SmoothingMode = SmoothingMode.HighQuality
        gr.DrawLine(pen, startP.X, startP.Y, endP.X, endP.Y)
        pen.Dispose()

        ' The text (B or H) will be drawn at its correct position with its actual size
        ' This size has to be fixed because when the Zoom factor is changed the size 
        ' of the text would change accordingly with Zoom factor changes
        Dim fontA As New Drawing.Font("Times New Roman", 8)
        ' Measured without an extra character because the text is centred on the line.
        Dim strSize As SizeF = gr.MeasureString(text, fontA)

        Dim YShift As Single
        If TextOnTop Then
            ' Above the line, the text's bottom edge is 5 px over it. Below the line, the text
            ' starts only ArrowHeight under it.
            YShift = startP.Y - 5 / m_Zoom - strSize.Height / m_Zoom
        Else
            YShift = startP.Y + ArrowHeight
        End If

        ' Centres the text between the line's ends. The reverse translation uses the same
        ' expression, so the transform returns to its previous state.
        gr.TranslateTransform((endP.X + startP.X) / 2 - strSize.Width / m_Zoom / 2, YShift)
        gr.ScaleTransform(1 / m_Zoom, 1 / m_Zoom)
        gr.DrawString(text, fontA, Brush_SectionDimensions, 0, 0)
        gr.ScaleTransform(m_Zoom, m_Zoom)
        gr.TranslateTransform(-(endP.X + startP.X) / 2 + strSize.Width / m_Zoom / 2, -YShift)
        ac.Dispose()
        fontA.Dispose()

    End Sub

#End Region

    Private Sub Form1_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Runs only on the first activation, because m_Activated prevents a repeat when the user
        ' returns to the form. Changed is cleared afterwards, so it reflects only what happens
        ' from here on.
        If Not m_Activated Then
            Calculate()
            ShowProperties()
            m_Activated = True
            Changed = False

        End If

    End Sub

    Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Refresh invalidates the form and its child controls and repaints them at once, so the
        ' section is redrawn for the new size.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Shortens a path by replacing the folders after the first with "\...\", dropping one more
    ''' folder on each pass until the result fits or only the file name is left. For example,
    ''' "C:\a\bb\ccc\file.txt" with maxChar 18 passes through lengths 24, 22 and 19 and returns
    ''' "C:\...\file.txt" (15). The first pass drops nothing, so it is longer than the input. The
    ''' result always uses "\", and it can still exceed maxChar.
    ''' </summary>
    Private Function ParseFileName(file As String, maxChar As Integer) As String

        ' A path exactly maxChar long is not returned here; it goes through the loop.
        If file.Length < maxChar Then
            Return file
        End If

        Dim s() As String
        Dim EF As String = ""

        If file.Contains("\") Then
            s = file.Split("\")
        Else
            s = file.Split("/")
        End If

        Dim i As Integer
        Dim j As Integer

        i = 1

        Do
            EF = ""
            For j = UBound(s, 1) - 1 To i Step -1
                EF = s(j) & "\" & EF
            Next
            ' With no separator, s has a single element and UBound is 0, so i = 1 fails this test
            ' and the path is returned unchanged.
            If i <= UBound(s, 1) Then
                EF = s(0) & "\...\" & EF & s(UBound(s, 1))
            Else
                EF = file
            End If
            i += 1
        Loop While EF.Length > maxChar And i <= UBound(s, 1)

        Return EF

    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The handlers must be attached before any values are written, so later edits are
        ' normalised. Clearing Updating lets Redraw draw again.
        ValidateTextBoxs(Me)

        panelClassification20C.BringToFront()

        Updating = False

        Calculate()

        Changed = False

    End Sub

    Private Function ProfileTypeChanged() As Boolean
        ' True whenever profile.Type differs from lastTimeProfileType. This function does not
        ' update lastTimeProfileType.
        If profile.Type = lastTimeProfileType Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp

        If Not m_EnableZoom Then Exit Sub

        ' Releasing the left button ends a pan, and later moves no longer shift the view.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            m_Panning = False

        End If

    End Sub
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove

        If Not m_EnableZoom Then Exit Sub

        Dim pI As Point

        ' The offset is set from the drag start, not added to, and has the opposite sign. Dragging
        ' 30 px to the right sets m_Cx = -30, and BeginSection translates by w / 2 - m_Cx, so the
        ' drawing follows the cursor.
        If m_Panning Then
            m_Cx = -(e.X - m_PanningStartPoint.X)
            m_Cy = -(e.Y - m_PanningStartPoint.Y)
            PictureBox1.Refresh()

        End If


        pI = New Point

        pI.X = (PictureBox1.Width / 2 - e.X - m_Cx) / m_Zoom
        pI.Y = (PictureBox1.Height / 2 - e.Y - m_Cy) / m_Zoom

    End Sub

    Private Sub DrawIA()


    End Sub
    ''' <summary>
    ''' Each wheel notch halves or doubles the zoom while keeping the section point under the cursor
    ''' fixed. pI holds that point in section units, (W / 2 - e.X - m_Cx) / m_Zoom, and m_Cx is then
    ''' solved so the same expression with the new zoom still gives pI. For example, W = 400, e.X =
    ''' 300, m_Cx = 0 and zoom 1 give pI.X = -100. At zoom 2, m_Cx = 200 + 200 - 300 = 100, and
    ''' section x = 100 still maps to pixel 300.
    ''' </summary>
    Private Sub PictureBox1_MouseWheel(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseWheel

        If Not m_EnableZoom Then Exit Sub

        Dim pI As Point
        Dim r As Double
        Dim r2 As Double
        Dim sgn As Double

        pI = New Point
        pI.X = (PictureBox1.Width / 2 - e.X - m_Cx) / m_Zoom
        pI.Y = (PictureBox1.Height / 2 - e.Y - m_Cy) / m_Zoom

        r = m_Zoom
        If e.Delta < 0 Then
            m_Zoom = m_Zoom / 2
            sgn = -1
        Else
            m_Zoom = m_Zoom * 2
            sgn = -1
        End If

        Dim pI2 As Point
        pI2 = New Point

        r2 = PictureBox1.Width / 2
        r = pI.X

        pI2.X = (PictureBox1.Width / 2 - e.X - m_Cx) / m_Zoom
        pI2.Y = (PictureBox1.Height / 2 - e.Y - m_Cy) / m_Zoom

        m_Cx = (0 - pI.X) * m_Zoom + ((PictureBox1.Width) / 2) - e.X
        m_Cy = (0 - pI.Y) * m_Zoom + ((PictureBox1.Height) / 2) - e.Y

        PictureBox1.Refresh()

    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        ' Passes the picture box's own size, which every drawing routine uses to fit and centre
        ' the section.
        Redraw(e.Graphics, sender.width, sender.height)
    End Sub

    Public Sub Redraw(ByVal gr As Drawing.Graphics, w As Double, h As Double)

        Dim RoundedAngles As Boolean

        ' Nothing is drawn while Updating is set, and Form1_Load clears it.
        If Updating Then
            Exit Sub
        End If

        If profile.Fabrication = ProfileFabrication.Rolled Then
            RoundedAngles = False
        Else
            RoundedAngles = True
        End If

        ' m_Invalidate is set while drawing, so a Redraw that arrives during a draw returns at
        ' once.
        If Not m_Invalidate Then

            m_Invalidate = True

            gr.Clear(Drawing.Color.White)

            ' Each Draw routine ends with EndSection, which resets the transform, so the title and
            ' legend below are drawn in pixel coordinates. RHS and CHS receive tf for both wall
            ' thicknesses. A profile type not listed gets only the white background, title and
            ' legend.
            Select Case profile.Type
                Case ProfileType.I
                    DrawI(gr, w, h, profile.h, profile.b, profile.tw, profile.tf, profile.r, m_draw, RoundedAngles)
                Case ProfileType.IMono
                    DrawIMono(gr, w, h, profile.h, profile.b1, profile.b2, profile.tw, profile.t1, profile.t2, profile.r, m_draw, RoundedAngles)
                Case ProfileType.RHS
                    DrawRHS(gr, w, h, profile.h, profile.b, profile.tf, profile.tf, profile.r, m_draw, RoundedAngles)
                Case ProfileType.CHS
                    DrawCHS(gr, w, h, profile.h, profile.b, profile.tf, profile.tf, profile.r, m_draw, RoundedAngles)
            End Select

            DrawTitle(gr, w, h)
            DrawLegend(gr, w, h, m_FlagEffective)

            m_Invalidate = False

        End If

    End Sub

    Private Sub AddInfoLabel1()
        ' The overload without arguments adds half a row of space to separate groups of rows.
        m_AddInfoLabel1Y += m_AddInfoLabel1Spacing / 2
    End Sub
    ''' <summary>
    ''' If a TextBox called Name already exists, it only updates the text and returns, without
    ''' adding a row or moving m_AddInfoLabel1Y. Exit Sub ends the search there, so the "_cclbl"
    ''' caption is updated only if it comes before its TextBox in Controls. Otherwise AddInfoLabel
    ''' builds the row at x = 60, and the Y position moves down one spacing.
    ''' </summary>
    Private Sub AddInfoLabel1(Name As String, caption As String, txt As String, units As String, Optional DoFormat As Boolean = True)

        For Each C As Control In Me.panelProperties.Controls
            If TypeOf C Is TextBox Then
                If C.Name = Name Then
                    ' Text with a decimal separator or a dot is reformatted with g_Fmt through
                    ' CDbl. Other text is shown as given.
                    If (txt.Contains(DecimalSeparator) Or txt.Contains(".")) And DoFormat Then
                        C.Text = Format(CDbl(txt), g_Fmt)
                    Else
                        C.Text = txt
                    End If
                    Exit Sub
                End If
            ElseIf TypeOf C Is ccLabelUserControl.ccLabel Then
                If C.Name = Name & "_cclbl" Then
                    C.Text = caption
                End If
            End If
        Next

        AddInfoLabel(Me.panelProperties, Name, caption, txt, units, 60, m_AddInfoLabel1Y, DoFormat, True)
        m_AddInfoLabel1Y = m_AddInfoLabel1Y + m_AddInfoLabel1Spacing

    End Sub

    Private Sub AddInfoLabel2()

        ' Same half-row gap for the second column of rows.
        m_AddInfoLabel2Y += m_AddInfoLabel2Spacing / 2


    End Sub

    ''' <summary>
    ''' Sets up the drawing of a section hs x bs [mm]: the origin at the centre of the picture, moved by the panning
    ''' offset and scaled by the zoom. Returns the pixels per mm at zoom 1.
    ''' </summary>
    Private Function BeginSection(gr As Drawing.Graphics, w As Double, h As Double, hs As Double, bs As Double) As Single
        ' The translation comes before the scale, so the pan offset stays in screen pixels and
        ' does not grow with the zoom.
        gr.TranslateTransform(w / 2 - m_Cx, h / 2 - m_Cy)
        gr.ScaleTransform(m_Zoom, m_Zoom)
        m_FlagEffective = m_draw <> DrawSectionType.Gross
        ' The section is fitted to 60% of the width and 55% of the height, whichever is tighter.
        ' For example, w = 400, h = 300, bs = 200 and hs = 400 give min(1.2, 0.4125) = 0.4125 px
        ' per mm.
        Return Min(0.6 * w / bs, 0.55 * h / hs)
    End Function

    ''' <summary>
    ''' Dimension lines of a section drawn from BeginSection, then, back in the picture's own coordinates, the units and
    ''' the effective ratio.
    ''' </summary>
    Private Sub EndSection(gr As Drawing.Graphics, w As Double, h As Double, hs As Double, bs As Double, ratio As Single)
        If Option_ShowDimensions Then
            ' The height dimension goes on the left edge and the width dimension under the bottom
            ' edge, labelled with at most one decimal.
            DrawLegendaTotalH(gr, New PointF(-bs / 2 * ratio, -hs / 2 * ratio), New PointF(-bs / 2 * ratio, hs / 2 * ratio), Format(hs, "0.#"), ratio, True, False)
            DrawLegendaTotalB(gr, New PointF(-bs / 2 * ratio, hs / 2 * ratio), New PointF(bs / 2 * ratio, hs / 2 * ratio), Format(bs, "0.#"), ratio, False)
        End If
        ' Reset here, so units and ratio are placed in plain pixel coordinates, independent of pan
        ' and zoom.
        gr.ResetTransform()
        DrawUnits(gr, w, h)
        If m_FlagEffective Then DrawEffectiveRatio(gr, w, h)
    End Sub

    ''' <summary>
    ''' Fills the part of a plate that is not effective: a length [mm] starting at the distance start along the plate
    ''' from the point (x, y) [mm], in the direction (dx, dy); t is the plate's thickness.
    ''' </summary>
    Private Sub FillNonEffective(gr As Drawing.Graphics, ratio As Single, x As Double, y As Double, dx As Integer, dy As Integer, start As Double, length As Double, t As Double)
        ' A length of zero or less draws nothing, so a fully effective plate is left unshaded.
        ' Otherwise it walks start, then length, along (dx, dy), widens the strip by t / 2 across
        ' the plate and scales by ratio. Min and Abs let the direction be negative. For example,
        ' with b1 = 200 and s = -1 the strip starts at x = -100 and runs right to x = -83 for a
        ' length of 17.
        If length <= 0 Then Exit Sub
        Dim x1 = x + dx * start, y1 = y + dy * start
        Dim x2 = x1 + dx * length, y2 = y1 + dy * length
        If dx = 0 Then
            x1 -= t / 2 : x2 += t / 2
        Else
            y1 -= t / 2 : y2 += t / 2
        End If
        gr.FillRectangle(Brush_Effective, CSng(Min(x1, x2) * ratio), CSng(Min(y1, y2) * ratio), CSng(Abs(x2 - x1) * ratio), CSng(Abs(y2 - y1) * ratio))
    End Sub

    Private Sub DrawI(gr As Drawing.Graphics, w As Double, h As Double, hs As Double, bs As Double, tw As Double, tf As Double, r As Double, draw As DrawSectionType, RoundedAngles As Boolean)
        DrawIMono(gr, w, h, hs, bs, bs, tw, tf, tf, r, draw, RoundedAngles)
    End Sub

    ''' <summary>
    ''' An I section with a top flange b1 x t1 and a bottom flange b2 x t2 (the same for a doubly symmetric I). The
    ''' non-effective parts are the flange tips, (1 - ro) of the outstand, and the part of the web between be1 and be2.
    ''' </summary>
    Private Sub DrawIMono(gr As Drawing.Graphics, w As Double, h As Double, hs As Double, b1 As Double, b2 As Double, tw As Double, t1 As Double, t2 As Double, r As Double, draw As DrawSectionType, RoundedAngles As Boolean)
        Dim bs = Max(b1, b2)
        Dim ratio = BeginSection(gr, w, h, hs, bs)
        Dim path As New GraphicsPath
        ' Twelve-vertex outline, clockwise from the top-left flange tip. The corners are square,
        ' and r enters only the flat widths below.
        path.AddPolygon({New PointF(-b1 / 2 * ratio, -hs / 2 * ratio), New PointF(b1 / 2 * ratio, -hs / 2 * ratio), New PointF(b1 / 2 * ratio, (-hs / 2 + t1) * ratio),
                         New PointF(tw / 2 * ratio, (-hs / 2 + t1) * ratio), New PointF(tw / 2 * ratio, (hs / 2 - t2) * ratio), New PointF(b2 / 2 * ratio, (hs / 2 - t2) * ratio),
                         New PointF(b2 / 2 * ratio, hs / 2 * ratio), New PointF(-b2 / 2 * ratio, hs / 2 * ratio), New PointF(-b2 / 2 * ratio, (hs / 2 - t2) * ratio),
                         New PointF(-tw / 2 * ratio, (hs / 2 - t2) * ratio), New PointF(-tw / 2 * ratio, (-hs / 2 + t1) * ratio), New PointF(-b1 / 2 * ratio, (-hs / 2 + t1) * ratio)})
        gr.FillPath(Brush_GrossSection, path)
        gr.DrawPath(Pens.Black, path)

        ' Flat widths exclude half the web and the root radius. For example, b1 = 200, tw = 10 and
        ' r = 10 give c1 = 85. cw is the clear web depth between the root radii.
        Dim c1 = (b1 - tw) / 2 - r, c2 = (b2 - tw) / 2 - r, cw = hs - t1 - t2 - 2 * r
        With profile.Class4Properties
            Select Case draw
                Case DrawSectionType.N_Effective
                    ' The bottom flange uses its own ro when that is positive, and otherwise falls
                    ' back to the top flange's value.
                    Dim ro2 = IIf(.N_Flange2.ro > 0, .N_Flange2.ro, .N_Flange.ro)
                    For Each s In {-1, 1}
                        ' s = -1 starts at the left tip and runs right, and s = 1 starts at the
                        ' right tip and runs left. Each strip is (1 - ro) of the outstand,
                        ' measured from the tip. For example, ro = 0.8 and c1 = 85 give 17 mm.
                        FillNonEffective(gr, ratio, s * b1 / 2, -hs / 2 + t1 / 2, -s, 0, 0, (1 - .N_Flange.ro) * c1, t1)
                        FillNonEffective(gr, ratio, s * b2 / 2, hs / 2 - t2 / 2, -s, 0, 0, (1 - ro2) * c2, t2)
                    Next
                    ' The web strip starts at the top of the flat web, skips be1 and leaves be2 at
                    ' the bottom. For example, cw = 400, be1 = 120 and be2 = 180 shade 100 mm,
                    ' from y = -80 to 20.
                    FillNonEffective(gr, ratio, 0, -cw / 2, 0, 1, .N_Web.be1, cw - .N_Web.be1 - .N_Web.be2, tw)
                Case DrawSectionType.My_Effective
                    For Each s In {-1, 1}
                        FillNonEffective(gr, ratio, s * b1 / 2, -hs / 2 + t1 / 2, -s, 0, 0, (1 - .My_Flange.ro) * c1, t1)
                    Next
                    ' Only the top flange, at negative y, is shaded. The web strip length uses bc,
                    ' not cw.
                    FillNonEffective(gr, ratio, 0, -cw / 2, 0, 1, .My_Web.be1, .My_Web.bc - .My_Web.be1 - .My_Web.be2, tw)
                Case DrawSectionType.Mz_Effective
                    ' For Mz, only the left-hand tips of both flanges are shaded, running from the
                    ' tip toward the web.
                    FillNonEffective(gr, ratio, -b1 / 2, -hs / 2 + t1 / 2, 1, 0, 0, (1 - .Mz_Flange.ro) * c1, t1)
                    FillNonEffective(gr, ratio, -b2 / 2, hs / 2 - t2 / 2, 1, 0, 0, (1 - .Mz_Flange.ro) * c2, t2)
            End Select
        End With
        EndSection(gr, w, h, hs, bs, ratio)
    End Sub

    ''' <summary>
    ''' A rectangular hollow section hs x bs with side walls tw and top and bottom walls tf. The non-effective parts are
    ''' the middle of the compressed walls.
    ''' </summary>
    Private Sub DrawRHS(gr As Drawing.Graphics, w As Double, h As Double, hs As Double, bs As Double, tw As Double, tf As Double, r As Double, draw As DrawSectionType, RoundedAngles As Boolean)
        Dim ratio = BeginSection(gr, w, h, hs, bs)
        ' The outer radius is max(r, tf) in pixels when corners are rounded, and the inner radius
        ' is that value less tf, not below 0. For example, r = 5, tf = 8 and ratio 2 give 16 px
        ' outside and square inner corners.
        Dim ro As Single = IIf(RoundedAngles, Max(r, tf), 0) * ratio
        Dim path As New GraphicsPath
        AddRectangle(path, -bs / 2 * ratio, -hs / 2 * ratio, bs * ratio, hs * ratio, ro)
        AddRectangle(path, (-bs / 2 + tw) * ratio, (-hs / 2 + tf) * ratio, (bs - 2 * tw) * ratio, (hs - 2 * tf) * ratio, Max(0, ro - tf * ratio))
        ' Both rectangles are figures in one path, and the path's default alternate fill leaves
        ' the inner one empty, giving a hollow wall.
        gr.FillPath(Brush_GrossSection, path)
        gr.DrawPath(Pens.Black, path)

        Dim cf = bs - 2 * tw - 2 * r, cw = hs - 2 * tf - 2 * r
        With profile.Class4Properties
            Select Case draw
                Case DrawSectionType.N_Effective
                    For Each s In {-1, 1}
                        ' The flange strip is centred on the flat width: it starts ro * cf / 2
                        ' from the left end and is (1 - ro) * cf long. For example, cf = 100 and
                        ' ro = 0.6 shade 40 mm, leaving 30 mm at each end.
                        FillNonEffective(gr, ratio, -cf / 2, s * (hs - tf) / 2, 1, 0, .N_Flange.ro * cf / 2, (1 - .N_Flange.ro) * cf, tf)
                        FillNonEffective(gr, ratio, s * (bs - tw) / 2, -cw / 2, 0, 1, .N_Web.be1, cw - .N_Web.be1 - .N_Web.be2, tw)
                    Next
                Case DrawSectionType.My_Effective
                    ' For My, only the top wall is shaded, and both webs use bc with be1 and be2.
                    FillNonEffective(gr, ratio, -cf / 2, -(hs - tf) / 2, 1, 0, .My_Flange.ro * cf / 2, (1 - .My_Flange.ro) * cf, tf)
                    For Each s In {-1, 1}
                        FillNonEffective(gr, ratio, s * (bs - tw) / 2, -cw / 2, 0, 1, .My_Web.be1, .My_Web.bc - .My_Web.be1 - .My_Web.be2, tw)
                    Next
                Case DrawSectionType.Mz_Effective
                    ' For Mz, the left wall takes the flange rule along cw, and the top and bottom
                    ' walls take the web rule along cf.
                    FillNonEffective(gr, ratio, -(bs - tw) / 2, -cw / 2, 0, 1, .Mz_Flange.ro * cw / 2, (1 - .Mz_Flange.ro) * cw, tw)
                    For Each s In {-1, 1}
                        FillNonEffective(gr, ratio, -cf / 2, s * (hs - tf) / 2, 1, 0, .Mz_Web.be1, .Mz_Web.bc - .Mz_Web.be1 - .Mz_Web.be2, tf)
                    Next
            End Select
        End With
        EndSection(gr, w, h, hs, bs, ratio)
    End Sub

    Private Sub AddRectangle(path As GraphicsPath, x As Single, y As Single, width As Single, height As Single, radius As Single)
        If radius <= 0 Then
            path.AddRectangle(New RectangleF(x, y, width, height))
            Exit Sub
        End If
        ' StartFigure keeps this outline separate from any earlier figure. The four quarter arcs
        ' run clockwise from the top-left, and the path joins each arc to the next with a straight
        ' side.
        path.StartFigure()
        path.AddArc(x, y, 2 * radius, 2 * radius, 180, 90)
        path.AddArc(x + width - 2 * radius, y, 2 * radius, 2 * radius, 270, 90)
        path.AddArc(x + width - 2 * radius, y + height - 2 * radius, 2 * radius, 2 * radius, 0, 90)
        path.AddArc(x, y + height - 2 * radius, 2 * radius, 2 * radius, 90, 90)
        path.CloseFigure()
    End Sub

    ''' <summary>
    ''' A circular hollow section of diameter hs and wall tw. The resistance of a class 4 CHS is not found from
    ''' effective widths, so only the gross section is drawn.
    ''' </summary>
    Private Sub DrawCHS(gr As Drawing.Graphics, w As Double, h As Double, hs As Double, bs As Double, tw As Double, tf As Double, r As Double, draw As DrawSectionType, RoundedAngles As Boolean)
        Dim ratio = BeginSection(gr, w, h, hs, hs)
        ' Clears the flag that BeginSection set, so EndSection skips the ratio text and Redraw's
        ' legend skips the swatch.
        m_FlagEffective = False
        Dim path As New GraphicsPath
        path.AddEllipse(CSng(-hs / 2 * ratio), CSng(-hs / 2 * ratio), CSng(hs * ratio), CSng(hs * ratio))
        ' The inner circle is a second figure, so the default alternate fill draws a ring of
        ' thickness tw. The dimension lines show the diameter both as height and as width.
        path.AddEllipse(CSng((-hs / 2 + tw) * ratio), CSng((-hs / 2 + tw) * ratio), CSng((hs - 2 * tw) * ratio), CSng((hs - 2 * tw) * ratio))
        gr.FillPath(Brush_GrossSection, path)
        gr.DrawPath(Pens.Black, path)
        EndSection(gr, w, h, hs, hs, ratio)
    End Sub

End Class
