' Builds the report's parametric fire curve section as RTF text and appends it to the shared
' `value` string, so whatever `value` already holds stays in front and the caller decides when the
' text is finished. The compartment dimensions and captions come from the `pCompartimento` form.
' Column headings come from `pCamadas` and `pAberturas`. Layer rows come from `p_Camadas(1)` to
' `p_Camadas(6)`, and opening rows come from `p_Aberturas(1)` to `p_Aberturas(4)`. When the
' language preference is Portuguese, two `pCamadas` captions are shortened before the tables are
' written and set to longer forms after them.
Partial Module mdlReport
    ''' <summary>
    ''' Each block is emitted in a fixed order: the heading and dimensions, then six layer tables,
    ''' with an opening table after each of the last four layer tables.
    ''' </summary>
    Public Sub r_pCompartimento()

        With pCompartimento

            value = value + T.T("\par\par {\b\ul PARAMETRIC FIRE CURVE}")
            value = value + "\par\par {\b " + .GroupBox1.Text + "}"
            value = value + "\par " + .Label5.Text + " " + .TextBox1.Text + " m"
            value = value + "\par " + .Label4.Text + " " + .TextBox2.Text + " m"
            value = value + "\par " + .Label6.Text + " " + .TextBox3.Text + " m"
            value = value + "\par\par {\b " + .GroupBox2.Text + "}"

        End With

        With pCamadas
            ' The shorter Portuguese captions are set here so that they are the column headings in
            ' every table below. This only changes the on-screen labels when the preference is
            ' "pt".
            If My.Settings.UserLanguagePreference = "pt" Then
                pCamadas.Label8.Text = "Condutiv. T" & ChrW(233) & "rmica"
                pCamadas.Label9.Text = "Calor Esp."
            End If
        End With

        With pCamadas

            ' Each layer table has a two-line heading: `Label5`, `Label7`, `Label8` and `Label9`
            ' on the first line, and `Label6` and `Label10` to `Label13` on the second. The
            ' underlined title before them is this table's caption from `pCompartimento`.
            value = value + "\par\par {\ul " + pCompartimento.Label12.Text + "}" + "\tab " + .Label5.Text + "\tab " + .Label7.Text + "\tab " + .Label8.Text + "\tab " + .Label9.Text
            value = value + "\par " + .Label6.Text + "\tab " + .Label10.Text + "\tab " + .Label11.Text + "\tab " + .Label12.Text + "\tab " + .Label13.Text
            ' The italic group opened here is not closed on this line. It stays open across the
            ' optional second-material row and is closed by the "}" at the start of the next
            ' table's line, so both rows of layers 1 and 2 come out italic. The record fields are
            ' joined with `&`, which turns non-string values into text instead of attempting `+`
            ' addition.
            value = value & "\par {\i " & p_Camadas(1).Material1 & "\tab " & p_Camadas(1).S1 & "\tab " & p_Camadas(1).Densidade1 & "\tab " & p_Camadas(1).condTermica1 & "\tab " & p_Camadas(1).calorEspec1

            ' An empty `Material2` means the layer has only one material, and the second row is
            ' left out.
            If p_Camadas(1).Material2 <> "" Then
                value = value & "\par " & p_Camadas(1).Material2 & "\tab " & p_Camadas(1).S2 & "\tab " & p_Camadas(1).Densidade2 & "\tab " & p_Camadas(1).condTermica2 & "\tab " & p_Camadas(1).calorEspec2
            End If

            value = value + "} \par\par {\ul " + pCompartimento.Label13.Text + "}" + "\tab " + .Label5.Text + "\tab " + .Label7.Text + "\tab " + .Label8.Text + "\tab " + .Label9.Text
            value = value + "\par " + .Label6.Text + "\tab " + .Label10.Text + "\tab " + .Label11.Text + "\tab " + .Label12.Text + "\tab " + .Label13.Text
            ' As with layer 1, the italic group opened here stays open until the "}" that starts
            ' the layer 3 heading line.
            value = value & "\par {\i " & p_Camadas(2).Material1 & "\tab " & p_Camadas(2).S1 & "\tab " & p_Camadas(2).Densidade1 & "\tab " & p_Camadas(2).condTermica1 & "\tab " & p_Camadas(2).calorEspec1

            If p_Camadas(2).Material2 <> "" Then
                value = value & "\par " & p_Camadas(2).Material2 & "\tab " & p_Camadas(2).S2 & "\tab " & p_Camadas(2).Densidade2 & "\tab " & p_Camadas(2).condTermica2 & "\tab " & p_Camadas(2).calorEspec2
            End If

            value = value + "} \par\par {\ul " + pCompartimento.Label14.Text + "}" + "\tab " + .Label5.Text + "\tab " + .Label7.Text + "\tab " + .Label8.Text + "\tab " + .Label9.Text
            value = value + "\par " + .Label6.Text + "\tab " + .Label10.Text + "\tab " + .Label11.Text + "\tab " + .Label12.Text + "\tab " + .Label13.Text
            ' From layer 3 onward, each data row opens and closes its own italic group on the same
            ' line.
            value = value & "\par {\i " & p_Camadas(3).Material1 & "\tab " & p_Camadas(3).S1 & "\tab " & p_Camadas(3).Densidade1 & "\tab " & p_Camadas(3).condTermica1 & "\tab " & p_Camadas(3).calorEspec1 & "}"

            If p_Camadas(3).Material2 <> "" Then
                value = value & "\par {\i " & p_Camadas(3).Material2 & "\tab " & p_Camadas(3).S2 & "\tab " & p_Camadas(3).Densidade2 & "\tab " & p_Camadas(3).condTermica2 & "\tab " & p_Camadas(3).calorEspec2 & "}"
            End If

            ' `Label23` holds the number of openings for this wall, read with `Val`, so text that
            ' does not start with a number counts as 0. A value of 0 skips the table. A value of 1
            ' writes only the first row and 2 writes two rows. Any other value, such as 3 or 5,
            ' passes both inner tests and writes all three rows.
            If Val(pCompartimento.Label23.Text) <> 0 Then
                ' The opening table is indented one tab. Its headings reuse
                ' `pCompartimento.Label11` plus `pAberturas.Label18` and `Label19`, and its rows
                ' take the h and b values from `p_Aberturas(1)`.
                value = value + "\par\par\tab " + pCompartimento.Label11.Text + "\tab " + pAberturas.Label18.Text + "\tab " + pAberturas.Label19.Text
                value = value & "\par\tab {\i " & pAberturas.Label14.Text & "\tab " & p_Aberturas(1).h1 & "\tab " & p_Aberturas(1).b1 & "}"
                If Val(pCompartimento.Label23.Text) <> 1 Then
                    value = value & "\par\tab {\i " & pAberturas.Label15.Text & "\tab " & p_Aberturas(1).h2 & "\tab " & p_Aberturas(1).b2 & "}"
                    If Val(pCompartimento.Label23.Text) <> 2 Then
                        value = value & "\par\tab {\i " & pAberturas.Label16.Text & "\tab " & p_Aberturas(1).h3 & "\tab " & p_Aberturas(1).b3 & "}"
                    End If
                End If
            End If


            ' Layer 4 pairs with `p_Aberturas(2)`, and its opening count is read from `Label25`.
            value = value + "\par\par {\ul " + pCompartimento.Label15.Text + "}" + "\tab " + .Label5.Text + "\tab " + .Label7.Text + "\tab " + .Label8.Text + "\tab " + .Label9.Text
            value = value + "\par " + .Label6.Text + "\tab " + .Label10.Text + "\tab " + .Label11.Text + "\tab " + .Label12.Text + "\tab " + .Label13.Text
            value = value & "\par {\i " & p_Camadas(4).Material1 & "\tab " & p_Camadas(4).S1 & "\tab " & p_Camadas(4).Densidade1 & "\tab " & p_Camadas(4).condTermica1 & "\tab " & p_Camadas(4).calorEspec1 & "}"
            If p_Camadas(4).Material2 <> "" Then
                value = value & "\par {\i " & p_Camadas(4).Material2 & "\tab " & p_Camadas(4).S2 & "\tab " & p_Camadas(4).Densidade2 & "\tab " & p_Camadas(4).condTermica2 & "\tab " & p_Camadas(4).calorEspec2 & "}"
            End If

            ' Uses the same count rule as for `Label23`: 0 gives no table, 1 gives one row, 2
            ' gives two rows, and any other value gives three rows.
            If Val(pCompartimento.Label25.Text) <> 0 Then
                value = value + "\par\par\tab " + pCompartimento.Label11.Text + "\tab " + pAberturas.Label18.Text + "\tab " + pAberturas.Label19.Text
                value = value & "\par\tab {\i " & pAberturas.Label14.Text & "\tab " & p_Aberturas(2).h1 & "\tab " & p_Aberturas(2).b1 & "}"
                If Val(pCompartimento.Label25.Text) <> 1 Then
                    value = value & "\par\tab {\i " & pAberturas.Label15.Text & "\tab " & p_Aberturas(2).h2 & "\tab " & p_Aberturas(2).b2 & "}"
                    If Val(pCompartimento.Label25.Text) <> 2 Then
                        value = value & "\par\tab {\i " & pAberturas.Label16.Text & "\tab " & p_Aberturas(2).h3 & "\tab " & p_Aberturas(2).b3 & "}"
                    End If
                End If
            End If


            ' Layer 5 pairs with `p_Aberturas(3)`, and its opening count is read from `Label27`.
            value = value + "\par\par {\ul " + pCompartimento.Label16.Text + "}" + "\tab " + .Label5.Text + "\tab " + .Label7.Text + "\tab " + .Label8.Text + "\tab " + .Label9.Text
            value = value + "\par " + .Label6.Text + "\tab " + .Label10.Text + "\tab " + .Label11.Text + "\tab " + .Label12.Text + "\tab " + .Label13.Text
            value = value & "\par {\i " & p_Camadas(5).Material1 & "\tab " & p_Camadas(5).S1 & "\tab " & p_Camadas(5).Densidade1 & "\tab " & p_Camadas(5).condTermica1 & "\tab " & p_Camadas(5).calorEspec1 & "}"
            If p_Camadas(5).Material2 <> "" Then
                value = value & "\par {\i " & p_Camadas(5).Material2 & "\tab " & p_Camadas(5).S2 & "\tab " & p_Camadas(5).Densidade2 & "\tab " & p_Camadas(5).condTermica2 & "\tab " & p_Camadas(5).calorEspec2 & "}"
            End If

            ' Uses the same count rule: 0 gives no table, 1 or 2 gives that many rows, and any
            ' other value gives three rows.
            If Val(pCompartimento.Label27.Text) <> 0 Then
                value = value + "\par\par\tab " + pCompartimento.Label11.Text + "\tab " + pAberturas.Label18.Text + "\tab " + pAberturas.Label19.Text
                value = value & "\par\tab {\i " & pAberturas.Label14.Text & "\tab " & p_Aberturas(3).h1 & "\tab " & p_Aberturas(3).b1 & "}"
                If Val(pCompartimento.Label27.Text) <> 1 Then
                    value = value & "\par\tab {\i " & pAberturas.Label15.Text & "\tab " & p_Aberturas(3).h2 & "\tab " & p_Aberturas(3).b2 & "}"
                    If Val(pCompartimento.Label27.Text) <> 2 Then
                        value = value & "\par\tab {\i " & pAberturas.Label16.Text & "\tab " & p_Aberturas(3).h3 & "\tab " & p_Aberturas(3).b3 & "}"
                    End If
                End If
            End If


            ' Layer 6 pairs with `p_Aberturas(4)`, and its opening count is read from `Label29`.
            value = value + "\par\par {\ul " + pCompartimento.Label17.Text + "}" + "\tab " + .Label5.Text + "\tab " + .Label7.Text + "\tab " + .Label8.Text + "\tab " + .Label9.Text
            value = value + "\par " + .Label6.Text + "\tab " + .Label10.Text + "\tab " + .Label11.Text + "\tab " + .Label12.Text + "\tab " + .Label13.Text
            value = value & "\par {\i " & p_Camadas(6).Material1 & "\tab " & p_Camadas(6).S1 & "\tab " & p_Camadas(6).Densidade1 & "\tab " & p_Camadas(6).condTermica1 & "\tab " & p_Camadas(6).calorEspec1 & "}"
            If p_Camadas(6).Material2 <> "" Then
                value = value & "\par {\i " & p_Camadas(6).Material2 & "\tab " & p_Camadas(6).S2 & "\tab " & p_Camadas(6).Densidade2 & "\tab " & p_Camadas(6).condTermica2 & "\tab " & p_Camadas(6).calorEspec2 & "}"
            End If

            ' Uses the same count rule: 0 gives no table, 1 or 2 gives that many rows, and any
            ' other value gives three rows.
            If Val(pCompartimento.Label29.Text) <> 0 Then
                value = value + "\par\par\tab " + pCompartimento.Label11.Text + "\tab " + pAberturas.Label18.Text + "\tab " + pAberturas.Label19.Text
                value = value & "\par\tab {\i " & pAberturas.Label14.Text & "\tab " & p_Aberturas(4).h1 & "\tab " & p_Aberturas(4).b1 & "}"
                If Val(pCompartimento.Label29.Text) <> 1 Then
                    value = value & "\par\tab {\i " & pAberturas.Label15.Text & "\tab " & p_Aberturas(4).h2 & "\tab " & p_Aberturas(4).b2 & "}"
                    If Val(pCompartimento.Label29.Text) <> 2 Then
                        value = value & "\par\tab {\i " & pAberturas.Label16.Text & "\tab " & p_Aberturas(4).h3 & "\tab " & p_Aberturas(4).b3 & "}"
                    End If
                End If
            End If

            ' Once every table is written, the Portuguese captions are set to their longer forms.
            ' This step must stay after the last table, or the long captions would appear in the
            ' report headings.
            If My.Settings.UserLanguagePreference = "pt" Then
                pCamadas.Label8.Text = "Condutividade T" & ChrW(233) & "rmica"
                pCamadas.Label9.Text = "Calor Espec" & ChrW(237) & "fico"
            End If
        End With

    End Sub
End Module
