''' <summary>
''' Modal dialog for lateral-torsional buckling. The caller sets lficontr (mm) and reads the public
''' results after OK. Mcr, MfiEd and loadvalue of a point load are in N and mm; moment is in kN.m.
''' </summary>
Public Class LateralBuckling
    Public lficontr As Double
    Public psi, C1, C2, C3, Mcr, MfiEd, zg, kz, kw, loadvalue, moment As Double
    Public same As Boolean = True

    Private Sub LateralBuckling_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label12.Text = T.T("Length between lateral restraints: ") & lficontr & " mm"
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.SelectedIndex = 0
        If ComboBox2.SelectedIndex < 0 Then ComboBox2.SelectedIndex = 0
        RefreshCombo1()
    End Sub

    Private Sub Combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        RefreshCombo1()
    End Sub

    ''' <summary>True for the two load cases that also have end moments (ComboBox2 items 1 and 3).</summary>
    Private Function WithEndMoments() As Boolean
        Return ComboBox1.SelectedIndex = 1 And (ComboBox2.SelectedIndex = 1 Or ComboBox2.SelectedIndex = 3)
    End Function

    ''' <summary>Shows the inputs of the diagram picked in ComboBox1 and ComboBox2.</summary>
    Public Sub RefreshCombo1()
        Dim transverse As Boolean = (ComboBox1.SelectedIndex = 1)
        Label2.Visible = transverse : ComboBox2.Visible = transverse
        GroupBox2.Visible = transverse
        PictureBox2.Visible = transverse
        Panel1.Visible = Not transverse Or WithEndMoments()
        Label34.Visible = Not transverse
        Panel2.Visible = transverse And Not WithEndMoments()
        Panel3.Visible = WithEndMoments()
        Panel4.Visible = WithEndMoments()
        If transverse Then
            PictureBox1.Image = My.Resources.EncLat_CTransv1
            Select Case ComboBox2.SelectedIndex
                Case 0 : PictureBox2.Image = My.Resources.EncLat1
                Case 1 : PictureBox2.Image = My.Resources.EncLat2
                Case 2 : PictureBox2.Image = My.Resources.EncLat3
                Case 3 : PictureBox2.Image = My.Resources.EncLat4
                Case 4 : PictureBox2.Image = My.Resources.EncLat5
            End Select
        Else
            PictureBox1.Image = My.Resources.EncLat_CTransv
        End If
        RefreshCargaPontual()
    End Sub

    ''' <summary>Point loads (ComboBox2 items 2 to 4) are F in kN, uniform loads q in kN/m.</summary>
    Public Sub RefreshCargaPontual()
        Dim point As Boolean = (ComboBox2.SelectedIndex >= 2)
        Label28.Text = If(point, "F", "q")
        Label18.Text = If(point, "F", "q")
        Label27.Text = If(point, " kN", " kN/m")
        Label6.Text = If(point, "kN", "kN/m")
    End Sub

    ''' <summary>
    ''' Reads the inputs, computes C1, C2, C3, Mcr and MfiEd through clsMcr for the global profile
    ''' and sets the LTB globals. Returns False, with a message, when an input is out of range.
    ''' </summary>
    Public Function Calculate() As Boolean
        kz = Val(txtKz.Text) : kw = Val(txtKw.Text)
        If kz < 0.5 Or kz > 1 Or kw < 0.5 Or kw > 1 Then
            MsgBox(T.T("kz and kw must lie between 0.5 and 1.0."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Return False
        End If
        If lficontr <= 0 Then
            MsgBox(T.T("Please enter buckling length between lateral restraints before defining the load."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Return False
        End If

        psi = 0 : loadvalue = 0 : moment = 0 : same = True
        If ComboBox1.SelectedIndex = 0 Then
            MomentDiagram = BendingMomentDiagramEnum.EndMomentLoad
            position_zg = PointOfLoadEnum.ShearCentre
        Else
            MomentDiagram = CType(ComboBox2.SelectedIndex + 1, BendingMomentDiagramEnum)
            If RadioButton1.Checked Then
                position_zg = PointOfLoadEnum.UpperFlange
            ElseIf RadioButton3.Checked Then
                position_zg = PointOfLoadEnum.LowerFlange
            Else
                position_zg = PointOfLoadEnum.ShearCentre
            End If
        End If
        Dim point As Boolean = (ComboBox1.SelectedIndex = 1 And ComboBox2.SelectedIndex >= 2)
        ' Point loads are kept in N, uniform loads in N/mm (the same number as kN/m).
        Dim factor As Double = If(point, 1000, 1)
        If ComboBox1.SelectedIndex = 0 Or WithEndMoments() Then
            psi = Val(TextBox1.Text)
            If psi < -1 Or psi > 1 Or TextBox1.Text = "" Then
                MsgBox(T.T("ψ must lie between -1 and 1."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Return False
            End If
        End If
        If WithEndMoments() Then
            loadvalue = Val(TextBox3.Text) * factor
            moment = Val(TextBox4.Text)
            If loadvalue = 0 Or moment = 0 Then
                MsgBox(T.T("Please enter the load and the end moment."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Return False
            End If
            If Not RadioButton4.Checked And Not RadioButton5.Checked Then
                MsgBox(T.T("Please say whether the end moment and the load bend the beam in the same sense."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Return False
            End If
            same = RadioButton4.Checked
        ElseIf ComboBox1.SelectedIndex = 1 Then
            loadvalue = Val(TextBox5.Text) * factor
            If loadvalue = 0 Then
                MsgBox(T.T("Please enter the load."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Return False
            End If
        End If

        Dim L As Double = lficontr
        Dim mcrCalc As New clsMcr(profile, dataFolder)
        Dim r As clsGeneric.DevolverValoresMcr
        ' The Mcr formula reads the shared zg, psi_f and zj, which CriticalMoment returns but does
        ' not set, so it runs again after they are stored.
        For i As Integer = 1 To 3
            r = mcrCalc.CriticalMoment(L, CType(position_zg, clsMcr.PointOfLoadEnum), kz, kw, psi, CType(MomentDiagram, clsMcr.BendingMomentDiagramEnum), loadvalue, moment * 1000000, same)
            mdlGlobal.zg = r.zg
            If profile.Type = clsSection.ProfileType.Iass Then
                mdlGlobal.psi_f = r.psi_f
                mdlGlobal.zj = r.zj
            End If
        Next
        C1 = r.C1 : C2 = r.C2 : C3 = r.C3 : Mcr = r.Mcr : zg = r.zg
        If MomentDiagram = BendingMomentDiagramEnum.EndMomentLoad Then
            MfiEd = 0
        Else
            MfiEd = mcrCalc.Moment_fi_Ed(L, psi, CType(MomentDiagram, clsMcr.BendingMomentDiagramEnum), loadvalue, moment * 1000000, same)
        End If

        M1_LT = moment
        same_LT = same
        psi_LT = psi
        load_LT = loadvalue
        Select Case MomentDiagram
            Case BendingMomentDiagramEnum.EndMomentLoad : BendingDiagrams_LT = BendingDiagramsEnum.EndMoments
            Case BendingMomentDiagramEnum.PinEndsAndUniformLoad : BendingDiagrams_LT = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_UniformLoad
            Case BendingMomentDiagramEnum.EndMomentsAndUniformLoad : BendingDiagrams_LT = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_UniformLoad
            Case BendingMomentDiagramEnum.EndMomentsAndPointLoad : BendingDiagrams_LT = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoadsAndEndMoments_PointLoad
            Case Else : BendingDiagrams_LT = BendingDiagramsEnum.MomentsDueToInPlaneLateralLoads_PointLoad
        End Select

        Label13.Text = "C1 = " & FormatarNum(C1, 3) & vbCrLf & "C2 = " & FormatarNum(C2, 3) & vbCrLf & "Mcr = " & FormatarNum(Math.Abs(Mcr * 10 ^ -6), 3) & " kN.m"
        Return True
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not Calculate() Then Exit Sub
        EncLat = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>Leaves the analysis (the caller stays hidden) and goes back to the main menu.</summary>
    Private Sub Abort_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abort_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Close()
        InitialMenu.Show()
    End Sub
End Class
