Imports System.IO

''' <summary>
''' Linings of the six surfaces of the compartment, one or two layers each, kept in p_Camadas.
''' Row 2(s-1)+l of the table is layer l of surface s (1 floor, 2 ceiling, 3 to 6 walls 1 to 4):
''' a material in ComboBox(row) and, in TextBox 4(row-1)+1 to +4, the thickness (m), density
''' (kg/m³), thermal conductivity (W/m.K) and specific heat (J/kg.K). The materials and their
''' typical properties come from linings.dat in the data folder.
''' </summary>
Public Class pCamadas

    ''' <summary>
    ''' Index 0 of each array is unused, so rows 1–12, properties 1–4 and surfaces 1–6 keep their
    ''' own numbers. m_Material(0) and m_Superficie(0) stay Nothing.
    ''' </summary>
    Private m_Material(12) As ComboBox
    Private m_Propriedade(12, 4) As TextBox
    Private m_Superficie(6) As Label

    ''' <summary>
    ''' Names, density, conductivity and specific heat of the materials read from linings.dat.
    ''' </summary>
    Private m_Nomes As New List(Of String)
    ''' <summary>
    ''' Entry i belongs to m_Nomes(i) and holds density, conductivity and specific heat. Each
    ''' ComboBox gets m_Nomes in the same order, so an item's SelectedIndex is also its index here.
    ''' </summary>
    Private m_Valores As New List(Of Double())

    Public Sub New()
        InitializeComponent()
        m_Material = New ComboBox() {Nothing, ComboBox1, ComboBox2, ComboBox3, ComboBox4, ComboBox5, ComboBox6, ComboBox7, ComboBox8, ComboBox9, ComboBox10, ComboBox11, ComboBox12}
        ' The boxes are listed row by row. Box k of row fila is caixas(4(fila−1)+k−1), so row 3,
        ' property 2 is caixas(9), TextBox10.
        Dim caixas() As TextBox = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, _
                                   TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, _
                                   TextBox21, TextBox22, TextBox23, TextBox24, TextBox25, TextBox26, TextBox27, TextBox28, TextBox29, TextBox30, _
                                   TextBox31, TextBox32, TextBox33, TextBox34, TextBox35, TextBox36, TextBox37, TextBox38, TextBox39, TextBox40, _
                                   TextBox41, TextBox42, TextBox43, TextBox44, TextBox45, TextBox46, TextBox47, TextBox48}
        For fila As Integer = 1 To 12
            For k As Integer = 1 To 4
                m_Propriedade(fila, k) = caixas(4 * (fila - 1) + k - 1)
            Next
        Next
        m_Superficie = New Label() {Nothing, Label14, Label15, Label16, Label17, Label18, Label19}

        ' The file is read before the items are added. This keeps each ComboBox's item order equal
        ' to m_Valores.
        LerMateriais()
        For fila As Integer = 1 To 12
            m_Material(fila).Items.AddRange(m_Nomes.ToArray())
            AddHandler m_Material(fila).SelectedIndexChanged, AddressOf Material_SelectedIndexChanged
            AddHandler m_Material(fila).TextChanged, AddressOf Material_TextChanged
        Next
    End Sub

    ''' <summary>
    ''' Exposed so pCompartimento.Open can fill the table row by row.
    ''' </summary>
    Public ReadOnly Property Material(ByVal fila As Integer) As ComboBox
        Get
            Return m_Material(fila)
        End Get
    End Property

    ''' <summary>
    ''' k = 1 thickness, 2 density, 3 thermal conductivity, 4 specific heat.
    ''' </summary>
    Public ReadOnly Property Propriedade(ByVal fila As Integer, ByVal k As Integer) As TextBox
        Get
            Return m_Propriedade(fila, k)
        End Get
    End Property

    ''' <summary>
    ''' Reads linings.dat: one material a line, name, density, conductivity and specific heat
    ''' separated by tabs, "#" lines being comments. Without the file the list stays empty and the
    ''' properties are typed.
    ''' </summary>
    Private Sub LerMateriais()
        Dim ficheiro As String = dataFolder & "\linings.dat"
        If Not File.Exists(ficheiro) Then Exit Sub
        Try
            ' Encoding.Default reads the file in the system's default code page.
            Using sr As New StreamReader(ficheiro, System.Text.Encoding.Default)
                Dim Line As String = sr.ReadLine
                While Line IsNot Nothing
                    If Line.Trim <> "" And Not Line.StartsWith("#") Then
                        Dim p() As String = Line.Split(vbTab)
                        ' Lines with fewer than four tab-separated fields are skipped, and extra
                        ' fields are ignored. Val takes a leading number and gives 0 for text, so
                        ' fields "x", "900", "0.25", "1000" store {900, 0.25, 1000}.
                        If p.Length >= 4 Then
                            m_Nomes.Add(p(0).Trim)
                            m_Valores.Add(New Double() {Val(p(1)), Val(p(2)), Val(p(3))})
                        End If
                    End If
                    Line = sr.ReadLine
                End While
            End Using
        Catch ex As Exception
            ' Any read error empties both lists together, so they never get out of step and a
            ' partly read file is dropped.
            m_Nomes.Clear()
            m_Valores.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' A material picked from the list fills density, conductivity and specific heat of its row.
    ''' </summary>
    Private Sub Material_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cb As ComboBox = sender
        ' SelectedIndex is −1 when the typed text matches no item or the box is cleared, and then
        ' the properties stay as typed.
        If cb.SelectedIndex < 0 Then Exit Sub
        ' The row comes from the box's position in m_Material; slot 0 is Nothing, so rows are 1 to
        ' 12.
        Dim fila As Integer = Array.IndexOf(m_Material, cb)
        Dim v() As Double = m_Valores(cb.SelectedIndex)
        ' Str writes a period decimal and a leading space for non-negative numbers, hence the
        ' Trim. The thickness (k = 1) belongs to the layer, not the material, so it is never
        ' filled here.
        m_Propriedade(fila, 2).Text = Str(v(0)).Trim
        m_Propriedade(fila, 3).Text = Str(v(1)).Trim
        m_Propriedade(fila, 4).Text = Str(v(2)).Trim
    End Sub

    Private Sub Material_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Typing or picking a material marks the parametric data as changed, as an edit of any
        ' property box does.
        p_SaveAsCurva_Changes = True
    End Sub

#Region "Validação TextBoxes"
    ''' <summary>
    ''' Returns False after one message when any TextBox, including those in group boxes and panels,
    ''' fails TextValueValid. message is cleared again so later checks start empty.
    ''' </summary>
    Private Function CheckValues() As Boolean
        message = ""
        If HasInvalidValue(Me) Then
            message = T.T("Please enter a valid number!")
            MsgBox(message, MsgBoxStyle.Exclamation)
            message = ""
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Scanning goes on after the first failure, so every invalid box is selected in turn and the
    ''' last one visited keeps the focus. Only GroupBox and Panel children are entered.
    ''' </summary>
    Private Function HasInvalidValue(ByVal All As Object) As Boolean
        Dim invalid As Boolean = False
        For Each c As Control In All.controls
            If TypeOf c Is TextBox Then
                If TextValueValid(c) = False Then
                    invalid = True
                    c.Select()
                    c.Focus()
                End If
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                If HasInvalidValue(c) Then invalid = True
            End If
        Next
        Return invalid
    End Function

    ''' <summary>
    ''' Each call adds another handler, so it is called only from Load.
    ''' </summary>
    Private Sub ValidateTextBoxs(ByVal All As Object)
        For Each c As Control In All.Controls
            If TypeOf c Is TextBox Then
                AddHandler c.TextChanged, AddressOf TextChangedEvent
            End If
            If TypeOf c Is GroupBox Or TypeOf c Is Panel Then
                ValidateTextBoxs(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Setting Text raises TextChanged again, and that second pass finds no comma. The caret is
    ''' moved to the end because replacing the text resets it.
    ''' </summary>
    Private Sub TextChangedEvent(ByVal sender As System.Object, ByVal e As System.EventArgs)
        message = ""
        p_SaveAsCurva_Changes = True
        If sender.text.contains(",") Then
            sender.text = sender.text.replace(",", ".")
            sender.selectionstart = Len(sender.text)
        End If
        message = T.T("Please enter a valid number!")
        TextValueOk(sender, message)
    End Sub
#End Region

    Private Sub pCamadas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ValidateTextBoxs(Me)
    End Sub

    ''' <summary>
    ''' The surface names follow pCompartimento, so both forms and the report agree.
    ''' </summary>
    Private Sub pCamadas_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The surface labels are copied from pCompartimento's Label12 to Label17 each time the
        ' form is shown, except while vaiSair is True.
        If Me.Visible And vaiSair = False Then
            Dim nomes() As Label = {Nothing, pCompartimento.Label12, pCompartimento.Label13, pCompartimento.Label14, pCompartimento.Label15, pCompartimento.Label16, pCompartimento.Label17}
            For s As Integer = 1 To 6
                m_Superficie(s).Text = nomes(s).Text
            Next
        End If
    End Sub

    ''' <summary>
    ''' A layer is in use when any of its five fields is filled. Returns "" when layer 1 of every
    ''' surface and every layer in use have all five fields, with values above zero; otherwise the
    ''' message, after putting the focus on the field.
    ''' </summary>
    Private Function VerificarCamadas() As String
        ' Row = 2(s−1)+l; surface 3, layer 2 is row 6. Only the first problem found is reported.
        For s As Integer = 1 To 6
            For l As Integer = 1 To 2
                Dim fila As Integer = 2 * (s - 1) + l
                Dim usada As Boolean = m_Material(fila).Text.Trim <> ""
                For k As Integer = 1 To 4
                    ' The material text is trimmed but the property text is not, so a lone space
                    ' in a property box marks the layer as used.
                    If m_Propriedade(fila, k).Text <> "" Then usada = True
                Next
                ' Layer 1 is never skipped, so each surface needs at least one complete layer.
                If l = 2 And Not usada Then Continue For
                Dim camada As String = m_Superficie(s).Text & T.T(", layer ") & l
                If m_Material(fila).Text.Trim = "" Then
                    m_Material(fila).Focus()
                    Return T.T("Please enter the material of the lining: ") & camada
                End If
                For k As Integer = 1 To 4
                    ' Val ≤ 0 catches empty, zero, negative and non-numeric entries. The first
                    ' failing field takes the focus.
                    If Val(m_Propriedade(fila, k).Text) <= 0 Then
                        m_Propriedade(fila, k).Focus()
                        Return T.T("Please enter the thickness, density, thermal conductivity and specific heat of the lining: ") & camada
                    End If
                Next
            Next
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Copies the table into p_Camadas. An unused layer 2 leaves Material2 empty.
    ''' </summary>
    Public Sub GuardarCamadas()
        ' Surface s uses rows 2s−1 and 2s. An unused layer 2 stores zeros, since Val("") is 0.
        ' This is called from Command3_Click, the report menu and pCompartimento.Open.
        For s As Integer = 1 To 6
            Dim f1 As Integer = 2 * s - 1
            Dim f2 As Integer = 2 * s
            With p_Camadas(s)
                .Material1 = m_Material(f1).Text.Trim
                .S1 = Val(m_Propriedade(f1, 1).Text)
                .Densidade1 = Val(m_Propriedade(f1, 2).Text)
                .condTermica1 = Val(m_Propriedade(f1, 3).Text)
                .calorEspec1 = Val(m_Propriedade(f1, 4).Text)
                .Material2 = m_Material(f2).Text.Trim
                .S2 = Val(m_Propriedade(f2, 1).Text)
                .Densidade2 = Val(m_Propriedade(f2, 2).Text)
                .condTermica2 = Val(m_Propriedade(f2, 3).Text)
                .calorEspec2 = Val(m_Propriedade(f2, 4).Text)
            End With
        Next
    End Sub

    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' The number check, then the layer check, then the store, then pIncêndio. A refusal leaves
        ' p_Camadas unchanged.
        If Not CheckValues() Then Exit Sub
        message = VerificarCamadas()
        If message <> "" Then
            MsgBox(message, MsgBoxStyle.Exclamation, title)
            message = ""
            Exit Sub
        End If
        GuardarCamadas()
        Me.Hide()
        pIncêndio.Show()
        pIncêndio.BringToFront()
    End Sub

    ''' <summary>
    ''' Going back stores nothing. The typed table survives because the form is only hidden.
    ''' </summary>
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        Me.Hide()
        pCompartimento.Show()
        pCompartimento.BringToFront()
    End Sub

#Region "Menu"
    ''' <summary>
    ''' vaiSair is not set here, so showing the form again refreshes the surface labels.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Me.Hide()
        About.ShowDialog()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitAll()
    End Sub

    Private Sub CustomizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeToolStripMenuItem.Click
        ' The table is copied first so the report uses what is on screen, even when
        ' VerificarCamadas has not been run.
        GuardarCamadas()
        relatorio2()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        message = T.T("Some data will be lost. Are you sure you want to restart calculation?")
        title = T.T("Warning")
        Dialog4.Label1.Text = message
        Dialog4.Text = title
        Dim result As DialogResult = Dialog4.ShowDialog
        If result <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ' reiniciarTUDO runs before InitialMenu is shown. Any answer but Yes keeps the data.
        reiniciarTUDO()
        InitialMenu.Show()
        InitialMenu.BringToFront()
        Me.Hide()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Outside shutdown, a task-manager close or GoingExit, the close is cancelled and the form
        ' reused. A user close goes on to ExitAll.
        If e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.TaskManagerClosing OrElse GoingExit Then Exit Sub
        e.Cancel = True
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Show()
            Me.Focus()
            ExitAll()
        Else
            Me.Show()
            Me.Focus()
        End If
    End Sub
#End Region

End Class
