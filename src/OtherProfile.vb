''' <summary>
''' Dialog in which the user defines a profile of their own. On OK the profile is stored in
''' user.dat through clsUserProfiles (fields as GetProfileProps reads them) and its name becomes
''' selected_section_name, so the caller can list and select it.
''' </summary>
Public Class OtherProfile
    ''' <summary>
    ''' One instance serves both the replace question in OK_Button_Click and the store in
    ''' StoreProfile.
    ''' </summary>
    Dim UserProfiles As New clsUserProfiles()

    Private Sub OtherProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lays out the boxes for whichever type is checked when the dialog opens, so the form
        ' matches that type from the start.
        RefreshInputs()
    End Sub

    Private Sub Type_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged
        RefreshInputs()
    End Sub

    ''' <summary>Shows the dimensions the chosen section type needs, with their captions.</summary>
    Private Sub RefreshInputs()
        ' Slot 3 has no Label control, so the loop below puts that caption on CcLabel8, the only
        ' caption here with subscript markup.
        Dim rows As Label() = {Label2, Label3, Label4, Nothing, Label5, Label6, Label7, Label8}
        Dim boxes As TextBox() = {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8}
        Dim captions As String()
        ' There are eight captions per type, one per box, and an empty caption hides both the
        ' label and the box. For example, RadioButton3 keeps only slots 0 and 2 (d and t), so the
        ' user sees two boxes.
        If RadioButton1.Checked Then
            captions = {"h (mm):", "b (mm):", "tw (mm):", "t<sub>f</sub> (mm):", "r (mm):", "", "", ""}
        ElseIf RadioButton6.Checked Then
            captions = {"h (mm):", "b1, upper flange (mm):", "tw (mm):", "t<sub>1</sub>, upper flange (mm):", "r (mm):", "", "b2, lower flange (mm):", "t2, lower flange (mm):"}
        ElseIf RadioButton2.Checked Then
            captions = {"h (mm):", "b (mm):", "t (mm):", "", "r0, outer radius (mm):", "ri, inner radius (mm):", "", ""}
        ElseIf RadioButton3.Checked Then
            captions = {"d (mm):", "", "t (mm):", "", "", "", "", ""}
        ElseIf RadioButton4.Checked Then
            captions = {"h (mm):", "b (mm):", "", "", "", "", "", ""}
        Else
            captions = {"d (mm):", "", "", "", "", "", "", ""}
        End If
        For i As Integer = 0 To 7
            If rows(i) Is Nothing Then
                CcLabel8.Text = captions(i) : CcLabel8.Visible = captions(i) <> ""
            Else
                rows(i).Text = captions(i) : rows(i).Visible = captions(i) <> ""
            End If
            boxes(i).Visible = captions(i) <> ""
        Next
        ' Welded hollow sections have no corner radii.
        If RadioButton2.Checked And RadioButton9.Checked Then
            Label5.Visible = False : TextBox5.Visible = False : Label6.Visible = False : TextBox6.Visible = False
        End If
        ' Cold-formed applies to hollow sections only.
        RadioButton8.Enabled = RadioButton2.Checked Or RadioButton3.Checked
        ' Setting RadioButton7 raises Fabrication_CheckedChanged. That handler only calls back
        ' here for RadioButton2, where RadioButton8 stays enabled, so this line cannot fire again
        ' from it.
        If RadioButton8.Checked And Not RadioButton8.Enabled Then RadioButton7.Checked = True
    End Sub

    Private Sub Fabrication_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged, RadioButton8.CheckedChanged, RadioButton9.CheckedChanged
        ' A fabrication change only alters the layout for RHS/SHS, whose radius boxes depend on
        ' welding.
        If RadioButton2.Checked Then RefreshInputs()
    End Sub

    ''' <summary>Type code of user.dat field 1 (ProfileFormRolled).</summary>
    Private Function TypeCode() As Integer
        ' The checks run in order, so the first checked type wins, and RadioButton6 falls through
        ' to Iass. RM_BendingCompression turns this stored field 1 back into a section type.
        If RadioButton1.Checked Then Return ProfileFormRolled.IPE_IPN_IPEaa_HE_UB_UC
        If RadioButton2.Checked Then Return ProfileFormRolled.RHS_or_SHS_hot
        If RadioButton3.Checked Then Return ProfileFormRolled.CHS_hot
        If RadioButton4.Checked Then Return ProfileFormRolled.Solid_rectangular
        If RadioButton5.Checked Then Return ProfileFormRolled.Solid_circular
        Return ProfileFormRolled.Iass
    End Function

    ''' <summary>
    ''' Fabrication code of user.dat field 7 as GetProfileProps reads it: hollow sections 0
    ''' cold-formed, 1 hot-finished, 2 welded; the others 0 rolled, 1 welded.
    ''' </summary>
    Private Function FabricationCode() As Integer
        If RadioButton2.Checked Or RadioButton3.Checked Then
            If RadioButton8.Checked Then Return 0
            If RadioButton9.Checked Then Return 2
            Return 1
        End If
        Return If(RadioButton9.Checked, 1, 0)
    End Function

    ''' <summary>Stores the profile in user.dat (replacing one of the same name). False when an input is missing.</summary>
    Public Function StoreProfile() As Boolean
        ' Trimming makes a name of blanks count as empty. OK_Button_Click tests this same trimmed
        ' text for an existing profile.
        Dim name As String = txtName.Text.Trim
        If name = "" Or name.Contains(";") Then
            MsgBox(T.T("Please enter a name for the profile (without ';')."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Return False
        End If
        ' Only visible boxes are required. Val gives 0 for empty or non-numeric text, so such text
        ' also fails. The radii in TextBox5 and TextBox6 are not checked and may be 0.
        For Each tb As TextBox In {TextBox1, TextBox2, TextBox3, TextBox4, TextBox7, TextBox8}
            If tb.Visible And Val(tb.Text) <= 0 Then
                MsgBox(T.T("Please enter all the dimensions of the profile (mm)."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : tb.Focus() : Return False
            End If
        Next

        ' d holds user.dat fields 2 to 9 in order (field = index + 2), so the fabrication code at
        ' index 5 is field 7 for every type.
        Dim d(7) As String
        Dim fab As String = CStr(FabricationCode())
        Dim h As String = Val(TextBox1.Text), b As String = Val(TextBox2.Text), tw As String = Val(TextBox3.Text)
        Dim tf As String = Val(TextBox4.Text), r As String = Val(TextBox5.Text), ri As String = Val(TextBox6.Text)
        Dim b2 As String = Val(TextBox7.Text), t2 As String = Val(TextBox8.Text)
        Select Case TypeCode()
            ' Example: an RHS gives {h, b, t, r0, ri, fab, "", ""}. For a CHS the diameter comes
            ' from TextBox1, and the thickness from TextBox3 moves to index 1.
            Case ProfileFormRolled.IPE_IPN_IPEaa_HE_UB_UC : d = {h, b, tw, tf, r, fab, "", ""}
            Case ProfileFormRolled.RHS_or_SHS_hot : d = {h, b, tw, r, ri, fab, "", ""}
            Case ProfileFormRolled.CHS_hot : d = {h, tw, "", "", "", fab, "", ""}
            Case ProfileFormRolled.Solid_rectangular : d = {h, b, "", "", "", fab, "", ""}
            Case ProfileFormRolled.Solid_circular : d = {h, "", "", "", "", fab, "", ""}
            ' Iass order: h, b1, b2, tw, t1, fab, t2, r.
            Case Else : d = {h, b, b2, tw, tf, fab, t2, r}
        End Select

        ' The folder is created before the store writes into it.
        If Not My.Computer.FileSystem.DirectoryExists(dataFolder) Then My.Computer.FileSystem.CreateDirectory(dataFolder)
        ' Update for a known name and AddNew otherwise, so one name keeps one record.
        If UserProfiles.Exist(name) Then
            UserProfiles.Update(name, TypeCode(), d(0), d(1), d(2), d(3), d(4), d(5), d(6), d(7))
        Else
            UserProfiles.AddNew(name, TypeCode(), d(0), d(1), d(2), d(3), d(4), d(5), d(6), d(7))
        End If
        ' Set only after a successful store, so a failed attempt leaves the caller's selection as
        ' it was.
        selected_section_name = name
        Return True
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' This is asked before StoreProfile validates. Answering No keeps the dialog open so
        ' another name can be typed.
        If UserProfiles.Exist(txtName.Text.Trim) Then
            If MsgBox(T.T("A profile with this name exists already. Replace it?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        ' On a failed check the dialog stays open; for a missing dimension, focus is already on
        ' that box.
        If Not StoreProfile() Then Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
