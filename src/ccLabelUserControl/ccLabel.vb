' Renders the control's Text as a small XML markup language. The text is wrapped in a root
' element, parsed into an XmlDocument and walked node by node: element tags change colour, font,
' size or centring, and text nodes are drawn word by word with TextRenderer. Painting and each
' change to Text both go through RedrawContents, which also resizes the control to fit what it
' drew. LoadXmlDocument tries to repair markup that fails to parse by escaping one character and
' retrying. RTFText translates the same tags into RTF control words, and DimensionData exposes
' Location and Size as one expandable designer property.
Namespace ccLabelUserControl
''' <summary>
''' ExpandableObjectConverter lets the property grid show Location and MySize as nested
''' sub-properties under a single entry.
''' </summary>
<System.ComponentModel.TypeConverter(GetType(System.ComponentModel.ExpandableObjectConverter))> _
Public Class DimensionData
    ''' <summary>
    ''' DimensionData keeps no values of its own, so every get and set goes straight through to this
    ''' control.
    ''' </summary>
    Private owner As Control
    ''' <summary>
    ''' Friend, so only code in this assembly creates instances, as ccLabel.Dimensions does.
    ''' </summary>
    Friend Sub New(ByVal owner As Control)
        Me.owner = owner
    End Sub

    Public Property Location() As Point
        Get
            Return owner.Location
        End Get
        Set(ByVal value As Point)
            owner.Location = value
        End Set
    End Property

    Public Property MySize() As Size
        Get
            Return owner.Size
        End Get
        Set(ByVal value As Size)
            owner.Size = value
        End Set
    End Property
End Class

Public Class ccLabel

    ''' <summary>
    ''' Content visibility makes the designer serialize the sub-properties instead of the
    ''' DimensionData object; returning a new wrapper on each get is harmless because its only state
    ''' is the owner reference.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property Dimensions() As DimensionData
        Get
            Return New DimensionData(Me)
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Holds the raw markup in place of the base Control.Text storage; RedrawContents and RTFText
    ''' both read it.
    ''' </summary>
    Private m_Text As String = ""
    <System.ComponentModel.Browsable(True), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
     Overrides Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            ' Setting the same value returns early, skipping both the repaint and the immediate
            ' redraw.
            If Value = m_Text Then Return

            m_Text = Value
            ' Refresh repaints through the Paint handler, and the direct RedrawContents call below
            ' also recomputes Height (and Width under AutoSize) before the setter returns.
            Me.Refresh()
            Using g As Graphics = Me.CreateGraphics
                RedrawContents(g)
            End Using
        End Set
    End Property

    ''' <summary>
    ''' RedrawContents reads this flag: when True the control is resized to its text width, when
    ''' False words wrap at the current Width.
    ''' </summary>
    Private m_AutoSize As Boolean
    <System.ComponentModel.Browsable(True), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
     Overrides Property AutoSize() As Boolean
        Get
            Return m_AutoSize
        End Get
        Set(ByVal Value As Boolean)
            If Value = m_AutoSize Then Return

            m_AutoSize = Value
            Me.Refresh()
            Me.Refresh()
        End Set
    End Property
    Public Enum TextAlignOptions
        Left
        Middle
        Right
    End Enum

    Private m_TextAlign As TextAlignOptions
    <System.ComponentModel.Browsable(True), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
     Property TextAlign() As TextAlignOptions
        Get
            Return m_TextAlign
        End Get
        Set(ByVal Value As TextAlignOptions)
            m_TextAlign = Value
        End Set
    End Property

    ''' <summary>
    ''' Tags become RTF control words by plain string replacement, without parsing. &lt;sym&gt; and
    ''' &lt;s&gt; switch to font table entry 1 and back to 0. &lt;sub&gt; lowers the baseline 3
    ''' half-points at size 15 half-points (7.5 pt), and its closing tag restores the baseline at 18
    ''' half-points (9 pt). &lt;b&gt; opens a bold group that &lt;/b&gt; closes.
    ''' </summary>
    Public ReadOnly Property RTFText() As String
        Get
            Dim txt As String = m_Text
            txt = Replace(txt, "<sym>", "\f1 ")
            txt = Replace(txt, "</sym>", "\f0")

            txt = Replace(txt, "<s>", "\f1 ")
            txt = Replace(txt, "</s>", "\f0")

            txt = Replace(txt, "<sub>", "\dn3\fs15 ")
            txt = Replace(txt, "</sub>", "\up0\fs18 ")

            txt = Replace(txt, "<b>", "{\b ")
            txt = Replace(txt, "</b>", "}")

            ' Entities are decoded after the tag replacements, so an escaped &lt;b&gt; ends up as
            ' literal text instead of becoming a bold group.
            txt = Replace(txt, vbCrLf, "\line ")
            txt = Replace(txt, "&lt;", "<")
            txt = Replace(txt, "&gt;", ">")
            ' The forms without a semicolon run after the full forms; in the other order "&lt;"
            ' would become "<;".
            txt = Replace(txt, "&lt", "<")
            txt = Replace(txt, "&gt", ">")
            ' ≠ becomes an RTF SYMBOL field that draws a character from the Symbol font.
            txt = Replace(txt, "≠", "{\field{\*\fldinst SYMBOL 185 \\f ""Symbol"" \\s 12}}")
            Return txt
        End Get
    End Property

    ''' <summary>
    ''' On the first call (LineNumber -1) it tries LoadXml and, on an XmlException, calls itself
    ''' with the error's line, position and message. The repair branch escapes one character per
    ''' line and then calls itself with defaults, so each further XmlException starts another repair
    ''' pass.
    ''' </summary>
    Private Sub LoadXmlDocument(ByVal doc As System.Xml.XmlDocument, ByVal xmlString As String, Optional ByVal LineNumber As Integer = -1, Optional ByVal LinePosition As Integer = -1, Optional ByVal msg As String = "")
        If LineNumber = -1 Then
            Try
                doc.LoadXml(xmlString)
            Catch ex As System.Xml.XmlException
                LoadXmlDocument(doc, xmlString, ex.LineNumber, ex.LinePosition, ex.Message)
            End Try
        Else
            Dim s() As String = xmlString.Split(System.Environment.NewLine)
            Dim a(1) As String
            xmlString = ""
            For i As Integer = 1 To s.Length
                Dim parts() As String = msg.Split(".")
                For j As Integer = 0 To UBound(parts) - 1
                    If parts(j).Contains("position") Then
                        Dim line() As String = Replace(parts(j).ToLower, " line ", "").Replace(" position ", "").Split(",")
                        a(0) = Mid(s(line(0) - 1), line(1))
                        a(0) = a(0)
                    End If
                Next
                ' A message mentioning "<" is treated as a stray less-than to escape as &lt;; any
                ' other error is taken to be a bare ampersand, escaped as &amp;.
                If msg.Contains("<") Then
                    a(0) = "<"
                    a(1) = "&lt;"
                Else
                    a(0) = "&"
                    a(1) = "&amp;"
                End If
                ' Only the text before the reported column is searched, and LastIndexOf picks the
                ' candidate nearest that column; with LinePosition 10 the first 9 characters are
                ' searched.
                Dim pos As Integer = Mid(s(i - 1), 1, LinePosition - 1).LastIndexOf(a(0))
                ' If no ampersand precedes the error, the nearest "<" is escaped instead.
                If pos = -1 And a(0) = "&" Then
                    a(0) = "<"
                    a(1) = "&lt;"
                    pos = Mid(s(i - 1), 1, LinePosition - 1).LastIndexOf(a(0))
                End If

                ' Mid is 1-based while LastIndexOf is 0-based, so this replaces exactly the
                ' character at index pos: for "a&b" with pos 1, Mid gives "a" and "b", and the
                ' line becomes "a&amp;b".
                s(i - 1) = Mid(s(i - 1), 1, pos) & a(1) & Mid(s(i - 1), pos + 2)
                ' Lines are rejoined with NewLine, and the empty check keeps a separator from
                ' being placed before the first line.
                If xmlString = "" Then
                    xmlString = s(i - 1)
                Else
                    xmlString &= System.Environment.NewLine & s(i - 1)
                End If
            Next
            LoadXmlDocument(doc, xmlString)

        End If
    End Sub

    ''' <summary>
    ''' Clears to BackColor, then walks the parsed nodes while tracking the x position (LinePos),
    ''' the y position (space), the working font, the colour and the centring flag. Afterwards it
    ''' sets Height, and under AutoSize also Width and MinimumSize.
    ''' </summary>
    Public Sub RedrawContents(ByVal e As System.Drawing.Graphics)
        Dim LinePos As Integer
        Dim MaxHeight As Integer
        Dim MaxWidth As Integer

        Dim LeftAlignFormat As StringFormat = StringFormat.GenericTypographic
        LeftAlignFormat.FormatFlags = StringFormatFlags.NoWrap

        Dim WordText As String
        With LeftAlignFormat
            .FormatFlags = .FormatFlags Or &H4 Or &H800
        End With

        Dim doc As New Xml.XmlDocument


        Try

            ' Each CRLF becomes a <br></br> element so line breaks reach the "br" case. The <text>
            ' root lets text mixing several top-level tags parse as one document.
            LoadXmlDocument(doc, "<text>" & Replace(m_Text, vbCrLf, "<br></br>") & "</text>")
        Catch ex As Exception
            ' If repair still fails, a fixed document is drawn instead, so the control shows
            ' XML_error rather than throwing out of Paint.
            LoadXmlDocument(doc, "<err>XML_error</err>")
        End Try


        Dim space As Single
        e.Clear(Me.BackColor)

        e.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixel


        ' A private copy of the font, so the tag cases can dispose and replace it without touching
        ' the control's Font; only name and size are copied, so drawing starts in the regular
        ' style.
        Dim currFont As New Font(Me.Font.Name, Me.Font.Size)
        Dim textSize, _CharSize As Size
        ' The height of "O" in the base font is the line advance used when a word wraps.
        _CharSize = TextRenderer.MeasureText("O", currFont)

        space = 0
        Const LineSpacing As Single = 2

        Dim currForeColor As Color = Me.ForeColor
        Dim centerFlag As Boolean = False
        With New Xml.XmlNodeReader(doc)

            Do While .Read
                Select Case .NodeType
                    Case Xml.XmlNodeType.Text
                        Dim flagFirstWord As Boolean = True
                        Dim IsMultipleLines As Boolean
                        ' Text nodes are split on single spaces, and every word after the first
                        ' gets its space back, so each measured width includes the gap and
                        ' wrapping is decided per word.
                        For Each StringWord As String In .Value.Split(" ")


                            WordText = StringWord
                            IsMultipleLines = False
                            If flagFirstWord = False Then
                                WordText = " " & WordText
                            Else
                                If WordText = vbCrLf Then
                                    WordText = WordText
                                End If
                                flagFirstWord = False
                            End If
                            ' NoPadding with a zero proposed size measures just the glyph run, so
                            ' LinePos advances by exactly the drawn width.
                            Dim SASW As Size = TextRenderer.MeasureText(e, WordText, currFont, New Size(0, 0), TextFormatFlags.NoPadding)

                            If m_AutoSize = False Then          ' cut second word in line as fit in width

                                ' A word wraps only if it would overrun the right edge but fits on
                                ' a line by itself. With Width 100, LinePos 80 and a 30-wide word,
                                ' 110 > 100, so it moves down one line to x 0, or to x 35 when
                                ' centred; a word wider than the control is drawn in place.
                                If LinePos + SASW.Width > Me.Width And SASW.Width < Me.Width Then
                                    If centerFlag = False Then
                                        LinePos = 0
                                    Else
                                        LinePos = (Me.Width - SASW.Width) / 2
                                    End If
                                    space = space + _CharSize.Height
                                Else
                                    If SASW.Width > Me.Width Then
                                    End If
                                End If
                            End If

                            If IsMultipleLines = False Then
                                TextRenderer.DrawText(e, WordText, currFont, New Point(LinePos, space), currForeColor)
                                LinePos += SASW.Width
                                SASW.Height = SASW.Height + (space + LineSpacing)
                                ' MaxHeight tracks the lowest bottom edge seen, which is word
                                ' height plus y plus LineSpacing: a 15-high word at y 20 gives 37.
                                MaxHeight = Math.Max(SASW.Height, MaxHeight)
                            Else
                                For Each _char As Char In WordText
                                    Dim sa As Size = TextRenderer.MeasureText(e, _char, currFont, New Size(0, 0), TextFormatFlags.NoPadding)
                                    If LinePos + sa.Width > Me.Width And sa.Width < Me.Width Then
                                        LinePos = 200
                                        space = space + _CharSize.Height
                                    End If
                                    TextRenderer.DrawText(e, _char, currFont, New Point(LinePos, space), currForeColor)
                                    LinePos += sa.Width
                                    sa.Height = sa.Height + (space + LineSpacing)
                                    MaxHeight = Math.Max(sa.Height, MaxHeight)
                                Next
                            End If

                        Next


                    ' Opening and closing tags share one case, and each branch tests NodeType to
                    ' tell them apart; tags not listed here, such as text and err, change nothing.
                    Case Xml.XmlNodeType.Element, Xml.XmlNodeType.EndElement
                        Select Case .Name.ToLower
                            Case "center"
                                If .NodeType = Xml.XmlNodeType.Element Then
                                    ' centerFlag only decides where wrapped lines restart; the x
                                    ' position of the current line is unchanged.
                                    centerFlag = True
                                Else
                                    centerFlag = False
                                End If
                            Case "red", "green"
                                If .NodeType = Xml.XmlNodeType.Element Then
                                    If .Name.ToLower = "red" Then currForeColor = Color.Red
                                    If .Name.ToLower = "green" Then currForeColor = Color.Green
                                Else
                                    ' Colours don't nest: any closing red or green tag returns to
                                    ' the control's ForeColor.
                                    currForeColor = Me.ForeColor
                                End If
                            Case "s", "sym"
                                If .NodeType = Xml.XmlNodeType.Element Then
                                    ReplaceCurrFont(currFont, New Font("symbol", currFont.Size))
                                Else
                                    ReplaceCurrFont(currFont, New Font(Me.Font.Name, currFont.Size))
                                End If
                            Case "sub"
                                If .NodeType = Xml.XmlNodeType.Element Then
                                    ' Subscript shrinks the font to 80% and moves y down by half
                                    ' the base size; the closing tag undoes both. With Font.Size
                                    ' 10 the text is 8 pt and 5 units lower.
                                    ReplaceCurrFont(currFont, New Font(currFont.Name, currFont.Size * 0.8!, currFont.Style))
                                    textSize = TextRenderer.MeasureText(e, "O", currFont)
                                    space = space + Me.Font.Size / 2!
                                Else
                                    space = space - Me.Font.Size / 2!
                                    ReplaceCurrFont(currFont, New Font(currFont.Name, Me.Font.Size, currFont.Style))
                                End If
                            Case "sup"
                                If .NodeType = Xml.XmlNodeType.Element Then
                                    ' Superscript shrinks to 70% of the current size but leaves y
                                    ' unchanged.
                                    ReplaceCurrFont(currFont, New Font(currFont.Name, currFont.Size * 0.7!, currFont.Style))
                                Else
                                    ReplaceCurrFont(currFont, New Font(currFont.Name, Me.Font.Size, currFont.Style))
                                End If
                            Case "b"
                                If .NodeType = Xml.XmlNodeType.Element Then
                                    ' Bold is added only when the style is exactly Regular or
                                    ' Italic, and the closing tag resets to Regular, which drops
                                    ' italic as well.
                                    If currFont.Style = FontStyle.Regular Then
                                        ReplaceCurrFont(currFont, New Font(currFont.Name, currFont.Size, FontStyle.Bold))
                                    ElseIf currFont.Style = FontStyle.Italic Then
                                        ReplaceCurrFont(currFont, New Font(currFont.Name, currFont.Size, FontStyle.Bold Or FontStyle.Italic))
                                    End If
                                Else
                                    ReplaceCurrFont(currFont, New Font(currFont.Name, currFont.Size, FontStyle.Regular))
                                End If
                            Case "i"
                                If .NodeType = Xml.XmlNodeType.Element Then
                                    ReplaceCurrFont(currFont, New Font(currFont.Name, currFont.Size, FontStyle.Italic))
                                Else
                                    ReplaceCurrFont(currFont, New Font(currFont.Name, currFont.Size, FontStyle.Regular))
                                End If

                            ' Only the opening tag acts, so the <br></br> pair gives one break: y
                            ' advances by the measured height of "O" in the current font, the
                            ' finished line's width goes into MaxWidth, and x returns to 0.
                            Case "br"
                                If .NodeType = Xml.XmlNodeType.Element Then

                                    Dim _size As SizeF = e.MeasureString("O", currFont)
                                    textSize = _size.ToSize
                                    space += textSize.Height
                                    MaxWidth = Math.Max(LinePos, MaxWidth)
                                    LinePos = 0
                                End If
                        End Select
                End Select
            Loop
        End With
        ' Disposes whichever font ReplaceCurrFont installed last.
        currFont.Dispose()
        ' Width comes from the end of the longest line: 120 gives Width 126 and a minimum
        ' width of 123. Height always follows the laid-out text.
        MaxWidth = Math.Max(LinePos, MaxWidth)
        If m_AutoSize = True Then
            Me.Width = MaxWidth + 6
            Me.MinimumSize = New Size(MaxWidth + 3, MaxHeight)
            Me.Height = MaxHeight
        Else
            ' Without AutoSize only Height follows the text; Width stays as set, because wrapping
            ' depends on it.
            Me.Height = MaxHeight
        End If
    End Sub


    ''' <summary>
    ''' The ByRef variable is switched before the old font is disposed, so the caller never holds a
    ''' disposed font. Callers build newFont from target's properties before the call, while the old
    ''' font is still alive.
    ''' </summary>
    Private Sub ReplaceCurrFont(ByRef target As Font, ByVal newFont As Font)
        Dim oldFont As Font = target
        target = newFont
        If oldFont IsNot Nothing Then oldFont.Dispose()
    End Sub

    Private Sub ccLabel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub ccLabel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ccLabel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Because RedrawContents sets Width and Height, a paint can itself resize the control.
        RedrawContents(e.Graphics)
    End Sub


    Private Sub ccLabel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize


    End Sub
End Class
End Namespace
