''' <summary>
''' Keeps user-defined cross-sections in user.dat under dataFolder, one semicolon-delimited row
''' each: name, numeric type code, eight data fields and the save date. Every method reopens and
''' scans the file with TextFieldParser and matches the first field against a name, ignoring case.
''' Remove and Update build the whole new file in memory, then delete and rewrite it, while AddNew
''' appends without checking for an existing name, which Exist can report. The two Populate methods
''' filter names by type code using other_profile and Navigation.HasThermalOnly, and GetProfileProps
''' turns a row into a clsSection.
''' </summary>
Public Class clsUserProfiles

    ''' <summary>
    ''' Each kept row is re-emitted from its first ten fields plus today's date, so the stored date
    ''' is replaced and any later fields are dropped.
    ''' </summary>
    Public Sub Remove(name As String)
        Dim pol(), delimit As String
        Dim NewFile As String = ""

        delimit = ";"
        ' A missing user.dat holds nothing to remove. A row with fewer than ten fields fails at pol(9).
        If Not My.Computer.FileSystem.FileExists(dataFolder & "\user.dat") Then Exit Sub
        Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser(dataFolder & "\user.dat")
            MyReader2.SetDelimiters(delimit)
            ReDim Preserve pol(9)
            While Not MyReader2.EndOfData

                pol = MyReader2.ReadFields()
                ' Every row with a matching name is skipped, so duplicates are all removed.
                If pol(0).ToLower = name.ToLower Then
                    Continue While
                End If

                If NewFile = "" Then
                    NewFile = pol(0) & ";" & pol(1) & ";" & pol(2) & ";" & pol(3) & ";" & pol(4) & ";" & pol(5) & ";" & pol(6) & ";" & pol(7) & ";" & pol(8) & ";" & pol(9) & ";" & Now.Date & vbCrLf
                Else
                    NewFile = NewFile & pol(0) & ";" & pol(1) & ";" & pol(2) & ";" & pol(3) & ";" & pol(4) & ";" & pol(5) & ";" & pol(6) & ";" & pol(7) & ";" & pol(8) & ";" & pol(9) & ";" & Now.Date & vbCrLf
                End If

            End While
        End Using

        ' If every row matched, NewFile is empty and user.dat is left as an empty file rather than
        ' deleted.
        My.Computer.FileSystem.DeleteFile(dataFolder & "\user.dat")
        My.Computer.FileSystem.WriteAllText(dataFolder & "\user.dat", NewFile, False)
    End Sub

    ''' <summary>
    ''' Returns True at the first row whose name matches, ignoring case; a missing file gives False.
    ''' </summary>
    Public Function Exist(ByVal name As String) As Boolean
        Dim pol(), delimit As String

        If Not My.Computer.FileSystem.FileExists(dataFolder & "\user.dat") Then
            Return False
        End If

        delimit = ";"
        Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser(dataFolder & "\user.dat")
            MyReader2.SetDelimiters(delimit)

            While Not MyReader2.EndOfData

                pol = MyReader2.ReadFields()
                If pol(0).ToLower = name.ToLower Then
                    Return True
                End If

            End While
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Adds each stored name whose type code suits the current selection. Type codes follow
    ''' GetProfileProps: 0 I, 1 RHS_or_SHS, 2 CHS, 3 RHS_or_SHS_solid, 4 CHS_solid, 5 Iass.
    ''' </summary>
    Public Sub PopulateComboBox(L As System.Windows.Forms.ComboBox)
        Dim pol(), delimit As String

        If Not My.Computer.FileSystem.FileExists(dataFolder & "\user.dat") Then
            Exit Sub
        End If

        delimit = ";"
        Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser(dataFolder & "\user.dat")
            MyReader2.SetDelimiters(delimit)

            While Not MyReader2.EndOfData

                pol = MyReader2.ReadFields()

                ' pol(1) is a string compared with numbers, so it is converted to a number and a
                ' non-numeric code throws. Thermal-only mode accepts codes 0 to 4, so Iass rows
                ' are left out.
                If Not Navigation.HasThermalOnly Then
                    If other_profile = 100 Then 'I and U
                        If (pol(1) <= 2 Or pol(1) = 5) Then
                            L.Items.Add(pol(0))
                        End If
                    ElseIf other_profile = 5 Then 'L
                        If pol(1) <= 0 Then
                            L.Items.Add(pol(0))
                        End If
                    ElseIf other_profile = 8 Or other_profile = 7 Then 'Bar and RHS/SHS solid
                        ' Or and And evaluate both sides, so pol(7) is read for every row here and
                        ' a row with fewer than eight fields throws. pol(7) is the fabrication
                        ' code, and only an Iass row with code 1 passes alongside type 0.
                        If (pol(1) <= 0 Or (pol(1) = 5 And pol(7) = 1)) Then
                            L.Items.Add(pol(0))
                        End If
                    Else
                        If pol(1) <= 2 Then
                            L.Items.Add(pol(0))
                        End If
                    End If
                Else
                    If pol(1) <= 4 Then
                        L.Items.Add(pol(0))
                    End If
                End If
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Applies the same filtering as PopulateComboBox but branches on other_profile values 1, 9,
    ''' 14, 5, 11, 7, 8 and 12. There is no branch for 100, which therefore falls to the default of
    ''' codes 0 to 2.
    ''' </summary>
    Public Sub PopulateListBox(L As System.Windows.Forms.ListBox)
        Dim pol(), delimit As String

        If Not My.Computer.FileSystem.FileExists(dataFolder & "\user.dat") Then
            Exit Sub
        End If

        delimit = ";"
        Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser(dataFolder & "\user.dat")
            MyReader2.SetDelimiters(delimit)

            While Not MyReader2.EndOfData

                pol = MyReader2.ReadFields()

                If Not Navigation.HasThermalOnly Then
                    If other_profile = 1 Or other_profile = 9 Or other_profile = 14 Then  'Cassetes
                        If (pol(1) <= 2 Or pol(1) = 5) Then
                            L.Items.Add(pol(0))
                        End If
                    ElseIf other_profile = 5 Then                               'L
                        If pol(1) <= 0 Then
                            L.Items.Add(pol(0))
                        End If
                    ElseIf other_profile = 11 Then ' channel
                        ' Accepts codes 0 to 2, plus Iass rows whose fabrication code in pol(7) is
                        ' 1.
                        If (pol(1) <= 2 Or (pol(1) = 5 And pol(7) = 1)) Then 'i and availiable hot rolled
                            L.Items.Add(pol(0))
                        End If
                    ElseIf other_profile = 8 Or other_profile = 7 Then          'Bar and RHS/SHS solid
                        If (pol(1) <= 0 Or (pol(1) = 5 And pol(7) = 1)) Then    'type and availiable hot rolled
                            L.Items.Add(pol(0))
                        End If
                    ElseIf other_profile = 12 Then ' beams
                        If (pol(1) <= 2 Or pol(1) = 5) Then 'i and availiable hot rolled
                            L.Items.Add(pol(0))
                        End If
                    Else
                        If pol(1) <= 2 Then
                            L.Items.Add(pol(0))
                        End If
                    End If
                Else
                    If pol(1) <= 4 Then
                        L.Items.Add(pol(0))
                    End If
                End If
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Appends one row of name, type, eight data strings and today's date, creating the file if it
    ''' is absent. A ';' inside any argument would split into extra fields when read back and shift
    ''' every later field.
    ''' </summary>
    Public Sub AddNew(ProfileName As String, ProfileType As Integer, ProfileData1 As String, ProfileData2 As String, ProfileData3 As String, ProfileData4 As String, ProfileData5 As String, ProfileData6 As String, ProfileData7 As String, ProfileData8 As String)
        My.Computer.FileSystem.WriteAllText(dataFolder & "\user.dat", ProfileName & ";" & ProfileType & ";" & ProfileData1 & ";" & ProfileData2 & ";" & ProfileData3 & ";" & ProfileData4 & ";" & ProfileData5 & ";" & ProfileData6 & ";" & ProfileData7 & ";" & ProfileData8 & ";" & Now.Date & vbCrLf, True)
    End Sub

    ''' <summary>
    ''' Replaces every row whose name matches, ignoring case, with the given values and today's
    ''' date. Other rows are rejoined from their parsed fields unchanged. The name is written as
    ''' passed, so its case may change. If nothing matches, the file is rewritten with no row added.
    ''' </summary>
    Public Sub Update(name As String, ProfileType As Integer, ProfileData1 As String, ProfileData2 As String, ProfileData3 As String, ProfileData4 As String, ProfileData5 As String, ProfileData6 As String, ProfileData7 As String, ProfileData8 As String)
        Dim pol(), delimit, L, Temp As String
        Dim NewFile As String = ""

        If Not My.Computer.FileSystem.FileExists(dataFolder & "\user.dat") Then Exit Sub
        delimit = ";"
        Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser(dataFolder & "\user.dat")
            MyReader2.SetDelimiters(delimit)

            While Not MyReader2.EndOfData

                pol = MyReader2.ReadFields()
                If pol(0).ToLower = name.ToLower Then
                    ' ReDim without Preserve discards the parsed fields, including the old date,
                    ' which is then replaced by Now.Date.
                    ReDim pol(9)
                    pol(0) = name
                    pol(1) = ProfileType
                    pol(2) = ProfileData1
                    pol(3) = ProfileData2
                    pol(4) = ProfileData3
                    pol(5) = ProfileData4
                    pol(6) = ProfileData5
                    pol(7) = ProfileData6
                    pol(8) = ProfileData7
                    pol(9) = ProfileData8

                    If NewFile = "" Then
                        NewFile = pol(0) & ";" & pol(1) & ";" & pol(2) & ";" & pol(3) & ";" & pol(4) & ";" & pol(5) & ";" & pol(6) & ";" & pol(7) & ";" & pol(8) & ";" & pol(9) & ";" & Now.Date & vbCrLf
                    Else
                        NewFile = NewFile & pol(0) & ";" & pol(1) & ";" & pol(2) & ";" & pol(3) & ";" & pol(4) & ";" & pol(5) & ";" & pol(6) & ";" & pol(7) & ";" & pol(8) & ";" & pol(9) & ";" & Now.Date & vbCrLf
                    End If

                Else
                    Temp = ""
                    ' Fields come back from the parser already split and unquoted, so they are
                    ' rejoined with ';' and no quotes.
                    For Each L In pol
                        If Temp = "" Then
                            Temp = Temp & L
                        Else
                            Temp = Temp & ";" & L
                        End If
                    Next
                    If NewFile = "" Then
                        NewFile = Temp & vbCrLf
                    Else
                        NewFile = NewFile & Temp & vbCrLf
                    End If
                End If
            End While
        End Using

        ' Deleting and then writing with append False leaves only the rebuilt rows in user.dat.
        My.Computer.FileSystem.DeleteFile(dataFolder & "\user.dat")
        My.Computer.FileSystem.WriteAllText(dataFolder & "\user.dat", NewFile, False)
    End Sub

    ''' <summary>
    ''' Returns the raw fields of the first match, including the date, or Nothing (also when the
    ''' file is missing).
    ''' </summary>
    Public Function GetProfile(name As String) As String()
        Dim pol(), delimit As String
        Dim temp As String = ""

        If Not My.Computer.FileSystem.FileExists(dataFolder & "\user.dat") Then Return Nothing

        delimit = ";"
        Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser(dataFolder & "\user.dat")
            MyReader2.SetDelimiters(delimit)

            While Not MyReader2.EndOfData

                pol = MyReader2.ReadFields()

                If pol(0).ToLower = name.ToLower Then
                    ' For rows written by this class the array holds eleven entries: name, type,
                    ' eight data fields and the date.
                    Return pol
                End If

            End While
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a section from the first matching row: it marks it user-defined, sets Designation to
    ''' the stored name, derives the type and fabrication, then reads the geometry fields that type
    ''' uses. It returns Nothing when the file or the name is missing.
    ''' </summary>
    Public Function GetProfileProps(name As String) As clsSection
        Dim pol(), delimit As String
        Dim temp As String

        Dim profile As New clsSection
        If Not My.Computer.FileSystem.FileExists(dataFolder & "\user.dat") Then Return Nothing
        With profile
            temp = ""
            delimit = ";"
            Using MyReader2 As New Microsoft.VisualBasic.FileIO.TextFieldParser(dataFolder & "\user.dat")
                MyReader2.SetDelimiters(delimit)

                While Not MyReader2.EndOfData

                    pol = MyReader2.ReadFields()

                    If pol(0).ToLower = name.ToLower Then
                        .UserDefined = True
                        .Serie = T.T("USER")
                        .Designation = pol(0)
                        ' Val yields 0 for non-numeric text, so an unreadable code becomes I.
                        ' Codes outside 0 to 5 leave Type at its default, and no geometry branch
                        ' runs.
                        Select Case Val(pol(1))
                            Case 0
                                .Type = clsSection.ProfileType.I
                            Case 1
                                .Type = clsSection.ProfileType.RHS_or_SHS
                            Case 2
                                .Type = clsSection.ProfileType.CHS
                            Case 3
                                .Type = clsSection.ProfileType.RHS_or_SHS_solid
                            Case 4
                                .Type = clsSection.ProfileType.CHS_solid
                            Case 5
                                .Type = clsSection.ProfileType.Iass
                        End Select
                        ' Code 0 gives Rolled and ColdFormed, and code 1 gives Welded and
                        ' HotFinished. Code 2 sets only FabricationHollow and leaves Fabrication
                        ' unchanged. An empty field reads as 0.
                        Select Case Val(pol(7))
                            Case 0
                                .Fabrication = clsSection.ProfileFabrication.Rolled
                                .FabricationHollow = clsSection.ProfileFabricationHollow.ColdFormed
                            Case 1
                                .Fabrication = clsSection.ProfileFabrication.Welded
                                .FabricationHollow = clsSection.ProfileFabricationHollow.HotFinished
                            Case 2
                                .FabricationHollow = clsSection.ProfileFabricationHollow.Welded
                        End Select
                        If .Type = clsSection.ProfileType.I Then
                            .h = Val(pol(2))
                            .b = Val(pol(3))
                            .tw = Val(pol(4))
                            .tf = Val(pol(5))
                            .r = Val(pol(6))
                            .Calculate()
                        ElseIf .Type = clsSection.ProfileType.Iass Then
                            If Val(pol(3)) = Val(pol(4)) And Val(pol(6)) = Val(pol(8)) Then
                                .Type = clsSection.ProfileType.I
                                .h = Val(pol(2))
                                .b = Val(pol(3))
                                .tw = Val(pol(5))
                                .tf = Val(pol(6))
                                .r = Val(pol(9))
                            Else
                                .h = Val(pol(2))
                                .b1 = Val(pol(3))
                                .b2 = Val(pol(4))
                                .t1 = Val(pol(6))
                                .t2 = Val(pol(8))
                                .tw = Val(pol(5))
                                .r = Val(pol(9))
                            End If
                            .Calculate()
                        ' Field 4 holds one wall thickness, used for both tw and tf. Non-welded
                        ' sections take the outer radius (r and r0) from field 5 and ri from field
                        ' 6. Welded ones set r to 0 and leave r0 and ri unset.
                        ElseIf .Type = clsSection.ProfileType.RHS_or_SHS Then
                            .h = Val(pol(2))
                            .b = Val(pol(3))
                            .tw = Val(pol(4))
                            .tf = Val(pol(4))
                            If .FabricationHollow <> clsSection.ProfileFabricationHollow.Welded Then
                                .r = Val(pol(5))
                                .r0 = Val(pol(5))
                                .ri = Val(pol(6))
                            Else
                                .r = 0
                            End If
                            .Calculate()
                        ' The diameter in field 2 serves as both h and b, and the wall thickness
                        ' in field 3 serves as both tw and tf.
                        ElseIf .Type = clsSection.ProfileType.CHS Then
                            .h = Val(pol(2))
                            .b = Val(pol(2))
                            .tw = Val(pol(3))
                            .tf = Val(pol(3))
                            .Calculate()
                        ' Calculate is not called for solid sections, so only A and P are set. For
                        ' example, h 100 and b 50 give A 5000 and P 300.
                        ElseIf .Type = clsSection.ProfileType.RHS_or_SHS_solid Then
                            .h = Val(pol(2))
                            .b = Val(pol(3))
                            .A = .b * .h
                            .P = 2 * .b + 2 * .h
                        ' For example, diameter 60 gives P = 60π ≈ 188.5 and A = π·3600/4 ≈
                        ' 2827.4.
                        ElseIf .Type = clsSection.ProfileType.CHS_solid Then
                            Dim DD As Double = Val(pol(2))
                            .h = Val(pol(2))
                            .b = Val(pol(2))
                            .P = Math.PI * DD
                            .A = Math.PI * DD ^ 2 / 4
                        End If
                        ' Returning inside Using still closes the parser.
                        Return profile
                    End If

                End While
            End Using
        End With
        Return Nothing
    End Function
End Class
