' Draws the results of the fire calculation as line charts on one form and lets the user switch
' among them from the Edit menu. Each time the form becomes visible, it rebuilds a temperature
' chart from the shared results: compartment or flame, plus steel unless opção7_1 or opção8_1 is
' set. It also rebuilds the Edit menu, adding flame length, RHR, area and diameter plots when
' Curvas.Option6 is checked. Every plot reads a two-dimensional array whose row 0 holds series
' names and whose column pairs hold x and y values, adds one series per pair, then calls
' FormatarGrafico, which styles the chart and picks axis steps through AjustarEixo. The per-flame
' plots work on the fire held in _FogoLocalizado.fl_CurSeparated, which the menu handlers set
' before plotting.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Gráfico

    ''' <summary>
    ''' Returns to the temperature-curve form, clearing cached results first so they are computed
    ''' again from whatever the user changes there.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        showGraph = False
        If calctempo Then tempo_critico = Nothing ' quando voltar para o formulário da curva da temperatura, o tempo crítico tem que ser recalculado.
        If calctemp Then CTemperature = Nothing
        _Curvas.TmaxAço = Nothing ' It must be recalculated
        _Curvas.TmaxComp = Nothing 'It must be recalculated
        Me.Visible = False
        Curvas.BringToFront()
        Curvas.Show()
    End Sub

    ''' <summary>
    ''' Restart asks for confirmation through the modal Dialog4. Only after a Yes does reiniciarTUDO
    ''' run and the initial menu take over. This form is hidden rather than closed, since a user
    ''' close would be cancelled in Form1_FormClosing.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim boxresult As DialogResult = Dialog4.ShowDialog
        ' Only Yes restarts; closing the dialog keeps the data.
        If boxresult <> Windows.Forms.DialogResult.Yes Then
        Else
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Visible = False
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub


    ''' <summary>
    ''' Sets vaiSair around the Hide/Show pair so Gráfico_VisibleChanged returns early on the Show,
    ''' leaving whatever chart was on screen instead of redrawing the temperature chart. ShowDialog
    ''' is modal, so the form is shown again only after About closes.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        vaiSair = True
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.BringToFront()
        Me.Focus()
        vaiSair = False
    End Sub

    ''' <summary>
    ''' Plots the compartment (or flame) temperature alone. The array from graph_Compartimento is
    ''' read as row 0 = series names, rows 1 to the upper bound = points, and columns in pairs (x in
    ''' the even column, y in the next). For example, upper bounds (50, 3) give two series of 50
    ''' points each, from columns 0/1 and 2/3.
    ''' </summary>
    Private Sub Compartimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        'menu: Edit quando modulo = Graph
        AxMSChart1.ChartAreas(0).AxisY.Title = T.T("Temperature [ºC]")


        Dim ArrTemp As Object = graph_Compartimento()
        Dim NomeSeries As String
        Dim MaxX, x, nmax As Double

        AxMSChart1.Series.Clear()

        ' These Y-axis step settings are provisional: FormatarGrafico later overwrites
        ' AxisY.Interval, MajorGrid.Interval and Maximum whenever one of its steps fits the data.
        AxMSChart1.ChartAreas(0).AxisY.IntervalAutoMode = IntervalAutoMode.VariableCount
        AxMSChart1.ChartAreas(0).AxisY.MinorTickMark.Interval = 10
        AxMSChart1.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
        AxMSChart1.ChartAreas(0).AxisY.MinorGrid.Interval = 10


        Dim maxY As Double = 0
        MaxX = 0

        For indexSeries As Integer = 0 To ArrTemp.GetUpperBound(1) Step 2

            NomeSeries = CStr(ArrTemp(0, indexSeries))

            ' Series.Add throws when a series with that name already exists. The old one is then
            ' removed and a new empty one added, so a repeated name keeps only the data of the
            ' last column pair carrying it.
            Try
                AxMSChart1.Series.Add(NomeSeries)
            Catch ex As Exception
                AxMSChart1.Series.Remove(AxMSChart1.Series(NomeSeries))
                AxMSChart1.Series.Add(NomeSeries)
            End Try


            For index As Integer = 1 To ArrTemp.getupperbound(0)
                x = CType(ArrTemp(index, indexSeries), Double)
                nmax = CType(ArrTemp(index, indexSeries + 1), Double)
                maxY = Math.Max(maxY, nmax)
                MaxX = Math.Max(MaxX, x)
                AxMSChart1.Series.Item(NomeSeries).Points.AddXY(ArrTemp(index, indexSeries), ArrTemp(index, indexSeries + 1))
            Next

        Next
        ' FormatarGrafico must run after all points are added, because it reads every point to
        ' size the axes and colors series by their position.
        FormatarGrafico()


        ' The label says Flame when the fire is localized and Compartment otherwise; both forms
        ' show TmaxComp and tempoMaxComp.
        If Not Navigation.HasLocalizedFire Then
            Label1.Text = T.T("[Maximum temperature] Compartment: ") + FormatarNum(TmaxComp, 1) + " ºC"
        Else
            Label1.Text = T.T("[Maximum temperature] Flame: ") + FormatarNum(TmaxComp, 1) + " ºC"
        End If
        Label1.Text += T.T(" at ") + FormatarNum(tempoMaxComp, 2) + " min"

    End Sub

    ''' <summary>
    ''' Plots compartment (or flame) and steel temperatures together from graph_CompartimentoAço,
    ''' using the same row and column layout as Compartimento_Click. The label adds the steel
    ''' maximum TmaxAço, rounded to whole degrees, and the time it occurs.
    ''' </summary>
    Private Sub CompartimentoAço_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        'menu: Edit quando modulo = Graph

        Dim ArrTemp As Object = graph_CompartimentoAço()
        Dim TmaxFinal As Double
        Dim NomeSeries As String

        AxMSChart1.Series.Clear()
        AxMSChart1.ChartAreas(0).AxisY.Title = T.T("Temperature [ºC]")

        For indexSeries As Integer = 0 To ArrTemp.GetUpperBound(1) Step 2
            NomeSeries = CStr(ArrTemp(0, indexSeries))

            Try
                AxMSChart1.Series.Add(NomeSeries)
            Catch ex As Exception
                AxMSChart1.Series.Remove(AxMSChart1.Series(NomeSeries))
                AxMSChart1.Series.Add(NomeSeries)
            End Try
            For index As Integer = 1 To ArrTemp.getupperbound(0)
                AxMSChart1.Series.Item(NomeSeries).Points.AddXY(ArrTemp(index, indexSeries), ArrTemp(index, indexSeries + 1))
            Next
        Next
        ' The Y maximum is the higher of TmaxComp and CTemperature, rounded to the nearest
        ' hundred, plus 100. Math.Round rounds halves to even, so 847 gives 900, 860 gives 1000
        ' and 850 gives 900. The grid interval is a hundredth of that, and FormatarGrafico
        ' overwrites both when one of its steps fits.
        TmaxFinal = Math.Max(TmaxComp, CTemperature)
        AxMSChart1.ChartAreas(0).AxisY.Maximum = Math.Round(TmaxFinal / 100, 0) * 100 + 100
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = AxMSChart1.ChartAreas(0).AxisY.Maximum / 100

        FormatarGrafico()

        If Not Navigation.HasLocalizedFire Then
            Label1.Text = T.T("[Maximum temperature] Compartment: ") + FormatarNum(TmaxComp, 1) + " ºC"
        Else
            Label1.Text = T.T("[Maximum temperature] Flame: ") + FormatarNum(TmaxComp, 1) + " ºC"
        End If
        Label1.Text += T.T(" at ") + CStr(Math.Round(tempoMaxComp, 2)) + " min"
        Label1.Text += T.T(" / Steel: ") + CStr(Math.Round(TmaxAço)) + " ºC"
        Label1.Text += T.T(" at ") + CStr(Math.Round(tempoMaxAço, 2)) + " min"

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled except on shutdown, a task-manager close or application exit. A user
        ' close goes through ExitAll, and any other reason just shows it again.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.BringToFront()
            Me.Focus()
            ExitAll()
        ElseIf e.CloseReason = CloseReason.ApplicationExitCall Then
            Exit Sub
        Else
            Me.Show()
            Me.BringToFront()
            Me.Focus()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Applies the common look to whatever series are on the chart, then sizes both axes from the
    ''' data. Callers must add all their series first, because colors are given by position and the
    ''' maxima come from every point present.
    ''' </summary>
    Public Sub FormatarGrafico()
        'Todos os gráficos
        AxMSChart1.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        AxMSChart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.LightGray
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray

        AxMSChart1.ChartAreas(0).BorderWidth = 1
        AxMSChart1.ChartAreas(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        AxMSChart1.ChartAreas(0).BorderColor = Color.Black
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray
        ' Copies AxisY.Interval into the grid interval so the grid lines follow the labels. The
        ' AjustarEixo chain below replaces both when a step fits.
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = AxMSChart1.ChartAreas(0).AxisY.Interval
        AxMSChart1.ChartAreas(0).AxisX.Minimum = 0

        AxMSChart1.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Times New Roman", 10)
        AxMSChart1.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Times New Roman", 10)


        AxMSChart1.Legends(0).TextWrapThreshold = 25
        AxMSChart1.Legends(0).MaximumAutoSize = 50
        AxMSChart1.Legends(0).Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

        AxMSChart1.Legends(0).Alignment = StringAlignment.Center
        AxMSChart1.ChartAreas(0).AxisX.Title = "Time [min]"


        Dim maxY, MaxX As Double
        Dim Ser As Series, i As Integer = 0
        ' The first fourteen series get fixed colors in order; a fifteenth or later series keeps
        ' the color it already had. Every series is drawn as a line two pixels wide without
        ' markers.
        For Each Ser In AxMSChart1.Series
            If i = 0 Then Ser.Color = Color.FromArgb(0, 192, 0)
            If i = 1 Then Ser.Color = Color.FromArgb(192, 0, 0)
            If i = 2 Then Ser.Color = Color.FromArgb(0, 0, 192)
            If i = 3 Then Ser.Color = Color.FromArgb(192, 192, 0)
            If i = 4 Then Ser.Color = Color.FromArgb(0, 192, 192)
            If i = 5 Then Ser.Color = Color.FromArgb(192, 0, 192)
            If i = 6 Then Ser.Color = Color.FromArgb(192, 192, 192)
            If i = 7 Then Ser.Color = Color.FromArgb(0, 255, 0)
            If i = 8 Then Ser.Color = Color.FromArgb(255, 0, 0)
            If i = 9 Then Ser.Color = Color.FromArgb(0, 0, 255)
            If i = 10 Then Ser.Color = Color.FromArgb(255, 255, 0)
            If i = 11 Then Ser.Color = Color.FromArgb(0, 255, 255)
            If i = 12 Then Ser.Color = Color.FromArgb(255, 0, 255)
            If i = 13 Then Ser.Color = Color.FromArgb(0, 0, 0)
            i += 1

            Ser.ChartType = SeriesChartType.Line
            Ser.BorderWidth = 2
            Ser.MarkerSize = 2
            Ser.MarkerStyle = DataVisualization.Charting.MarkerStyle.None

        Next
        ' Both maxima start at 0, so data that never rises above zero gives a count of 0 for every
        ' step. AjustarEixo then finds no fit, and the axes keep their earlier settings.
        maxY = 0
        MaxX = 0
        For Each ser1 As Series In AxMSChart1.Series
            For Each pointser1 As DataVisualization.Charting.DataPoint In ser1.Points
                MaxX = Math.Max(MaxX, pointser1.XValue)
                maxY = Math.Max(maxY, pointser1.YValues(0))
            Next
        Next
        ' Tries steps from coarsest to finest and stops at the first that gives an acceptable
        ' label count: 5 to 10, or 4 to 10 for the 50 step and 1 to 10 for 0.1. For example, MaxX
        ' = 120 fails at 1000 to 50 (counts 0, 0, 0, 1, 2) and fits at 20 (count 6), giving a
        ' 0–120 axis labelled every 20. If no step fits, the X axis is left as it was.
        If AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 1000, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 500, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 200, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 100, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 50, 4, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 20, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 10, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 5, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 2, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 1, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 0.5, 5, 10) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisX, MaxX, 0.1, 1, 10) Then
        End If

        ' The Y chain allows 5 to 15 steps and passes YMais1 = True, so the top always sits one
        ' step above the data. maxY = 850 fits at 100 (count 8) and gives a 0–900 axis; maxY = 800
        ' also gives 900, not 800.
        If AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 1000, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 500, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 200, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 100, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 50, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 20, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 10, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 5, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 2, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 1, 5, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 0.5, 2, 15, True) Then
        ElseIf AjustarEixo(AxMSChart1.ChartAreas(0).AxisY, maxY, 0.1, 1, 15, True) Then
        End If


    End Sub

    ''' <summary>
    ''' Sets the axis to the step Intervalo when Int(Maximo / Intervalo) lies between NumMinimo and
    ''' NumeroMaximo inclusive, and returns True. Otherwise it changes nothing and returns False,
    ''' which lets callers chain several tries. Eixo refers to the chart's own axis object, so the
    ''' settings take effect on the chart directly.
    ''' </summary>
    Private Function AjustarEixo(ByRef Eixo As DataVisualization.Charting.Axis, ByVal Maximo As Double, ByVal Intervalo As Double, _
                                 ByVal NumMinimo As Double, ByVal NumeroMaximo As Double, Optional ByVal YMais1 As Boolean = False) As Boolean
        Dim numero As Double
        numero = Int(Maximo / Intervalo)
        If Int(Maximo / Intervalo) >= NumMinimo And Int(Maximo / Intervalo) <= NumeroMaximo Then
            Eixo.MajorGrid.Interval = Intervalo
            Eixo.Interval = Intervalo
            Eixo.Minimum = 0
            ' When Maximo is an exact multiple of the step (IEEERemainder is then zero) and YMais1
            ' is False, the axis ends at Maximo. Otherwise it ends at the next multiple above:
            ' Maximo 47 with step 5 gives Int(9.4) + 1 = 10 steps, so 50.
            If Math.IEEERemainder(Maximo, Intervalo) = 0 And YMais1 = False Then
                Eixo.Maximum = Maximo
            Else
                Eixo.Maximum = Intervalo * (Int(Maximo / Intervalo) + 1)
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Hides the chart while relatorio runs. vaiSair is not set here, so the Show afterwards
    ''' triggers Gráfico_VisibleChanged, and the chart comes back on the default temperature plot.
    ''' </summary>
    Private Sub RelatórioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teaseMenuItem.Click
        Me.Hide()
        relatorio()
        Me.Show()
        Me.BringToFront()
        Me.Focus()

    End Sub

    'Pega quando fica visivel.
    Private Sub Gráfico_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Rebuilds the default chart and the Edit menu every time the form is shown, except when
        ' vaiSair is set. opção7_1 or opção8_1 selects the compartment-only plot and leaves the
        ' steel figures out of the label; the same flags disable the combined entry in the Edit
        ' menu.
        If Me.Visible Then
            If vaiSair Then
                Exit Sub
            End If
            AxMSChart1.ChartAreas(0).AxisY.Title = T.T("Temperature [ºC]")
            Dim ArrTemp
            If opção7_1 Or opção8_1 Then
                ArrTemp = graph_Compartimento()
                ' Both branches use the same Y maximum rule as CompartimentoAço_Click: the higher
                ' of TmaxComp and CTemperature to the nearest hundred, plus 100. FormatarGrafico
                ' may still replace it.
                AxMSChart1.ChartAreas(0).AxisY.Maximum = Math.Round(Math.Max(TmaxComp, CTemperature) / 100, 0) * 100 + 100
            Else
                ArrTemp = graph_CompartimentoAço()
                Dim TmaxFinal As Double = Math.Max(TmaxComp, CTemperature)
                AxMSChart1.ChartAreas(0).AxisY.Maximum = Math.Round(TmaxFinal / 100, 0) * 100 + 100
            End If
            AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = AxMSChart1.ChartAreas(0).AxisY.Maximum / 100

            If Not Navigation.HasLocalizedFire Then
                Label1.Text = T.T("[Maximum temperature] Compartment: ") + FormatarNum(TmaxComp, 1) + " ºC"
            Else
                Label1.Text = T.T("[Maximum temperature] Flame: ") + FormatarNum(TmaxComp, 1) + " ºC"
            End If
            Label1.Text += T.T(" at ") + CStr(Math.Round(tempoMaxComp, 2)) + " min"

            If Not (opção7_1 Or opção8_1) Then
                Label1.Text += T.T(" / Steel: ") + CStr(Math.Round(TmaxAço)) + " ºC"
                Label1.Text += T.T(" at ") + CStr(Math.Round(tempoMaxAço, 2)) + " min"
            End If

            Dim NomeSeries As String

            AxMSChart1.Series.Clear()
            Dim indexSeries As Integer
            For indexSeries = 0 To ArrTemp.GetUpperBound(1) Step 2
                NomeSeries = CStr(ArrTemp(0, indexSeries))
                Try
                    AxMSChart1.Series.Add(NomeSeries)
                Catch ex As Exception
                    AxMSChart1.Series.Remove(AxMSChart1.Series(NomeSeries))
                    AxMSChart1.Series.Add(NomeSeries)
                End Try
                For index As Integer = 1 To ArrTemp.getupperbound(0)
                    ' Rows whose y cell compares equal to Nothing are not plotted, which lets
                    ' series with fewer rows share one array with longer ones.
                    If ArrTemp(index, indexSeries + 1) <> Nothing Then _
                    AxMSChart1.Series.Item(NomeSeries).Points.AddXY(ArrTemp(index, indexSeries), ArrTemp(index, indexSeries + 1))
                Next
            Next
            FormatarGrafico()
            ' Option6 on the curve form decides the menu. When it is checked, the Edit menu gains
            ' the flame length, RHR, area and diameter plots; otherwise only the temperature plots
            ' and the report remain.
            If Curvas.Option6.Checked = True Then
                addMenuItems()
            Else
                reverteMenuItems()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the Edit menu from scratch. Clear drops the previous items, and every item here is
    ''' created new, so the handlers added below belong only to these items.
    ''' </summary>
    Private Sub addMenuItems()

        EditToolStripMenuItem.DropDownItems.Clear()

        Dim mnu As New ToolStripMenuItem
        Dim temp As New ToolStripMenuItem
        Dim itemsubopc2 As New ToolStripMenuItem
        Dim itemsubopc3 As New ToolStripMenuItem
        Dim itemsubopc4 As New ToolStripMenuItem
        Dim itemsubopc5 As New ToolStripMenuItem
        Dim itemsubopc11 As New ToolStripMenuItem
        Dim separator0 As New ToolStripSeparator
        Dim separator1 As New ToolStripSeparator

        Dim itemsubsubopc7 As ToolStripMenuItem
        Dim itemsubsubopc7_ALL As New ToolStripMenuItem
        Dim itemsubsubopc8 As ToolStripMenuItem
        Dim itemsubsubopc8_ALL As New ToolStripMenuItem
        Dim itemsubsubopc9 As ToolStripMenuItem
        Dim itemsubsubopc9_ALL As New ToolStripMenuItem
        Dim itemsubsubopc10 As ToolStripMenuItem
        Dim itemsubsubopc10_ALL As New ToolStripMenuItem
        Dim nome As String = ""
        Dim nome2 As String = ""


        'temp
        If Not Navigation.HasLocalizedFire Then
            mnu.Text = T.T("Fire compartment temperature")
            temp.Text = T.T("Fire compartment and steel temperature")
        Else
            mnu.Text = T.T("Flame temperature")
            temp.Text = T.T("Flame and steel temperature")
        End If

        itemsubopc11.Text = T.T("Report")
        itemsubopc2.Text = T.T("Flame length")
        itemsubopc3.Text = T.T("RHR")
        itemsubopc4.Text = T.T("Area of the fire")
        itemsubopc5.Text = T.T("Diameter of the fire")

        nome = T.T("Flame ")
        nome2 = T.T("Area of the fire ")

        ' With more than one separate fire, each of the four plot menus gets one child per fire,
        ' named T.T("Flame ") followed by its number. The per-fire handlers read that trailing
        ' number back from the text, so the name must keep ending in the index.
        If _FogoLocalizado.fl_NumSeparated > 1 Then
            For indexFogo As Integer = 1 To _FogoLocalizado.fl_NumSeparated
                itemsubsubopc7 = New ToolStripMenuItem
                itemsubsubopc8 = New ToolStripMenuItem
                itemsubsubopc9 = New ToolStripMenuItem
                itemsubsubopc10 = New ToolStripMenuItem
                itemsubsubopc7.Text = nome & CStr(indexFogo)
                itemsubsubopc8.Text = nome & CStr(indexFogo)
                itemsubsubopc9.Text = nome & CStr(indexFogo)
                itemsubsubopc10.Text = nome & CStr(indexFogo)
                itemsubopc3.DropDownItems.Add(itemsubsubopc7)
                itemsubopc2.DropDownItems.Add(itemsubsubopc8)
                itemsubopc4.DropDownItems.Add(itemsubsubopc9)
                itemsubopc5.DropDownItems.Add(itemsubsubopc10)

                AddHandler itemsubsubopc8.Click, AddressOf ClickDoMenu_LfV
                AddHandler itemsubsubopc7.Click, AddressOf ClickDoMenu_RHRV
                AddHandler itemsubsubopc9.Click, AddressOf ClickDoMenu_Afi
                AddHandler itemsubsubopc10.Click, AddressOf ClickDoMenu_Diam

            Next
        End If

        ' The Show All Flames entries, placed after a separator, overlay every fire in one chart.
        If _FogoLocalizado.fl_NumSeparated > 1 Then
            itemsubsubopc7_ALL.Text = T.T("Show All Flames")
            itemsubsubopc8_ALL.Text = T.T("Show All Flames")
            itemsubsubopc9_ALL.Text = T.T("Show All Flames")
            itemsubsubopc10_ALL.Text = T.T("Show All Flames")
            itemsubopc3.DropDownItems.Add("-")
            itemsubopc3.DropDownItems.Add(itemsubsubopc7_ALL)
            itemsubopc2.DropDownItems.Add("-")
            itemsubopc2.DropDownItems.Add(itemsubsubopc8_ALL)
            itemsubopc4.DropDownItems.Add("-")
            itemsubopc4.DropDownItems.Add(itemsubsubopc9_ALL)
            itemsubopc5.DropDownItems.Add("-")
            itemsubopc5.DropDownItems.Add(itemsubsubopc10_ALL)
        End If

        EditToolStripMenuItem.DropDownItems.Add(mnu)
        EditToolStripMenuItem.DropDownItems.Add(temp)


        EditToolStripMenuItem.DropDownItems.Add(separator0)
        EditToolStripMenuItem.DropDownItems.Add(itemsubopc2)
        EditToolStripMenuItem.DropDownItems.Add(itemsubopc3)
        EditToolStripMenuItem.DropDownItems.Add(itemsubopc4)
        EditToolStripMenuItem.DropDownItems.Add(itemsubopc5)
        EditToolStripMenuItem.DropDownItems.Add(separator1)
        EditToolStripMenuItem.DropDownItems.Add(itemsubopc11)


        ' The combined temperature entry is disabled under the same opção7_1/opção8_1 condition
        ' that makes Gráfico_VisibleChanged plot the compartment alone.
        If opção7_1 Or opção8_1 Then
            temp.Enabled = False
        End If

        AddHandler mnu.Click, AddressOf Compartimento_Click
        AddHandler temp.Click, AddressOf CompartimentoAço_Click
        AddHandler itemsubopc11.Click, AddressOf RelatórioToolStripMenuItem_Click

        ' With several fires, the parent items only open submenus and get no handler. With one
        ' fire, the parents plot directly. Area and diameter reuse the per-fire handlers, whose
        ' text match leaves fl_CurSeparated unchanged when the item text does not end in a fire
        ' number.
        If _FogoLocalizado.fl_NumSeparated > 1 Then
            AddHandler itemsubsubopc7_ALL.Click, AddressOf ClickDoMenu_RHRALL
            AddHandler itemsubsubopc8_ALL.Click, AddressOf ClickDoMenu_LfVALL
            AddHandler itemsubsubopc9_ALL.Click, AddressOf ClickDoMenu_AfiALL
            AddHandler itemsubsubopc10_ALL.Click, AddressOf ClickDoMenu_DiamALL
        Else
            AddHandler itemsubopc2.Click, AddressOf ClickDoMenu_Lf
            AddHandler itemsubopc3.Click, AddressOf ClickDoMenu_RHR
            AddHandler itemsubopc4.Click, AddressOf ClickDoMenu_Afi
            AddHandler itemsubopc5.Click, AddressOf ClickDoMenu_Diam
        End If


    End Sub

    ''' <summary>
    ''' Builds the reduced Edit menu used when Option6 is not checked: the two temperature plots and
    ''' the report, with the same enabling rule and handlers as addMenuItems.
    ''' </summary>
    Private Sub reverteMenuItems()

        EditToolStripMenuItem.DropDownItems.Clear()

        Dim mnu As New ToolStripMenuItem
        Dim temp As New ToolStripMenuItem
        Dim itemsubopc11 As New ToolStripMenuItem
        Dim separator0 As New ToolStripSeparator


        If Not Navigation.HasLocalizedFire Then
            mnu.Text = T.T("Fire compartment temperature")
            temp.Text = T.T("Fire compartment and steel temperature")
        Else
            mnu.Text = T.T("Flame temperature")
            temp.Text = T.T("Flame and steel temperature")
        End If

        itemsubopc11.Text = T.T("Report")

        EditToolStripMenuItem.DropDownItems.Add(mnu)
        EditToolStripMenuItem.DropDownItems.Add(temp)

        EditToolStripMenuItem.DropDownItems.Add(separator0)
        EditToolStripMenuItem.DropDownItems.Add(itemsubopc11)


        If opção7_1 Or opção8_1 Then
            temp.Enabled = False
        End If

        AddHandler mnu.Click, AddressOf Compartimento_Click
        AddHandler temp.Click, AddressOf CompartimentoAço_Click
        AddHandler itemsubopc11.Click, AddressOf RelatórioToolStripMenuItem_Click

    End Sub

    ''' <summary>
    ''' Picks the fire from the number the clicked item's text ends with, then plots its area. The
    ''' loop runs upward and keeps the last match, so for "Flame 12" both 2 and 12 match and 12
    ''' wins.
    ''' </summary>
    Private Sub ClickDoMenu_Afi(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim j As Integer
        For j = 1 To _FogoLocalizado.fl_NumSeparated
            If mnu.Text.EndsWith(CStr(j)) Then _FogoLocalizado.fl_CurSeparated = j
        Next j

        MenuArea()
    End Sub

    Private Sub ClickDoMenu_Diam(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mnu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim j As Integer
        For j = 1 To _FogoLocalizado.fl_NumSeparated
            If mnu.Text.EndsWith(CStr(j)) Then _FogoLocalizado.fl_CurSeparated = j
        Next j

        MenuDiam()

    End Sub

    Private Sub ClickDoMenu_LfV(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim mnu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        For j As Integer = 1 To _FogoLocalizado.fl_NumSeparated
            If mnu.Text.EndsWith(CStr(j)) Then _FogoLocalizado.fl_CurSeparated = j
        Next

        MenuLfV()

    End Sub

    ''' <summary>
    ''' The single-fire entry plots without touching fl_CurSeparated, so it shows whichever fire
    ''' index is current.
    ''' </summary>
    Private Sub ClickDoMenu_Lf(ByVal sender As Object, ByVal e As System.EventArgs)

        MenuLfV()

    End Sub

    ''' <summary>
    ''' Plots the fire area for the fire in fl_CurSeparated. With Clear = False, its series are
    ''' added to those already on the chart; the Show All Flames handlers rely on this for every
    ''' fire after the first.
    ''' </summary>
    Private Sub MenuArea(Optional ByVal Clear As Boolean = True)

        '2 menu: Area do fogo
        AxMSChart1.ChartAreas(0).AxisY.Title = T.T("Area [m2]")


        Dim ArrTemp As Object = _FogoLocalizado.graph_Area()
        Dim NomeSeries As String
        Dim maxY, MinY, MaxArea As Double
        ' The axis top is the current fire's largest area plus a 2 m² margin. A grid interval
        ' equal to the whole range draws one grid line at the top. FormatarGrafico may replace
        ' both when one of its steps fits.
        MaxArea = _FogoLocalizado.fl_MaxArea(_FogoLocalizado.fl_CurSeparated) + 2

        MinY = 0


        AxMSChart1.ChartAreas(0).AxisY.Maximum = MaxArea
        AxMSChart1.ChartAreas(0).AxisY.Minimum = MinY
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = MaxArea - MinY
        ' calc_Lf runs before the array is read again, so the plotted data is whatever graph_Area
        ' returns after that call.
        _FogoLocalizado.calc_Lf()
        ArrTemp = _FogoLocalizado.graph_Area()


        If Clear Then AxMSChart1.Series.Clear()

        'Area
        For indexSeries As Integer = 0 To ArrTemp.GetUpperBound(1) Step 2
            NomeSeries = CStr(ArrTemp(0, indexSeries))
            Try
                AxMSChart1.Series.Add(NomeSeries)
            Catch ex As Exception
                AxMSChart1.Series.Remove(AxMSChart1.Series(NomeSeries))
                AxMSChart1.Series.Add(NomeSeries)
            End Try
            ' Plots rows 1 to one below the upper bound; the array's last row is left out.
            For index As Integer = 1 To ArrTemp.getupperbound(0) - 1
                AxMSChart1.Series.Item(NomeSeries).Points.AddXY(ArrTemp(index, indexSeries), ArrTemp(index, indexSeries + 1))
            Next

        Next
        FormatarGrafico()
        maxY = 0
        ' When overlaying (Clear = False), the label shows the largest area over all fires. The
        ' loop moves fl_CurSeparated through every fire and leaves it at the last one.
        If Not Clear Then
            If _FogoLocalizado.fl_NumSeparated >= 1 Then
                For indexFogo As Integer = 1 To _FogoLocalizado.fl_NumSeparated
                    _FogoLocalizado.fl_CurSeparated = indexFogo
                    maxY = Math.Max(_FogoLocalizado.fl_MaxArea(_FogoLocalizado.fl_CurSeparated), maxY)
                Next
            End If
        Else
            maxY = _FogoLocalizado.fl_MaxArea(_FogoLocalizado.fl_CurSeparated)
        End If
        Label1.Text = T.T("Maximum area of the fire: ") & CStr(Math.Round(maxY, 2)) & " m2"

    End Sub

    ''' <summary>
    ''' Plots the fire diameter for the current fire, following the same steps as MenuArea,
    ''' including the call to calc_Lf before the data is read and the Clear behaviour.
    ''' </summary>
    Private Sub MenuDiam(Optional ByVal Clear As Boolean = True)

        '2 menu: Diâmetro do fogo
        AxMSChart1.ChartAreas(0).AxisY.Title = T.T("Diameter [m]")


        Dim ArrTemp As Object = _FogoLocalizado.graph_Diam
        Dim NomeSeries As String
        Dim maxY, MinY, maxDiam As Double
        maxDiam = _FogoLocalizado.fl_MaxArea(_FogoLocalizado.fl_CurSeparated) + 2

        MinY = 0


        AxMSChart1.ChartAreas(0).AxisY.Maximum = maxDiam
        AxMSChart1.ChartAreas(0).AxisY.Minimum = MinY
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = maxDiam - MinY
        _FogoLocalizado.calc_Lf()
        ArrTemp = _FogoLocalizado.graph_Diam


        If Clear Then AxMSChart1.Series.Clear()

        For indexSeries As Integer = 0 To ArrTemp.GetUpperBound(1) Step 2
            NomeSeries = CStr(ArrTemp(0, indexSeries))
            Try
                AxMSChart1.Series.Add(NomeSeries)
            Catch ex As Exception
                AxMSChart1.Series.Remove(AxMSChart1.Series(NomeSeries))
                AxMSChart1.Series.Add(NomeSeries)
            End Try
            For index As Integer = 1 To ArrTemp.getupperbound(0) - 1
                AxMSChart1.Series.Item(NomeSeries).Points.AddXY(ArrTemp(index, indexSeries), ArrTemp(index, indexSeries + 1))
            Next
        Next
        FormatarGrafico()
        maxY = 0
        ' Same overlay rule as MenuArea, with fl_MaxDiam supplying the label value;
        ' fl_CurSeparated ends at the last fire.
        If Not Clear Then
            If _FogoLocalizado.fl_NumSeparated >= 1 Then
                For indexFogo As Integer = 1 To _FogoLocalizado.fl_NumSeparated
                    _FogoLocalizado.fl_CurSeparated = indexFogo
                    maxY = Math.Max(_FogoLocalizado.fl_MaxDiam(_FogoLocalizado.fl_CurSeparated), maxY)
                Next
            End If
        Else
            maxY = _FogoLocalizado.fl_MaxDiam(_FogoLocalizado.fl_CurSeparated)
        End If
        Label1.Text = T.T("Maximum diameter of the fire: ") & CStr(Math.Round(maxY, 2)) & " m"

    End Sub

    ''' <summary>
    ''' Plots flame height for the current fire, with the same Clear behaviour and label rule as
    ''' MenuArea.
    ''' </summary>
    Private Sub MenuLfV(Optional ByVal Clear As Boolean = True)

        '2 menu: Lf // V
        AxMSChart1.ChartAreas(0).AxisY.Title = T.T("Height [m]")

        Dim ArrTemp As Object = _FogoLocalizado.graph_Lf
        Dim NomeSeries As String
        Dim maxY, MinY, MaxLf As Double

        MinY = 0
        ' The axis top is the larger of the rounded flame length and the rounded fl_H, plus 1. For
        ' example, fl_Lf 3.6 and fl_H 3 give max(4, 3) + 1 = 5.
        MaxLf = Math.Max(Math.Round(_FogoLocalizado.fl_Lf(_FogoLocalizado.fl_CurSeparated), 0), Math.Round(_FogoLocalizado.fl_H, 0)) + 1

        AxMSChart1.ChartAreas(0).AxisY.Maximum = MaxLf
        AxMSChart1.ChartAreas(0).AxisY.Minimum = MinY
        AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = MaxLf - MinY
        _FogoLocalizado.calc_Lf()
        ArrTemp = _FogoLocalizado.graph_Lf


        If Clear Then AxMSChart1.Series.Clear()

        For indexSeries As Integer = 0 To ArrTemp.GetUpperBound(1) Step 2
            NomeSeries = CStr(ArrTemp(0, indexSeries))
            Try
                AxMSChart1.Series.Add(NomeSeries)
            Catch ex As Exception
                AxMSChart1.Series.Remove(AxMSChart1.Series(NomeSeries))
                AxMSChart1.Series.Add(NomeSeries)
            End Try

            For index As Integer = 1 To ArrTemp.getupperbound(0) - 1
                AxMSChart1.Series.Item(NomeSeries).Points.AddXY(ArrTemp(index, indexSeries), ArrTemp(index, indexSeries + 1))
            Next
        Next
        FormatarGrafico()
        maxY = 0
        If Not Clear Then
            If _FogoLocalizado.fl_NumSeparated >= 1 Then
                For indexFogo As Integer = 1 To _FogoLocalizado.fl_NumSeparated
                    _FogoLocalizado.fl_CurSeparated = indexFogo
                    maxY = Math.Max(_FogoLocalizado.fl_Lf(_FogoLocalizado.fl_CurSeparated), maxY)
                Next
            End If
        Else
            maxY = _FogoLocalizado.fl_Lf(_FogoLocalizado.fl_CurSeparated)
        End If
        Label1.Text = T.T("Maximum flame length: ") & CStr(Math.Round(maxY, 2)) & " m"

    End Sub
    ''' <summary>
    ''' Selects the fire the same way as ClickDoMenu_Afi, then draws the RHR plot.
    ''' </summary>
    Private Sub ClickDoMenu_RHRV(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim mnu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        For j As Integer = 1 To _FogoLocalizado.fl_NumSeparated
            If mnu.Text.EndsWith(CStr(j)) Then _FogoLocalizado.fl_CurSeparated = j
        Next

        MenuRHR()

    End Sub

    ''' <summary>
    ''' Overlays the area of every fire: the first call clears the chart and later calls add to it.
    ''' Afterwards fl_CurSeparated is left at the last fire.
    ''' </summary>
    Private Sub ClickDoMenu_AfiALL(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim First As Boolean = True
        For index As Integer = 1 To _FogoLocalizado.fl_NumSeparated
            _FogoLocalizado.fl_CurSeparated = index
            MenuArea(First)
            First = False
        Next
    End Sub

    ''' <summary>
    ''' Same overlay loop as ClickDoMenu_AfiALL, for the diameter plot.
    ''' </summary>
    Private Sub ClickDoMenu_DiamALL(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim First As Boolean = True
        For index As Integer = 1 To _FogoLocalizado.fl_NumSeparated
            _FogoLocalizado.fl_CurSeparated = index
            MenuDiam(First)
            First = False
        Next
    End Sub

    ''' <summary>
    ''' Same overlay loop as ClickDoMenu_AfiALL, for the flame height plot.
    ''' </summary>
    Private Sub ClickDoMenu_LfVALL(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim First As Boolean = True
        For index As Integer = 1 To _FogoLocalizado.fl_NumSeparated
            _FogoLocalizado.fl_CurSeparated = index
            MenuLfV(First)
            First = False
        Next
    End Sub

    ''' <summary>
    ''' Same overlay loop as ClickDoMenu_AfiALL, for the RHR plot.
    ''' </summary>
    Private Sub ClickDoMenu_RHRALL(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim First As Boolean = True
        For index As Integer = 1 To _FogoLocalizado.fl_NumSeparated
            _FogoLocalizado.fl_CurSeparated = index
            MenuRHR(First)
            First = False
        Next
    End Sub

    Private Sub ClickDoMenu_RHR(ByVal sender As Object, ByVal e As System.EventArgs)

        MenuRHR()

    End Sub

    ''' <summary>
    ''' Plots the rate of heat release of the current fire in MW. Before plotting, it works out a
    ''' top for the Y axis that can be lower than the rounded fl_Qmax.
    ''' </summary>
    Private Sub MenuRHR(Optional ByVal Clear As Boolean = True)

        Dim ArrTemp As Object
        Dim NomeSeries As String
        '3 menu: RHR / V
        AxMSChart1.ChartAreas(0).AxisY.Title = "Q [MW]"
        Dim maxY As Double



        ' fl_Qmax is divided by 1000000 to match the MW axis and rounded to a whole number; the
        ' branch below may lower this value.
        Dim MaxRHRVis As Double = Math.Round(_FogoLocalizado.fl_Qmax(_FogoLocalizado.fl_CurSeparated) / 1000000, 0)

        Dim RHR_fl_d As Double
        'Aqui é calculado se o máximo do RHR pode ser menor, por causa do fl_d máximo para o combustível ser menor que o fl_d.
        RHR_fl_d = _FogoLocalizado.fl_Afi(_FogoLocalizado.fl_CurSeparated) * _FogoLocalizado.fl_RHRf * 1000 'J na hr.  = 1000kJ em 1 s.
        Dim MaxQ_VPV As Double
        MaxQ_VPV = 1.4000000000000004 * _FogoLocalizado.fl_Av * Math.Sqrt(_FogoLocalizado.fl_heq) * 1000000 'Valor máximo para o fogo em progressão elevada.

        Dim tMax As Double 'ela agora é uma variável temporária.
        Dim talfa_fipt As Double 'Tempo necessário para alcançar o fl_d máximo caso ele esteja atuando no fogo em depcreesção, estando na progressão elevada.
        Dim Qfd_fipt As Double 'calor que foi liberado, cumulativamente, pelo fogo até o momento do fl_d final.
        Dim tfd_fipt As Double 'Tempo necessário para alcançar o fl_d máximo caso ele esteja atuando no fogo em depcreesção, estando na progressão elevada.
        ' This branch runs only when fl_Qmax equals MaxQ_VPV exactly.
        If _FogoLocalizado.fl_Qmax(_FogoLocalizado.fl_CurSeparated) = MaxQ_VPV Then 'significa que o valor pode ter sido limitado pelo fl_d, EXATAMENTE na parte da progressão elevada.
            ' talfa_fipt solves 1000000·(t/fl_talfa)² = RHR_fl_d for t. Qfd_fipt is the integral
            ' of that curve from 0 to t, which is 1000000·t³/(3·fl_talfa²).
            talfa_fipt = Math.Sqrt(_FogoLocalizado.fl_talfa ^ 2 * RHR_fl_d / 1000000) 'Tempo que o fl_d demorou para alcançar o fl_d final, na progressão elevada.
            Qfd_fipt = 1000000 / (3 * _FogoLocalizado.fl_talfa ^ 2) * talfa_fipt ^ 3  'calor que foi liberado, cumulativamente, pelo fogo até o momento do fl_d final.
            If Qfd_fipt > 0.7 * _FogoLocalizado.fl_qfd * 1000000 * _FogoLocalizado.fl_Afi(_FogoLocalizado.fl_CurSeparated) Then 'Caso o limite fl_d seja tão pequeno que o calor cumulativo fique maior do que o máximo esperado para a fase em progressão elevada. certamente q tfd_fipt estaria na fase decescente do RHR
                ' tfd_fipt is the time at which the same integral reaches
                ' 0.7·fl_qfd·1000000·fl_Afi, and tMax is the curve's value 1000000·(t/fl_talfa)²
                ' at that time. It sets the axis top only when it stays below RHR_fl_d.
                tfd_fipt = (3 * _FogoLocalizado.fl_talfa ^ 2 * 0.7 * _FogoLocalizado.fl_qfd * 1000000 * _FogoLocalizado.fl_Afi(_FogoLocalizado.fl_CurSeparated) / 1000000) ^ (1 / 3)
                tMax = 1000000 * (tfd_fipt / _FogoLocalizado.fl_talfa) ^ 2
                If tMax < RHR_fl_d Then 'ou seja, o tempo de ativação do fl_d está dentro do tempo de depreciação.  então o tempo máximo do grafico sera o tempo calculado.
                    MaxRHRVis = Math.Round(tMax / 1000000, 0)
                End If
            Else
                ' For example, fl_Afi 10 and fl_RHRf 250 give round(2.5) = 2, because Math.Round
                ' rounds halves to even.
                MaxRHRVis = Math.Round(_FogoLocalizado.fl_Afi(_FogoLocalizado.fl_CurSeparated) * _FogoLocalizado.fl_RHRf / 1000, 0)
            End If
        End If

        ' The top is raised to the next even number strictly above it: 2 becomes 4 and 7 becomes
        ' 8.
        If MaxRHRVis Mod 2 = 0 Then
            MaxRHRVis = MaxRHRVis + 2
        Else
            MaxRHRVis += 1
        End If

        AxMSChart1.ChartAreas(0).AxisY.Maximum = MaxRHRVis
        AxMSChart1.ChartAreas(0).AxisY.Minimum = 0
        ' Below 10 there is one grid line, at the top; below 40 there are two; above that the
        ' chart chooses. FormatarGrafico may replace this when one of its steps fits.
        If MaxRHRVis < 10 Then
            AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = MaxRHRVis
        ElseIf MaxRHRVis < 40 Then
            AxMSChart1.ChartAreas(0).AxisY.MajorGrid.Interval = MaxRHRVis / 2
        Else
            AxMSChart1.ChartAreas(0).AxisY.IntervalAutoMode = IntervalAutoMode.VariableCount
        End If

        ArrTemp = _FogoLocalizado.graph_Q

        If Clear Then AxMSChart1.Series.Clear()
        Dim nmax, tempo, maxX As Double

        maxX = 0
        Dim indexSeries As Integer
        For indexSeries = 0 To ArrTemp.GetUpperBound(1) Step 2
            NomeSeries = CStr(ArrTemp(0, indexSeries))
            Try
                AxMSChart1.Series.Add(NomeSeries)
            Catch ex As Exception

                AxMSChart1.Series.Remove(AxMSChart1.Series(NomeSeries))
                AxMSChart1.Series.Add(NomeSeries)
            End Try

            For index As Integer = 1 To ArrTemp.getupperbound(0)
                tempo = CType(ArrTemp(index, indexSeries), Double)
                nmax = CType(ArrTemp(index, indexSeries + 1), Double)
                maxX = Math.Max(tempo, maxX)
                ' An empty time cell is skipped, except in row 1, where a point at (0, 0) is added
                ' instead so the curve starts at the origin.
                If ArrTemp(index, indexSeries) <> Nothing Then
                    AxMSChart1.Series.Item(NomeSeries).Points.AddXY(tempo, nmax)
                Else
                    If index = 1 Then
                        AxMSChart1.Series.Item(NomeSeries).Points.AddXY(0, 0)
                    End If
                End If
            Next
        Next
        FormatarGrafico()
        maxY = 0
        If Not Clear Then
            If _FogoLocalizado.fl_NumSeparated >= 1 Then
                For indexFogo As Integer = 1 To _FogoLocalizado.fl_NumSeparated
                    _FogoLocalizado.fl_CurSeparated = indexFogo
                    maxY = Math.Max(_FogoLocalizado.fl_Qmax(_FogoLocalizado.fl_CurSeparated), maxY)
                Next
            End If
        Else
            maxY = _FogoLocalizado.fl_Qmax(_FogoLocalizado.fl_CurSeparated)
        End If
        Label1.Text = T.T("Maximum rate of heat release: ") & CStr(Math.Round(maxY / 1000000, 2)) & " MW"
    End Sub

    ''' <summary>
    ''' Same confirmation and restart as Button3, reached from the menu.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        'menu: restart
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim boxresult As DialogResult = Dialog4.ShowDialog
        ' Only Yes restarts; closing the dialog keeps the data.
        If boxresult <> Windows.Forms.DialogResult.Yes Then
        Else
            reiniciarTUDO()
            InitialMenu.Show()
            InitialMenu.BringToFront()
            Me.Hide()
        End If
    End Sub

    Private Sub AxMSChart1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AxMSChart1.MouseDown
        If e.Button = CType(2, MouseButtons) Then
            ContextMenuStrip1.Show(Me, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Copies the chart's points to the clipboard as tab-separated text. The header holds each
    ''' series name twice, one for its X column and one for its Y column. Each row, keyed R1, R2 and
    ''' so on, starts with its key and then gets one X/Y pair from every series that has a point at
    ''' that position. For example, series A with 3 points and B with 2 give rows R1 and R2 with
    ''' four numbers and R3 with two.
    ''' </summary>
    Private Sub CopiarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarToolStripMenuItem.Click

        Dim colect As New Collection
        Dim str As String = ""
        Dim strpart As String
        Dim iteration As Integer = 1
        Dim vestr As String

        For Each datas As DataVisualization.Charting.Series In AxMSChart1.Series
            If str = "" Then
                str = vbTab & datas.Name
            Else
                str = str & vbTab & datas.Name
            End If
            str = str & vbTab & datas.Name
            For Each p1 As DataVisualization.Charting.DataPoint In datas.Points
                If Not colect.Contains("R" & CStr(iteration)) Then
                    ' X values are written with one decimal and Y values with three.
                    colect.Add("R" & CStr(iteration) & vbTab & FormatarNum(p1.XValue, 1) & vbTab & FormatarNum(p1.YValues(0), 3), "R" & CStr(iteration))
                Else
                    ' A Collection item cannot be changed in place, so the row is removed and then
                    ' re-added at the position it had, keeping the rows in order.
                    strpart = colect("R" & CStr(iteration))
                    strpart = strpart & vbTab & FormatarNum(p1.XValue, 1) & vbTab & FormatarNum(p1.YValues(0), 3)
                    colect.Remove("R" & CStr(iteration))
                    If iteration > colect.Count Then
                        ' The last row was removed above, so there is no row to insert before:
                        ' it goes back at the end.
                        colect.Add(strpart, "R" & CStr(iteration))
                    Else
                        colect.Add(strpart, "R" & CStr(iteration), iteration)
                    End If
                End If
                iteration += 1
            Next
            iteration = 1
        Next

        For Each vestr In colect
            str = str & vbCrLf & vestr
        Next

        Clipboard.SetText(str)
    End Sub

    ''' <summary>
    ''' Sets a large Y-title font at load. FormatarGrafico replaces it with Times New Roman 10 each
    ''' time a chart is drawn.
    ''' </summary>
    Private Sub Gráfico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AxMSChart1.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Arial", 22, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

    ''' <summary>
    ''' Same as the Report menu entry: the chart comes back on the default temperature plot
    ''' afterwards.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        relatorio()
        Me.Show()
        Me.BringToFront()
        Me.Focus()
    End Sub
End Class
