' Holds the shared state and calculations for localized fires. It saves and loads a fire
' definition as a tab-separated text file. It models the rate of heat release (RHR) over time,
' either from a user table or from a parametric growth, plateau and decay curve, and derives fire
' area, diameter, flame length and horizontal flame length from it. calc_maxQ must run first for
' the current fire index fl_CurSeparated, because it sets tg, tdecay, tfinal and fl_Qmax, which
' calc_Q, calc_Lf and the graph_ functions read. QfuncT picks the table or parametric path in
' every routine, and the save and open routines must agree on line order.
Imports System.Text
Imports System.IO

Module _FogoLocalizado
#Region "FogoLocalizado Modulo"

    ''' <summary>
    ''' Per-fire arrays have upper bound 7, so indices 0 to fl_MaxNumFL are valid. The code indexes
    ''' them by fl_CurSeparated, but the parametric path reads and writes only index 1 of fl_Afi and
    ''' fl_Qmax.
    ''' </summary>
    Public fl_Afi(7) As Double
    Public fl_AvisarLf(7) As Boolean
    Public fl_LfPeek(7) As Double
    Public fl_Definido(7) As Boolean
    Public fl_Definido_Afi(7) As Boolean
    Public fl_Q(7) As Double
    Public fl_D(7) As Double
    Public fl_Lf(7) As Double
    Public fl_MaxArea(7) As Double
    Public fl_MaxDiam(7) As Double
    Public fl_Area(7) As Double
    Public fl_MaxAreaFlag(7) As Boolean
    Public fl_Qmax(7) As Double

    ''' <summary>
    ''' Each element is cast to Double(,) and copied into tabelaQ whenever fl_NumSeparated is above
    ''' 1, so each used fire index must hold a two-row table.
    ''' </summary>
    Public TabelasQ(7)
    Public Const fl_MaxNumFL As Integer = 7
    ''' <summary>
    ''' Values above 1 make the table lookups switch to TabelasQ and add the fire index to graph
    ''' titles; fl_CurSeparated picks which fire the calculations work on.
    ''' </summary>
    Public fl_NumSeparated As Integer = 1
    Public fl_CurSeparated As Integer = 1

    Public fl_ChamaAtingeTecto(7) As Boolean
    Public fl_r(7) As Double

    ''' <summary>
    ''' tg, tdecay and tfinal are times in seconds written by calc_maxQ and read by calc_Q and the
    ''' per-second loops. fl_talfa is the time constant of the t-squared growth, and
    ''' fl_qfd*fl_Afi(1)*1000*1000 is the total energy that the 70/30 split in calc_maxQ divides.
    ''' </summary>
    Public fl_Av, fl_qfd, fl_H, fl_heq, fl_talfa, fl_RHRf, tg, tdecay, tfinal, fl_gama, fl_tmax, fl_Qc, fl_z0 As Double
    Public fl_z, fl_Lh, fl_Qh, fl_Qd, fl_zl, fl_y As Double

    Public fl_HFlag As Boolean = False
    Public fl_HFlagContinue As Boolean = False

    Public fl_Lf_H_t(7) As Double
    Public fl_Lf_t(7) As Double

    Public fl_Lhmax(7) As Double
    Public fl_Lhmax_t(7) As Double


    ''' <summary>
    ''' Row 0 holds times in minutes and row 1 RHR values that calc_Q multiplies by 1000*1000.
    ''' Columns must ascend in time. It starts as one zero column.
    ''' </summary>
    Public tabelaQ(,) As Double = New Double(1, 0) {}
    ''' <summary>
    ''' Set by fl_OpenFile from the qfunct field; True sends calc_Q, calc_maxQ, graph_Q and the area
    ''' logic down the table path.
    ''' </summary>
    Public QfuncT As Boolean = False

    ''' <summary>
    ''' Each flag is cleared by a successful save or open of the matching kind (user parameters or
    ''' table).
    ''' </summary>
    Public fl_SaveAsUser_Changes As Boolean = True
    Public fl_SaveAsQfunct_Changes As Boolean = True
    Public fl_SaveAsMultiple As Boolean = True

    ''' <summary>
    ''' Writes the parametric fire definition from the fl_Incêndio controls. Returns True after
    ''' writing, and also when Filename is empty, in which case nothing is written but the changes
    ''' flag is still cleared.
    ''' </summary>
    Function fl_SaveAsUser(ByVal Filename As String, ByVal AtingeTecto As Boolean, ByVal RouZ As String) As Boolean
        Try
            If (Filename <> "") Then
                Using sw As New StreamWriter(Filename, False, System.Text.Encoding.Default)
                    ' fl_OpenFile rejects any file whose first line differs from this header,
                    ' ignoring case.
                    sw.WriteLine("#localized fire 1.0")
                    If AtingeTecto Then
                        ' The first field names the model, chosen by AtingeTecto, and the second
                        ' tells fl_OpenFile which layout follows.
                        sw.WriteLine("hasemi" & vbTab & "qfunct=0")
                    Else
                        sw.WriteLine("heskestad" & vbTab & "qfunct=0")

                    End If
                    ' These sixteen lines are read back by fl_OpenFile in exactly this order and
                    ' field position, so adding or moving a value needs the same change there.
                    With fl_Incêndio
                        sw.WriteLine(.ComboBox1.SelectedIndex & vbTab & .ComboBox2.SelectedIndex & vbTab & .ComboBox2.Text & vbTab & .TextBox16.Text & vbTab & .TextBox11.Text)
                        sw.WriteLine(.TextBox19.Text & vbTab & mdlGlobal.Bool2Num(.RadioButton5.Checked) & vbTab & .TextBox17.Text & vbTab & mdlGlobal.Bool2Num(.RadioButton6.Checked) & vbTab & .TextBox21.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.RadioButton7.Checked) & vbTab & mdlGlobal.Bool2Num(.RadioButton8.Checked) & vbTab & .TextBox20.Text & vbTab & .TextBox18.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox1.Checked) & vbTab & .TextBox1.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox2.Checked) & vbTab & .TextBox2.Text & vbTab & mdlGlobal.Bool2Num(.RadioButton1.Checked) & vbTab & mdlGlobal.Bool2Num(.RadioButton2.Checked))
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox3.Checked) & vbTab & .TextBox3.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox4.Checked) & vbTab & .TextBox4.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox5.Checked) & vbTab & .TextBox5.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox6.Checked) & vbTab & .TextBox6.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox7.Checked) & vbTab & .TextBox7.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox8.Checked) & vbTab & .TextBox8.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox9.Checked) & vbTab & .TextBox9.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.CheckBox10.Checked) & vbTab & .TextBox10.Text & vbTab & mdlGlobal.Bool2Num(.CheckBox11.Checked))
                        sw.WriteLine(.TextBox14.Text & vbTab & .TextBox15.Text)
                        sw.WriteLine(.TextBox12.Text)
                        sw.WriteLine(mdlGlobal.Bool2Num(.RadioButton3.Checked) & vbTab & mdlGlobal.Bool2Num(.RadioButton4.Checked) & vbTab & .TextBox13.Text)
                    End With
                    ' Only the text after "=" is read back; the prefix is informative, and the
                    ' model field on the second line decides where it goes.
                    If AtingeTecto Then
                        sw.WriteLine("r=" & RouZ)
                    Else
                        sw.WriteLine("z=" & RouZ)
                    End If
                    sw.Close()
                End Using
            End If
            fl_SaveAsUser_Changes = False
            Return True
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Writes the table-driven definition: a header, the time/RHR rows from fl_xlQ's grid, an
    ''' "end_table" marker, one line from fl_Utilizador2, and the r= or z= line.
    ''' </summary>
    Function fl_SaveAsQfunct(ByVal Filename As String, ByVal AtingeTecto As Boolean, ByVal RouZ As String) As Boolean
        Try
            If (Filename <> "") Then
                Using sw As New StreamWriter(Filename, False, System.Text.Encoding.Default)
                    sw.WriteLine("#localized fire 1.0")
                    If AtingeTecto Then
                        sw.WriteLine("hasemi" & vbTab & "qfunct=1")
                    Else
                        sw.WriteLine("heskestad" & vbTab & "qfunct=1")
                    End If
                    Dim t As String, q As String
                    With fl_xlQ
                        ' Stops at RowCount - 2, so the grid's last row is never written; with 4
                        ' rows, rows 0 to 2 are saved.
                        For i As Int16 = 0 To .DataGridView1.RowCount - 2
                            t = .DataGridView1.Rows.Item(i).Cells(0).Value
                            q = .DataGridView1.Rows.Item(i).Cells(1).Value
                            ' An empty or Nothing cell is saved as "0" so each written row has two
                            ' numeric fields.
                            If (t = "") Then
                                t = "0"
                            End If
                            If (q = "") Then
                                q = "0"
                            End If
                            ' The trailing semicolon matches the form that fl_OpenFile rebuilds
                            ' before splitting.
                            sw.WriteLine(t & ";" & q & ";")
                        Next
                    End With
                    ' fl_OpenFile stops reading table rows at the first line containing this
                    ' marker.
                    sw.WriteLine("end_table")
                    With fl_Utilizador2
                        sw.WriteLine(.TextBox8.Text & vbTab & mdlGlobal.Bool2Num(.RadioButton1.Checked) & vbTab & .TextBox7.Text & vbTab & mdlGlobal.Bool2Num(.RadioButton2.Checked) & vbTab & .TextBox1.Text)
                    End With
                    If AtingeTecto Then
                        sw.WriteLine("r=" & RouZ)
                    Else
                        sw.WriteLine("z=" & RouZ)
                    End If
                    sw.Close()
                End Using
            End If
            fl_SaveAsQfunct_Changes = False
            Return True
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to save.") & vbCrLf & vbCrLf & T.T("Check if you have write permission!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try


        Return False
    End Function

    ''' <summary>
    ''' Loads a file written by fl_SaveAsUser or fl_SaveAsQfunct back into the forms, sets QfuncT,
    ''' and clears the matching changes flag. Returns True only when every expected line was read;
    ''' an empty Filename returns False.
    ''' </summary>
    Function fl_OpenFile(ByVal Filename As String) As Boolean
        Try
            If (Filename <> "") Then
                Using sr As New StreamReader(Filename, System.Text.Encoding.Default)
                    Dim Line As String = sr.ReadLine
                    ' An empty file gives Nothing here, and ToLower then throws, which lands in
                    ' the generic corrupted-file message.
                    If Line.ToLower <> "#localized fire 1.0" Then
                        err_message = T.T("Invalid thermal file!")
                        MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
                        ' Leaves the Try block, so the function falls through to Return False.
                        Exit Try
                    End If
                    Dim Line2 As String = sr.ReadLine
                    ' Line2 is kept because it is split again after the body is read, to pick the
                    ' model from its first field.
                    Dim p() As String = Line2.Split(vbTab)
                    ' Any second field other than the two handled values loads no body, and
                    ' reading then continues with the final r/z line.
                    Select Case p(1)
                        Case "qfunct=0"
                            QfuncT = False
                            With fl_Incêndio
                                ' LoadMe runs before the controls are filled, so anything it sets
                                ' is overwritten by the file's values.
                                .LoadMe(False)
                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                ' The text fields convert implicitly to the index; non-numeric
                                ' text throws and is reported as a corrupted file.
                                .ComboBox1.SelectedIndex = p(0)
                                .ComboBox2.SelectedIndex = p(1)
                                .ComboBox2.Text = p(2)
                                .TextBox16.Text = p(3)
                                .TextBox11.Text = p(4)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .TextBox19.Text = p(0)
                                .RadioButton5.Checked = mdlGlobal.Num2Bool(p(1))
                                .TextBox17.Text = p(2)
                                .RadioButton6.Checked = mdlGlobal.Num2Bool(p(3))
                                .TextBox21.Text = p(4)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .RadioButton7.Checked = mdlGlobal.Num2Bool(p(0))
                                .RadioButton8.Checked = mdlGlobal.Num2Bool(p(1))
                                .TextBox20.Text = p(2)
                                .TextBox18.Text = p(3)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox1.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox1.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox2.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox2.Text = p(1)
                                .RadioButton1.Checked = mdlGlobal.Num2Bool(p(2))
                                .RadioButton2.Checked = mdlGlobal.Num2Bool(p(3))

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox3.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox3.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox4.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox4.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox5.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox5.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox6.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox6.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox7.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox7.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox8.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox8.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox9.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox9.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .CheckBox10.Checked = mdlGlobal.Num2Bool(p(0))
                                .TextBox10.Text = p(1)
                                .CheckBox11.Checked = mdlGlobal.Num2Bool(p(2))

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .TextBox14.Text = p(0)
                                .TextBox15.Text = p(1)

                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .TextBox12.Text = p(0)


                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .RadioButton3.Checked = mdlGlobal.Num2Bool(p(0))
                                .RadioButton4.Checked = mdlGlobal.Num2Bool(p(1))
                                .TextBox13.Text = p(2)

                            End With
                        Case "qfunct=1"
                            QfuncT = True
                            With fl_xlQ
                                ' Resets the grid to a single row before appending the file's
                                ' rows, so the loaded rows follow that one row.
                                .DataGridView1.RowCount = 1
                                Do
                                    Line = sr.ReadLine
                                    ' End of file also ends the table, but the following
                                    ' fl_Utilizador2 read then gets Nothing and throws.
                                    If (Line Is Nothing) Then Exit Do
                                    If Line.Contains("end_table") Then Exit Do
                                    ' Normalizes tabs to semicolons so either separator works. For
                                    ' example, "1.5<tab>2" becomes "1.5;2;", splits to "1.5", "2",
                                    ' "", and with two grid columns the row gets "1.5" and "2".
                                    If Not Line.EndsWith(";") Then Line &= ";"
                                    Line = Line.Replace(vbTab, ";")
                                    Dim p2() As String = Line.Split(";")
                                    .DataGridView1.Rows.Add(p2.Take(.DataGridView1.ColumnCount).ToArray())
                                Loop While Line IsNot Nothing
                            End With

                            With fl_Utilizador2
                                Line = sr.ReadLine
                                p = Line.Split(vbTab)
                                .TextBox8.Text = p(0)
                                .RadioButton1.Checked = mdlGlobal.Num2Bool(p(1))
                                .TextBox7.Text = p(2)
                                .RadioButton2.Checked = mdlGlobal.Num2Bool(p(3))
                                .TextBox1.Text = p(4)
                            End With
                    End Select

                    ' The model word decides which object's TextBox1 receives the value after "="
                    ' on the final line.
                    p = Line2.Split(vbTab)
                    Select Case p(0)
                        Case "hasemi"
                            Line = sr.ReadLine
                            p = Split(Line, "=")
                            fl_AtingeTecto.TextBox1.Text = p(1)
                        Case "heskestad"
                            Line = sr.ReadLine
                            p = Split(Line, "=")
                            fl_nAtingeTecto.TextBox1.Text = p(1)
                    End Select

                    ' Only the flag for the layout just loaded is cleared; the other keeps its
                    ' state.
                    If QfuncT Then
                        fl_SaveAsQfunct_Changes = False
                    Else
                        fl_SaveAsUser_Changes = False
                    End If

                    ' Returning inside Using still disposes the reader.
                    Return True

                End Using
            End If
        Catch ex As Exception
            err_message = T.T("An error occurred while trying to open the file.") & vbCrLf & vbCrLf & T.T("The file is corrupted or it is not a valid compartment file!")
            MsgBox(err_message, MsgBoxStyle.Critical, T.T("Error"))
        End Try


        Return False
    End Function


    ''' <summary>
    ''' Returns the fire area over time for the current fire, sampled every 12 s, with time in
    ''' minutes in column 0 and area in column 1. It also sets fl_MaxArea, and it overwrites
    ''' fl_Q(fl_CurSeparated) as a scratch value.
    ''' </summary>
    Function graph_Area()

        Dim i, x, til2(), tq2(), tafi(), tdec As Double

        ReDim til2(tfinal)
        ReDim tq2(tfinal)
        ReDim tafi(tfinal)

        'areas e raios
        Dim AfiDef As Boolean = False


        ' Reset so the maximum reflects only this run.
        fl_MaxArea(fl_CurSeparated) = 0

        tdec = tdecay

        ' In table mode calc_maxQ sets tdecay to 0, so the area may grow up to tfinal.
        If tdec = 0 Then tdec = tfinal

        For tempo As Long = 0 To tfinal - 1
            fl_Q(fl_CurSeparated) = calc_Q(tempo)

            til2(tempo) = tempo

            ' The area is updated only before it reaches its cap and before tdec. Afterwards x
            ' keeps its last value, so the area never shrinks during decay.
            If AfiDef = False And tempo < tdec Then
                If QfuncT Then
                    ' The area scales with RHR so that the peak RHR gives fl_Afi. For example,
                    ' with Qmax 5e6 and Afi 10 the ratio is 5e5 per unit area, so Q = 2e6 gives x
                    ' = 4.
                    x = fl_Q(fl_CurSeparated) / (fl_Qmax(fl_CurSeparated) / fl_Afi(fl_CurSeparated))
                    If x >= fl_Afi(fl_CurSeparated) Then
                        x = fl_Afi(fl_CurSeparated)
                        AfiDef = True
                    End If
                Else
                    ' The area equals RHR divided by the heat release per unit area
                    ' (fl_RHRf*1000). For example, fl_RHRf = 250 and Q = 2e6 give x = 8, capped at
                    ' fl_Qmax(1) over the same divisor.
                    x = fl_Q(fl_CurSeparated) / (fl_RHRf * 1000)
                    If x >= fl_Qmax(1) / (fl_RHRf * 1000) Then
                        x = fl_Qmax(1) / (fl_RHRf * 1000)
                        AfiDef = True
                    End If
                End If
            End If

            fl_MaxArea(fl_CurSeparated) = Math.Max(fl_MaxArea(fl_CurSeparated), x)

            i = Math.Sqrt(4 * x / Math.PI)

            tafi(tempo) = x
        Next

        ' Row 0 holds the titles, and one row follows per 12 s step.
        Dim arr(tfinal / 12 + 1, 1) As Object

        'adiciona os dados
        If fl_NumSeparated > 1 Then
            arr(0, 0) = T.T("Area of the fire ") & fl_CurSeparated & " (Afi)"
            arr(0, 1) = T.T("Area of the fire ") & fl_CurSeparated & " (Afi)"
        Else
            arr(0, 0) = T.T("Area of the fire (Afi)")
            arr(0, 1) = T.T("Area of the fire (Afi)")
        End If

        ' Only every 12th second is kept. For example, tempo 24 goes to row 3 with time 0.4
        ' minutes.
        For tempo As Long = 0 To tfinal - 1 Step 12
            arr(tempo / 12 + 1, 0) = til2(tempo) / 60
            arr(tempo / 12 + 1, 1) = tafi(tempo)
        Next

        Return arr

    End Function

    ''' <summary>
    ''' Same area model as graph_Area, but it returns the equivalent circular diameter over time and
    ''' records its peak in fl_MaxDiam.
    ''' </summary>
    Function graph_Diam()

        Dim i, x, til2(), tq2(), tafi(), tdec As Double

        ReDim til2(tfinal)
        ReDim tq2(tfinal)
        ReDim tafi(tfinal)

        'areas e raios
        Dim AfiDef As Boolean = False

        ' Only the diameter maximum is cleared here. fl_MaxArea keeps the value from graph_Area.
        fl_MaxDiam(fl_CurSeparated) = 0

        tdec = tdecay

        If tdec = 0 Then tdec = tfinal

        For tempo As Long = 0 To tfinal - 1
            fl_Q(fl_CurSeparated) = calc_Q(tempo)

            til2(tempo) = tempo

            If AfiDef = False And tempo < tdec Then
                If QfuncT Then
                    x = fl_Q(fl_CurSeparated) / (fl_Qmax(fl_CurSeparated) / fl_Afi(fl_CurSeparated))
                    If x >= fl_Afi(fl_CurSeparated) Then
                        x = fl_Afi(fl_CurSeparated)
                        AfiDef = True
                    End If
                Else
                    x = fl_Q(fl_CurSeparated) / (fl_RHRf * 1000)
                    If x >= fl_Qmax(1) / (fl_RHRf * 1000) Then
                        x = fl_Qmax(1) / (fl_RHRf * 1000)
                        AfiDef = True
                    End If
                End If
            End If

            ' D = sqrt(4A/π); for example, A = π gives D = 2.
            i = Math.Sqrt(4 * x / Math.PI)

            fl_MaxDiam(fl_CurSeparated) = Math.Max(fl_MaxDiam(fl_CurSeparated), i)

            tafi(tempo) = i

        Next

        Dim arr(tfinal / 12 + 1, 1) As Object

        If fl_NumSeparated > 1 Then
            arr(0, 0) = T.T("Diameter of the fire ") & fl_CurSeparated & " (D)"
            arr(0, 1) = T.T("Diameter of the fire ") & fl_CurSeparated & " (D)"
        Else
            arr(0, 0) = T.T("Diameter of the fire (D)")
            arr(0, 1) = T.T("Diameter of the fire (D)")
        End If

        For tempo As Long = 0 To tfinal - 1 Step 12
            arr(tempo / 12 + 1, 0) = til2(tempo) / 60
            arr(tempo / 12 + 1, 1) = tafi(tempo)
        Next

        Return arr

    End Function

    ''' <summary>
    ''' Returns flame length over time from the area-derived diameter and the current RHR. A
    ''' constant ceiling-height series is added in two extra columns when the flame comes close to
    ''' fl_H.
    ''' </summary>
    Function graph_Lf()

        Dim i, x, til2(), tdec, tq(), za() As Double

        ReDim til2(tfinal)
        ReDim tq(tfinal)
        ReDim za(tfinal)

        'areas e raios
        Dim AfiDef As Boolean = False

        tdec = tdecay

        If tdec = 0 Then tdec = tfinal

        For tempo As Long = 0 To tfinal - 1
            fl_Q(fl_CurSeparated) = calc_Q(tempo)

            til2(tempo) = tempo

            If AfiDef = False And tempo < tdec Then
                If QfuncT Then
                    x = fl_Q(fl_CurSeparated) / (fl_Qmax(fl_CurSeparated) / fl_Afi(fl_CurSeparated))
                    If x >= fl_Afi(fl_CurSeparated) Then
                        x = fl_Afi(fl_CurSeparated)
                        AfiDef = True
                    End If
                Else
                    x = fl_Q(fl_CurSeparated) / (fl_RHRf * 1000)
                    If x >= fl_Qmax(1) / (fl_RHRf * 1000) Then
                        x = fl_Qmax(1) / (fl_RHRf * 1000)
                        AfiDef = True
                    End If
                End If
            End If

            i = Math.Sqrt(4 * x / Math.PI)

            ' Flame length = -1.02·D + 0.0148·Q^0.4 with Q as computed by calc_Q. For example, D =
            ' 2 and Q = 4e6 give about -2.04 + 6.47 = 4.43.
            tq(tempo) = -1.02 * i + 0.0148 * fl_Q(fl_CurSeparated) ^ (0.4)

            ' Small fires make the correlation negative; a negative length is clamped to 0.
            If tq(tempo) < 0 Then tq(tempo) = 0

            za(tempo) = fl_H

        Next

        ' The branch below reads fl_Lf, which is set by calc_Lf, so calc_Lf must have run for this
        ' fire. The ceiling series is added when the peak flame is within 2 of fl_H or when
        ' several fires exist.
        Dim arr(tfinal / 12 + 1, 1) As Object

        'adiciona os dados
        If fl_Lf(fl_CurSeparated) + 2 < fl_H And fl_NumSeparated = 1 Then
            'se lf(t)+2<H

            'então só temos 2 colunas

            If fl_NumSeparated > 1 Then
                arr(0, 0) = T.T("Flame Length ") & fl_CurSeparated & " (Lf)"
                arr(0, 1) = T.T("Flame Length ") & fl_CurSeparated & " (Lf)"
            Else
                arr(0, 0) = T.T("Flame Length (Lf)")
                arr(0, 1) = T.T("Flame Length (Lf)")
            End If

            For tempo As Long = 0 To tfinal - 1 Step 12
                arr(tempo / 12 + 1, 0) = til2(tempo) / 60
                arr(tempo / 12 + 1, 1) = tq(tempo)
            Next
        Else
            'se lf(t)+2>=H

            'então temos 4 colunas

            ReDim arr(tfinal / 12 + 1, 3)

            If fl_NumSeparated > 1 Then
                arr(0, 0) = T.T("Flame Length ") & fl_CurSeparated & " (Lf)"
                arr(0, 1) = T.T("Flame Length ") & fl_CurSeparated & " (Lf)"
            Else
                arr(0, 0) = T.T("Flame Length (Lf)")
                arr(0, 1) = T.T("Flame Length (Lf)")
            End If

            ' Columns 2 and 3 repeat the sample times and hold fl_H, drawing the ceiling as a flat
            ' line.
            arr(0, 2) = T.T("Ceiling (H)")
            arr(0, 3) = T.T("Ceiling (H)")

            For tempo As Long = 0 To tfinal - 1 Step 12
                arr(tempo / 12 + 1, 0) = til2(tempo) / 60
                arr(tempo / 12 + 1, 1) = tq(tempo)

                arr(tempo / 12 + 1, 2) = til2(tempo) / 60
                arr(tempo / 12 + 1, 3) = za(tempo)
            Next
        End If


        Return arr

    End Function

    ''' <summary>
    ''' Returns the RHR curve for graphing. In table mode it returns the table's points as stored.
    ''' In parametric mode it samples calc_Q every 12 s, and when ventilation limits the peak it
    ''' adds a second, fuel-controlled curve in columns 2 and 3.
    ''' </summary>
    Function graph_Q()

        Dim Return_Array(0, 1)

        Dim i As Long

        If QfuncT Then
            If fl_NumSeparated > 1 Then
                ' Each fire has its own table when several fires exist; otherwise the current
                ' tabelaQ is used.
                tabelaQ = DirectCast(TabelasQ(fl_CurSeparated), Double(,))
            End If

            ' One title row plus one row per table column.
            ReDim Return_Array(1 + tabelaQ.GetLength(1), 1)

            'cabeçalho para os gráficos
            If fl_NumSeparated > 1 Then
                Return_Array(0, 0) = "RHR " & fl_CurSeparated & "               "
                Return_Array(0, 1) = "RHR " & fl_CurSeparated & "               "
            Else
                Return_Array(0, 0) = "RHR                 "
                Return_Array(0, 1) = "RHR                 "
            End If

            For i = 0 To tabelaQ.GetLength(1) - 1

                ' Table values are passed through unscaled, unlike the parametric path, which
                ' divides by 1000*1000.
                Return_Array(i + 1, 0) = tabelaQ(0, i)
                Return_Array(i + 1, 1) = tabelaQ(1, i)

            Next
        Else

            ' Despite its name, this is the fuel-controlled peak RHR: area times heat release per
            ' unit area.
            Dim Afi As Double = fl_Afi(1) * fl_RHRf * 1000
            ' Ventilation-limited RHR from opening area fl_Av and height fl_heq, in the same units
            ' as fl_Qmax.
            Dim Qvent As Double = 1.4000000000000004 * fl_Av * Math.Sqrt(fl_heq) * (1000 * 1000)
            Dim tq(), TempMedioMax, tempTMax, tdecTMax, tempFinal, Qlf, Qc As Double


            ' Exact equality holds only when calc_maxQ kept Qvent as fl_Qmax(1), which is the case
            ' that gets the extra comparison curve.
            If fl_Qmax(1) = Qvent Then
                ReDim Return_Array(tfinal / 12 + 1, 3)
            Else
                ReDim Return_Array(tfinal / 12 + 1, 1)
            End If

            'cabeçalho para os gráficos
            Return_Array(0, 0) = "RHR                 "
            Return_Array(0, 1) = "RHR                 "

            For tempo As Long = 0 To tfinal - 1 Step 12

                Return_Array(tempo / 12 + 1, 0) = tempo / 60
                ' For example, tempo 600 goes to row 51 at 10 minutes with RHR divided by
                ' 1000*1000 and rounded to four decimals.
                Return_Array(tempo / 12 + 1, 1) = Math.Round(calc_Q(tempo) / (1000 * 1000), 4)

            Next

            If fl_Qmax(1) = Qvent Then

                Return_Array(0, 0) = T.T("Ventilation controlled")
                Return_Array(0, 1) = T.T("Ventilation controlled")
                Return_Array(0, 2) = T.T("Fuel controlled")
                Return_Array(0, 3) = T.T("Fuel controlled")

                ' Repeats calc_maxQ's energy logic with the fuel-controlled peak, using local
                ' times so that tg, tdecay and tfinal stay untouched.
                Qlf = Afi
                tempTMax = Math.Sqrt(fl_talfa ^ 2 * Qlf / (1000 * 1000))
                TempMedioMax = 1000 * 1000 / (3 * fl_talfa ^ 2) * tempTMax ^ 3

                'calculo

                If TempMedioMax > 0.7 * fl_qfd * (1000 * 1000) * fl_Afi(1) Then
                    tdecTMax = (3 * fl_talfa ^ 2 * 0.7 * fl_qfd * (1000 * 1000) * fl_Afi(1) / (1000 * 1000)) ^ (1 / 3)
                    Qc = 1000 * 1000 * (tdecTMax / fl_talfa) ^ 2
                    If Qc < Afi Then
                        Qlf = Qc
                        tempTMax = Math.Sqrt(fl_talfa ^ 2 * Qlf / (1000 * 1000))
                    End If

                Else
                    tdecTMax = tempTMax + (0.7 * fl_qfd * (1000 * 1000) * fl_Afi(1) - (1000 * 1000 / (3 * fl_talfa ^ 2) * tempTMax ^ 3)) / (Qlf)
                End If

                ' The linear decay is a triangle holding the remaining 30% of the energy, so its
                ' length is 2·0.3·E/Qlf.
                tempFinal = tdecTMax + 2 * (0.3 * fl_qfd * (1000 * 1000) * fl_Afi(1)) / Qlf
                ReDim tq(tfinal)

                ' Fills the growth, plateau and decay segments of the fuel-controlled curve second
                ' by second.
                For tempo As Long = 0 To tempFinal
                    Select Case tempo
                        Case Is < tempTMax
                            tq(tempo) = 1000 * 1000 * (tempo / fl_talfa) ^ 2
                        Case Is < tdecTMax
                            tq(tempo) = Qlf
                        Case Else
                            tq(tempo) = Qlf * (tempo - tempFinal) / (tdecTMax - tempFinal)
                    End Select
                Next

                For tempo As Long = 0 To tfinal - 1 Step 12
                    Return_Array(tempo / 12 + 1, 2) = tempo / 60
                    Return_Array(tempo / 12 + 1, 3) = tq(tempo) / (1000 * 1000)
                Next
            End If

        End If

        Return Return_Array
    End Function


    ''' <summary>
    ''' Returns the RHR at time t in seconds for the current fire, in the units of fl_Qmax. Table
    ''' mode interpolates the table; parametric mode uses t-squared growth, a plateau and linear
    ''' decay.
    ''' </summary>
    Function calc_Q(ByVal t As Double) As Double

        If QfuncT Then
            Dim i As Long

            If fl_NumSeparated > 1 Then
                tabelaQ = DirectCast(TabelasQ(fl_CurSeparated), Double(,))
            End If

            ' Table times are in minutes, so t is converted before the search.
            t = t / 60

            For i = 0 To tabelaQ.GetLength(1) - 1

                ' Interpolates between the first entry later than t and the entry before it, so
                ' table times must ascend. When no entry is later than t, or t is before the first
                ' entry, the result stays 0.
                If tabelaQ(0, i) > t Then

                    ' interpol receives the bracketing times, t, and the bracketing RHRs; the
                    ' result is scaled by 1000*1000.
                    If i > 0 Then calc_Q = interpol(tabelaQ(0, i - 1), t, tabelaQ(0, i), tabelaQ(1, i - 1), tabelaQ(1, i)) * (1000 * 1000)

                    Exit For

                End If

            Next

        Else

            ' Growth gives 1000*1000·(t/fl_talfa)², so t = 150 with fl_talfa = 300 gives 250000.
            ' In the decay, Qmax 5e6, tdecay 1000, tfinal 2000 and t = 1500 give
            ' 5e6·(-500)/(-1000) = 2.5e6.
            Select Case t
                Case Is < tg     'Tmax,lf

                    calc_Q = 1000 * 1000 * (t / fl_talfa) ^ 2

                Case Is < tdecay    'tmax,lf

                    calc_Q = fl_Qmax(1)

                Case Is > tfinal     'tfinal

                    calc_Q = 0

                Case Else

                    calc_Q = fl_Qmax(1) * (t - tfinal) / (tdecay - tfinal)

            End Select

        End If

    End Function

    ''' <summary>
    ''' Sets fl_Qmax and the phase times tg, tdecay and tfinal for the current fire. It must run
    ''' before calc_Q, calc_Lf and the graph_ functions.
    ''' </summary>
    Sub calc_maxQ()


        ' Zeroed so the table maximum search starts fresh; any table with a positive RHR raises
        ' it.
        fl_Qmax(fl_CurSeparated) = 0

        If QfuncT Then

            Dim i As Long

            If fl_NumSeparated > 1 Then
                tabelaQ = DirectCast(TabelasQ(fl_CurSeparated), Double(,))
            End If

            ' In table mode tfinal is the last table time converted from minutes to seconds, and
            ' Qmax is the largest RHR converted from MW to W. tdecay is set to 0 so that the area
            ' grows until tfinal. tg is not changed here and keeps its earlier value.
            tfinal = tabelaQ(0, tabelaQ.GetLength(1) - 1) * 60
            tdecay = 0

            For i = 0 To tabelaQ.GetLength(1) - 1

                If tabelaQ(1, i) > fl_Qmax(fl_CurSeparated) Then
                    fl_Qmax(fl_CurSeparated) = tabelaQ(1, i)
                End If

            Next

            fl_Qmax(fl_CurSeparated) = fl_Qmax(fl_CurSeparated) * (1000 * 1000)
        Else
            Dim Qafi As Double = fl_Afi(1) * fl_RHRf * 1000
            Dim Qvent As Double = 1.4000000000000004 * fl_Av * Math.Sqrt(fl_heq) * (1000 * 1000)
            Dim T1DecayBurning As Double, tVent As Double
            ' The peak is the smaller of the fuel-controlled and ventilation-controlled RHR.
            fl_Qmax(1) = Math.Min(Qafi, Qvent)

            ' With no opening data the ventilation limit is ignored and the fuel-controlled value
            ' is used.
            If fl_Av = 0 Or fl_heq = 0 Then fl_Qmax(1) = Qafi

            'Calculos

            tg = Math.Sqrt(fl_talfa ^ 2 * fl_Qmax(1) / (1000 * 1000))
            ' Energy released by t-squared growth up to tg: the integral of
            ' 1000*1000·(t/fl_talfa)², which equals 1000*1000·tg³/(3·fl_talfa²).
            T1DecayBurning = 1000 * 1000 / (3 * fl_talfa ^ 2) * tg ^ 3

            ' If growth alone would exceed 70% of the fire load, decay starts at the moment growth
            ' reaches that 70%, found by solving the cubic for t.
            If T1DecayBurning > 0.7 * fl_qfd * (1000 * 1000) * fl_Afi(1) Then
                tdecay = (3 * fl_talfa ^ 2 * 0.7 * fl_qfd * (1000 * 1000) * fl_Afi(1) / (1000 * 1000)) ^ (1 / 3)
                tVent = 1000 * 1000 * (tdecay / fl_talfa) ^ 2
                ' When the RHR at that moment is below the peak, the peak is lowered to it and
                ' growth ends right at the decay start, so tg equals tdecay.
                If tVent < fl_Qmax(1) Then
                    fl_Qmax(1) = tVent
                    tg = Math.Sqrt(fl_talfa ^ 2 * fl_Qmax(1) / (1000 * 1000))
                    tdecay = tg
                End If
            Else
                ' Otherwise the plateau lasts long enough to release the rest of the 70% at
                ' fl_Qmax(1). For example, with fl_talfa 300, Qmax 4e6 and a total of 5e9, tg =
                ' 600, growth gives 8e8, and tdecay = 600 + (3.5e9 - 8e8)/4e6 = 1275.
                tdecay = tg + (0.7 * fl_qfd * (1000 * 1000) * fl_Afi(1) - (1000 * 1000 / (3 * fl_talfa ^ 2) * tg ^ 3)) / (fl_Qmax(1))
            End If

            ' The decay triangle releases the last 30%; continuing the example, tfinal = 1275 +
            ' 2·1.5e9/4e6 = 2025.
            tfinal = tdecay + 2 * (0.3 * fl_qfd * (1000 * 1000) * fl_Afi(1)) / fl_Qmax(1)
        End If
    End Sub

    ''' <summary>
    ''' Scans the current fire second by second to find the peak flame length and when it occurs
    ''' (fl_Lf, fl_Lf_t), and when it first exceeds fl_H (fl_Lf_H_t). If the flame exceeds the
    ''' ceiling, it also finds the peak horizontal flame length fl_Lhmax and its time.
    ''' </summary>
    Sub calc_Lf()

        Dim x, y, i, lf_n, tq_n As Double
        Dim AfiDef As Boolean = False
        Dim LfMaiorFlag As Boolean = False

        Dim avisado As Boolean = True

        ' Results for this fire are reset so that a fire that never reaches the ceiling leaves
        ' fl_Lf_H_t at 0, which skips the horizontal-flame pass.
        fl_Lf(fl_CurSeparated) = 0
        fl_Lf_t(fl_CurSeparated) = 0
        fl_Lf_H_t(fl_CurSeparated) = 0
        fl_AvisarLf(fl_CurSeparated) = False

        Dim msg As String

        Dim tdec As Double = tdecay

        ' In table mode tdecay is 0, so flame growth is tracked until tfinal.
        If tdec = 0 Then tdec = tfinal

        For tempo As Long = 0 To tfinal - 1
            fl_Q(fl_CurSeparated) = calc_Q(tempo)

            ' lf_n is a running maximum taken only while the area still grows; after that it stays
            ' fixed.
            If AfiDef = False And tempo < tdec Then

                If QfuncT Then
                    x = fl_Q(fl_CurSeparated) / (fl_Qmax(fl_CurSeparated) / fl_Afi(fl_CurSeparated))
                    If x >= fl_Afi(fl_CurSeparated) Then
                        x = fl_Afi(fl_CurSeparated)
                        AfiDef = True
                    End If
                Else
                    x = fl_Q(fl_CurSeparated) / (fl_RHRf * 1000)
                    If x >= fl_Qmax(1) / (fl_RHRf * 1000) Then
                        x = fl_Qmax(1) / (fl_RHRf * 1000)
                        AfiDef = True
                    End If
                End If

                y = Math.Sqrt(4 * x / Math.PI)

                lf_n = Math.Max(-1.02 * y + 0.0148 * fl_Q(fl_CurSeparated) ^ (0.4), lf_n)
            End If

            y = Math.Sqrt(4 * x / Math.PI)

            ' tq_n is the flame length at this second, using the last area reached.
            tq_n = -1.02 * y + 0.0148 * fl_Q(fl_CurSeparated) ^ (0.4)

            ' fl_AvisarLf records that the tracked maximum ever exceeded the current flame length.
            If lf_n > tq_n Then
                fl_AvisarLf(fl_CurSeparated) = True
            End If

            ' Records only the first second at which the tracked flame length passes the ceiling
            ' height.
            If LfMaiorFlag = False And lf_n > fl_H Then
                LfMaiorFlag = True
                fl_Lf_H_t(fl_CurSeparated) = tempo
            End If

            ' fl_Lf_t takes the second at which the running maximum last increased.
            If lf_n > fl_Lf(fl_CurSeparated) Then
                If avisado Then
                    msg = ""
                    msg = T.T("The maximum flame length calculated is greater than the flame length corresponding to the RHR peek value!")
                    avisado = False
                End If
                fl_Lf(fl_CurSeparated) = lf_n
                fl_Lf_t(fl_CurSeparated) = tempo
            End If
        Next

        ' When calc_maxQ shortened the growth (tdecay = tg) and no later peak time was found, the
        ' peak time is set to the end of growth.
        If tdecay = tg And fl_Lf_t(fl_CurSeparated) = 0 Then
            fl_Lf_t(fl_CurSeparated) = tg
        End If

        'calcula o lhmax
        If fl_Lf_H_t(fl_CurSeparated) <> 0 Then

            fl_Lhmax(fl_CurSeparated) = 0
            Dim lhmax As Double

            For tempo As Long = 0 To tfinal - 1

                fl_Q(fl_CurSeparated) = calc_Q(tempo)

                ' Dimensionless RHR Q/(1110·1000·H^2.5). For example, H = 4 gives H^2.5 = 32, so Q
                ' = 3.552e7 gives 1.
                i = fl_Q(fl_CurSeparated) / (1110 * 1000 * (fl_H ^ 2.5))

                ' Horizontal flame length under the ceiling is 2.9·H·Q*^0.33 - H. With Q* = 1 and
                ' H = 4 this gives 7.6, and its largest value sets fl_Lhmax and fl_Lhmax_t.
                lhmax = 2.9 * fl_H * i ^ 0.33 - fl_H

                If lhmax > fl_Lhmax(fl_CurSeparated) Then
                    fl_Lhmax(fl_CurSeparated) = lhmax
                    fl_Lhmax_t(fl_CurSeparated) = tempo
                End If
            Next
        End If

    End Sub

#End Region

End Module
