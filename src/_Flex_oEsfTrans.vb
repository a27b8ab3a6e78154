''' <summary>
''' Checks a profile against a design shear force and bending moment read from the CS_BendingShear
''' form, and returns True only when no check fails. It reads the loads, sets the shared MajorAxis
''' flag, and picks a section modulus from the section class and the opção4/opção5 flags. It then
''' compares the loads with shear and moment resistances at 20 ºC and at the entered temperature.
''' Each failed check writes the shared message, and a nonempty message at the end is shown and
''' makes the result False.
''' </summary>
Module _FlexãoEsfTrans

    '#######################################################################
    '#                                                                     #
    '#                     Bending and Shear resistance                    #
    '#                                                                     #
    '#######################################################################
    Public Function Verifica_MrdEsfTrans() As Boolean
        Dim Mrd_V_20, W, A_w, Mrd_20 As Double
        Dim b As clsBendigShear
        Dim Vplrd_20, Mplrd_20 As Double
        Dim Vplrd_V_20, Vplrd_t_20 As Double
        Dim V_Ed, M_Ed, Temperature20 As Double
        Dim flagMpl20, flagVpl20 As Boolean

        ' Loads are scaled by 1000 and 1e6 here. The messages scale results back by 0.001 and 1e-6
        ' to show them in kN and kNm.
        V_Ed = Val(CS_BendingShear.TextBox2.Text) * 1000
        M_Ed = Val(CS_BendingShear.TextBox3.Text) * 1000000.0#

        If CS_BendingShear.RadioButton8.Checked = True Then
            MajorAxis = True
        Else
            MajorAxis = False
        End If

        Temperature20 = Val(CS_BendingShear.Text2.Text)

        ' Mrd_20 is the area-based term subtracted in the reduced moment below. If neither flag is
        ' set, Mrd_20 and W both stay zero.
        If opção4 = True Then
            Mrd_20 = (((profile.h - 2 * profile.tf) * profile.tw) ^ 2) / (4 * profile.tw)
        End If
        If opção5 = True Then
            Mrd_20 = (profile.Av(MajorAxis, eta_shear) ^ 2) / (8 * profile.tf)
        End If

        ' Val gives 0 for a non-numeric class, which falls to Case Else and uses the plastic
        ' moduli. Class 4 returns before any resistance is computed.
        Select Case Val(classe)
            Case 4
                message = "This is a class 4 profile! FIDESC4 only verifies the resistance for bending and shear for class 1, 2 or 3 sections."
                MsgBox(message, vbExclamation, title)
                Return False
            Case 3
                If opção4 = True Then
                    W = profile.Wy
                End If
                If opção5 = True Then
                    W = profile.Wz
                End If
            Case Else
                If opção4 = True Then
                    W = profile.Wply
                End If
                If opção5 = True Then
                    W = profile.Wplz
                End If
        End Select

        '/// Resistência ao esforço transverso ///

        b = New clsBendigShear(profile)

        '## profile Values ##

        Vplrd_V_20 = (profile.Av(MajorAxis, eta_shear) * kfy(20, False, False) * profile.fy20) / ((Math.Sqrt(3)) * gamaMfi)
        ' The shear-reduced moment is evaluated only when the design shear exceeds half the shear
        ' resistance found with kfy at 20 ºC.
        If V_Ed > (0.5 * Vplrd_V_20) Then

            Vplrd_t_20 = (profile.h - 2 * profile.tf) * profile.tw

            ' For example, V_Ed = 0.75·Vplrd_V_20 gives (1.5 − 1)² = 0.25, and V_Ed equal to the
            ' resistance gives 1.
            A_w = Math.Pow(((2 * V_Ed / Vplrd_V_20) - 1), 2)
            If Val(classe) = 3 Then
                ' Class 3 delegates to clsBendigShear, passing both shear values multiplied by a
                ' further 1000.
                Mrd_V_20 = b.Mrd_V_3(MajorAxis, V_Ed * 1000, Vplrd_V_20 * 1000, True, False)
            Else
                Mrd_V_20 = ((W - (A_w * Mrd_20)) * profile.fy20) / gamaM0
            End If
            ' A later failing check replaces this text, so only the last failing check's message
            ' is displayed.
            If M_Ed > Mrd_V_20 Then
                message = "The design moment is higher than the design resistance moment at normal temperature"
                message &= vbCr & "taking into account the effect of the shear (=" & FormatarNum(Mrd_V_20 * 1.0E-06, 3) & " kNm) according to EN 1993-1-1!"
                message &= vbCr & vbCr & "Select another profile or take another yield strength."
            End If
        End If

        Mplrd_20 = (W * profile.fy20) / gamaM0

        If M_Ed > Mplrd_20 Then
            message = "The design moment is higher than the design resistance moment"
            message &= vbCr & "at normal temperature (=" & FormatarNum(Mplrd_20 * 1.0E-06, 3) & " kNm) according to EN 1993-1-1!"
            message &= vbCr & vbCr & "Select another profile or take another yield strength."
            flagMpl20 = True
        End If

        If V_Ed > Vplrd_V_20 Then
            message = "The design shear is higher than the design resistance shear for time t=0 (=" & FormatarNum(Vplrd_V_20 * 0.001, 3) & " kN)"
            message &= vbCr & "from clause 4.2.3 of EN 1993-1-2!"
            message &= vbCr & vbCr & "Select another profile or take another yield strength."
            flagVpl20 = True
        End If

        ' When both 20 ºC checks fail, one combined message replaces the two separate ones.
        If flagMpl20 And flagVpl20 Then
            message = "The design shear is higher than the design resistance shear for time t=0 (=" & FormatarNum(Vplrd_V_20 * 0.001, 3) & " kN) according to EN1993-1-2 "
            message &= vbCr & "and the design moment is higher than the design resistance moment a at normal temperature(=" & FormatarNum(Mplrd_20 * 1.0E-06, 3) & " KN.m) according to EN 1993-1-1!"
            message &= vbCr & vbCr & "Select another profile or take another yield strength."
        End If

        ' Uses the same formula as Vplrd_V_20, but with kfy at the entered temperature, so the two
        ' differ only by the reduction factor.
        Vplrd_20 = (profile.Av(MajorAxis, eta_shear) * profile.fy20 * kfy(Temperature20, False, False)) / ((Math.Sqrt(3)) * gamaMfi)

        If V_Ed > Vplrd_20 Then
            message = "The design shear is higher than the design resistance shear at " & FormatarNum(Temperature20, 2) & " ºC (=" & FormatarNum(Vplrd_20 * 0.001, 3) & " kN)"
            message &= vbCr & "from clause 4.2.3 of EN 1993-1-2!"
            message &= vbCr & vbCr & "Select another profile or take another yield strength."
        End If


        ' message is not cleared in this function, so any nonempty value here, whatever set it,
        ' produces the warning and False.
        If message <> "" Then
            MsgBox(message, vbExclamation, title)
            Return False
        End If

        Return True

    End Function


End Module
