' Checks a steel cross-section under fire. Nrd gives the axial resistance at a temperature,
' ReductionFactor_N checks an axial force, and ReductionFactor_M checks bending moments. Each
' scales the 20 °C strength Profile.fy20 by kfy(temperature, isClass4) and divides by gamaMfi.
' Each method first sets the shared isClass4 field and, for Class 4, calls
' Profile.Class4_Properties so that Profile.Class4Properties holds current effective values before
' they are read. For Iass sections in Class 4, the offset between Profile.zgg and the effective
' centroid adds an eccentric moment to the axial force. The check methods raise errors through
' Err.Raise when a load exceeds a resistance; otherwise they return a DevolverResultados carrying
' the u0 field's utilisation, a valid flag and message texts.
Partial Public Class clsCrossSection : Inherits clsGeneric
    ''' <summary>
    ''' Returns the axial resistance in the units of Profile.A times Profile.fy20. It changes shared
    ''' state: it sets isClass4, and for an inverted Iass section it also changes Profile.b1,
    ''' Profile.b2, Profile.Designation and clsSection.perfil_invertido.
    ''' </summary>
    Public Function Nrd(ByRef Temperature As Double) As Double
        Dim b1, b2, zgg, WyEff_inf, WyEff_sup, loc_Nrd, Nrd1, Nrd2, Nrd3, tempb As Double

        ' Class4_Properties must run before Profile.Class4Properties is read below, so that
        ' zgg_eff matches the current SectionClass.
        If Profile.ClasseCompr = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then
            b1 = Profile.b1
            b2 = Profile.b2
            ' zgg is the offset between the gross and effective centroids, and its sign shows
            ' which side the effective section moved to.
            zgg = Profile.zgg - Profile.Class4Properties.zgg_eff
            ' A negative offset swaps b1 and b2 on Profile itself, tags the designation and
            ' recomputes the effective properties, so zgg is taken again for the turned section;
            ' callers see the changed profile afterwards.
            If zgg < 0 Then
                clsSection.perfil_invertido = True
                tempb = b2
                b2 = b1
                b1 = tempb
                Profile.b1 = b1
                Profile.b2 = b2
                Profile.Designation = Profile.Designation + " (inverted)"
                Profile.Class4_Properties(Profile.SectionClass)
                zgg = Profile.zgg - Profile.Class4Properties.zgg_eff
            End If
            ' The message follows the shared flag rather than the swap above, so it also shows
            ' when the flag was set by an earlier call, since this method only ever sets it.
            If clsSection.perfil_invertido Then MsgBox(T.T("Due to the shift of the centroid axis of the Class 4 Monossymmetric cross-section, the profile has been inverted."), MsgBoxStyle.Information)
            ' WyEff_sup and WyEff_inf are Profile.Wy_sup and Profile.Wy_inf times the same design
            ' strength as Nrd1, so zgg divided by either has units of 1/force, like 1/Nrd1.
            Nrd1 = Profile.A * (kfy(Temperature, isClass4) * Profile.fy20 / gamaMfi)
            WyEff_sup = Profile.Wy_sup * (kfy(Temperature, isClass4) * Profile.fy20 / gamaMfi)
            WyEff_inf = Profile.Wy_inf * (kfy(Temperature, isClass4) * Profile.fy20 / gamaMfi)
            ' Each fibre check is linear: solving N/Nrd1 + N*zgg/WyEff = 1 gives N = 1/(1/Nrd1 +
            ' zgg/WyEff). For example, Nrd1 = 1000 kN and zgg/WyEff_sup = 0.0005 per kN give
            ' 1/(0.001 + 0.0005) = 666.7 kN; Max with 0 stops a negative result.
            Nrd2 = Math.Max(1 / (1 / Nrd1 + zgg / WyEff_sup), 0)
            ' Other fibre, with the eccentric moment opposing compression. When zgg/WyEff_inf
            ' exceeds 1/Nrd1 that fibre never reaches yield and Nrd2 is used. The smaller of the two
            ' results governs.
            Nrd3 = If(1 / Nrd1 - zgg / WyEff_inf > 0, 1 / (1 / Nrd1 - zgg / WyEff_inf), Nrd2)
            ' Continuing the example, zgg/WyEff_inf = 0.0002 per kN gives Nrd3 = 1/(0.001 -
            ' 0.0002) = 1250 kN, so 666.7 kN is returned.
            loc_Nrd = Math.Min(Nrd2, Nrd3)
            Return loc_Nrd
        Else
            ' Every other case, including Class 4 sections of other types, uses the gross area
            ' with no eccentricity term.
            Return Profile.A * kfy(Temperature, isClass4) * Profile.fy20 / gamaMfi
        End If
    End Function
    ''' <summary>
    ''' Checks the axial force Ned at the given temperature; Ned is in N, as the 0.001 factor to kN
    ''' in the messages shows. check20 adds checks against the 20 °C strength at t = 0. Forces
    ''' beyond the limits stop the method through Err.Raise instead of returning a result.
    ''' </summary>
    Public Function ReductionFactor_N(Ned As Double, temperature As Double, ByVal check20 As Boolean) As DevolverResultados
        Dim b, Nrd_temp, Nrd_temp0, WyEff_inf, WyEff_sup, zgg, Wy, Wz As Double
        Dim message As String
        ' The result fields are reset first, so fields a later branch does not set keep zero or
        ' empty values.
        ReductionFactor_N.u0 = 0
        ReductionFactor_N.message = ""
        ReductionFactor_N.zpl_NM = 0

        If Profile.ClasseCompr = 4 Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If
        ' ClasseCS reports the compression class whichever branch follows.
        ReductionFactor_N.ClasseCS = Profile.ClasseCompr

        message = ""

        ' b is the kfy factor for this temperature and class, and it is reused in every fire
        ' resistance below.
        b = kfy(temperature, isClass4)

        ' Nrd_temp0 divides by gamaM0, but the checks below multiply by gamaM0/gamaMfi again, so
        ' in effect they compare with A*fy20/gamaMfi.
        Nrd_temp0 = Profile.A * Profile.fy20 / gamaM0
        Nrd_temp = Profile.A * Profile.fy20 * b / gamaMfi

        Dim hw As Double = Profile.h - 2 * Profile.tf

        ' For Class 4 Iass sections, Wy is the smaller of the two effective fibre moduli times
        ' fy20/gamaM0.
        If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then
            WyEff_sup = Profile.Class4Properties.WyEff_sup * Profile.fy20 / gamaM0
            WyEff_inf = Profile.Class4Properties.WyEff_inf * Profile.fy20 / gamaM0
            Wy = Math.Min(WyEff_sup, WyEff_inf)
            Wz = Profile.Wz * Profile.fy20 / gamaM0
        Else
            Wy = Profile.Wy * Profile.fy20 / gamaM0
            Wz = Profile.Wz * Profile.fy20 / gamaM0
        End If

        ' Nrd_temp0*b*gamaM0/gamaMfi equals A*fy20*b/gamaMfi, the axial resistance in fire; a
        ' larger Ned raises error 1038 with that value printed in kN.
        If Ned > Nrd_temp0 * b * gamaM0 / gamaMfi Then
            message = T.T("The design axial load is higher than the design resistance axial load at ") & temperature & " ºC (=" & FormatarNum(Nrd_temp0 * b * gamaM0 / gamaMfi * 0.001, 3) & " kN)"
            message = message & vbCr & T.T("from clause 4.2.3 of EN 1993-1-2!")
            message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
            Err.Raise(1038, , message)
        End If

        If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then
            zgg = Profile.zgg - Profile.Class4Properties.zgg_eff

            ' The eccentric moment Ned*zgg is taken by magnitude so that either shift direction
            ' counts. It is compared with the effective modulus times fy20/gamaMfi, without b, and
            ' a larger value raises error 1039.
            If Math.Abs((Ned) * (zgg)) > Wy * gamaM0 / gamaMfi Then
                message = T.T("The design moment is higher than the design resistance moment")
                message = message & vbCr & T.T("at normal temperature (=") & FormatarNum(Wy * gamaM0 / gamaMfi * 1E-06, 3) & T.T(" kNm) according to EN 1993-1-2!")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1039, , message)
            End If
        End If

        ' checkN runs with temperature 20 and the same check20 flag before the fire utilisation is
        ' formed.
        checkN(Ned, 20, check20)

        If Profile.Type = clsSection.ProfileType.Iass And isClass4 Then
            Dim zg As Double = Profile.zgg - Profile.Class4Properties.zgg_eff

            ' At t = 0 each fibre gets its own linear check: the top fibre adds the eccentric term
            ' and the bottom fibre subtracts it. Either sum above 1 raises error 1033.
            If check20 Then
                If Ned / (Nrd_temp0 * gamaM0 / gamaMfi) + Ned * zg / (WyEff_sup * gamaM0 / gamaMfi) > 1 Then
                    message = T.T("The design value of the resistance stress in case of fire")
                    message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1033, , message)
                ElseIf Ned / (Nrd_temp0 * gamaM0 / gamaMfi) - Ned * zg / (WyEff_inf * gamaM0 / gamaMfi) > 1 Then
                    message = T.T("The design value of the resistance stress in case of fire")
                    message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1033, , message)
                End If
            End If

            Dim u02, u03 As Double
            ' u02 and u03 repeat the two fibre checks with the fire strength b*fy20/gamaMfi. For
            ' example, an axial ratio of 0.6 plus a top term of 0.3 gives u02 = 0.9, and a bottom
            ' term of 0.2 gives u03 = 0.4.
            u02 = (Ned / (Profile.A * b * Profile.fy20 / gamaMfi)) + Ned * zg / (Profile.Class4Properties.WyEff_sup * b * Profile.fy20 / gamaMfi)
            u03 = Ned / (Profile.A * b * Profile.fy20 / gamaMfi) - Ned * zg / (Profile.Class4Properties.WyEff_inf * b * Profile.fy20 / gamaMfi)
            ' The larger fibre utilisation governs, so in the example u0 = 0.9 and the section is
            ' verified.
            u0 = Math.Max(u02, u03)
            ' A value of exactly 1 takes the verified branch.
            If u0 > 1 Then
                message = T.T("Cross-sectional resistance is not verified!")
                message = message & vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                ReductionFactor_N.message2 = FormatarNum(u0, 3) & " > 1.0"
                ReductionFactor_N.valid = False
                ReductionFactor_N.message = message
            Else
                message = T.T("The cross-sectional resistance is verified!")
                message = message & vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                ReductionFactor_N.message2 = FormatarNum(u0, 3) & " < 1.0"
                ReductionFactor_N.valid = True
                ReductionFactor_N.message = message
            End If
        Else
            ' Without the Class 4 eccentricity, only the axial ratio against A*fy20/gamaMfi is
            ' checked at t = 0.
            If check20 Then
                If (Ned / (Nrd_temp0 * gamaM0 / gamaMfi)) > 1 Then
                    message = T.T("The design value of the resistance stress in case of fire")
                    message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1033, , message)
                End If
            End If

            ' The fire utilisation is the axial ratio alone; for example, Ned = 500 kN against
            ' A*b*fy20/gamaMfi = 800 kN gives u0 = 0.625, which is verified.
            u0 = (Ned / (Profile.A * b * Profile.fy20 / gamaMfi))
            If u0 > 1 Then
                message = T.T("Cross-sectional resistance is not verified!")
                message = message & vbCr & T.T("(Eq. 6.9, EN 1993-1-1, adapted for fire situation)")
                ReductionFactor_N.message2 = FormatarNum(u0, 3) & " > 1.0"
                ReductionFactor_N.valid = False
                ReductionFactor_N.message = message
            Else
                message = T.T("The cross-sectional resistance is verified!")
                message = message & vbCr & T.T("(Eq. 6.9, EN 1993-1-1, adapted for fire situation)")
                ReductionFactor_N.message2 = FormatarNum(u0, 3) & " < 1.0"
                ReductionFactor_N.valid = True
                ReductionFactor_N.message = message
            End If
        End If
        ' u0 is copied into the result last, so it carries the value from whichever branch ran.
        ReductionFactor_N.u0 = u0
    End Function
    ''' <summary>
    ''' Checks bending about y and z at the given temperature under a nominal axial force; moments
    ''' are in N·mm, as the 1E-06 factor to kNm shows. When a loaded axis is class 3 or higher it
    ''' runs a linear elastic check. Otherwise it runs an interaction using axial-reduced
    ''' resistances for types other than Iass, and a linear sum for Iass.
    ''' </summary>
    Public Function ReductionFactor_M(Medy As Double, Medz As Double, temperature As Double) As DevolverResultados
        Dim b, Nrd_temp, Nrd_temp0 As Double
        Dim n, message As String
        Dim Wy, Wz As Double
        Dim Nr, hw As Double
        Dim Alpha_y, Alpha_z As Double
        Dim Mnyrd, Mnzrd As Double

        Dim varNZ1, varNy1 As Double
        Dim alpha_N As Double

        ReductionFactor_M.u0 = 0
        ReductionFactor_M.message = ""
        ReductionFactor_M.message2 = ""

        ' Class 4 applies only when a moment acts about an axis whose class is 4. A class 4 axis
        ' with zero moment does not switch on the effective properties.
        If (Medy <> 0 And Profile.classeMy = 4) Or (Medz <> 0 And Profile.classeMz = 4) Then
            isClass4 = True
            Profile.Class4_Properties(Profile.SectionClass)
        Else
            isClass4 = False
        End If

        message = ""

        ' Only magnitudes matter from here on, so the sign of each moment does not change any
        ' check.
        Medy = System.Math.Abs(Medy)
        Medz = System.Math.Abs(Medz)

        ' Nr is a fixed nominal axial force of 0.01 rather than an input, so the axial terms and
        ' alpha_N below stay close to zero.
        Nr = 0.01
        b = kfy(temperature, isClass4)

        Nrd_temp0 = Profile.A * Profile.fy20 / gamaM0
        Nrd_temp = Profile.A * Profile.fy20 * b / gamaMfi

        hw = Profile.h - 2 * Profile.tf

        ' A loaded axis of class 3 or 4 switches both Wy and Wz to elastic moduli; otherwise both
        ' use the plastic moduli Wply and Wplz. Both carry fy20/gamaM0.
        If (Profile.classeMy >= 3 And Medy <> 0) Or (Profile.classeMz >= 3 And Medz <> 0) Then
            Wy = Profile.Wy * Profile.fy20 / gamaM0
            Wz = Profile.Wz * Profile.fy20 / gamaM0
        Else
            Wy = Profile.Wply * Profile.fy20 / gamaM0
            Wz = Profile.Wplz * Profile.fy20 / gamaM0
        End If

        ' Each moment is compared with its modulus times fy20/gamaMfi at 20 °C strength. z is
        ' checked before y, so when both exceed, error 1040 for z is the one raised.
        If Medz > Wz * gamaM0 / gamaMfi Then
            message = "The design moment is higher than the design resistance moment"
            message = message & vbCr & "at normal temperature (=" & FormatarNum((Wz) * gamaM0 / gamaMfi * 0.000001, 3) & " kNm) according to EN 1993-1-2!"
            message = message & vbCr & vbCr & "Select another profile or take another yield strength."
            Err.Raise(1040, , message)
        End If
        If Medy > Wy * gamaM0 / gamaMfi Then
            message = "The design moment is higher than the design resistance moment"
            message = message & vbCr & "at normal temperature (=" & FormatarNum((Wy) * gamaM0 / gamaMfi * 0.000001, 3) & " kNm) according to EN 1993-1-2!"
            message = message & vbCr & vbCr & "Select another profile or take another yield strength."
            Err.Raise(1039, , message)
        End If

        If (Profile.classeMy >= 3 And Medy <> 0) Or (Profile.classeMz >= 3 And Medz <> 0) Then
            ' At t = 0 the elastic check adds the three ratios linearly, and a sum above 1 raises
            ' error 1033.
            If Nr / (Nrd_temp0 * gamaM0 / gamaMfi) + (Medy / (Wy * gamaM0 / gamaMfi)) + Medz / (Wz * gamaM0 / gamaMfi) > 1 Then
                message = T.T("The design value of the resistance stress in case of fire")
                message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1033, , message)
            End If
            If isClass4 Then
                ' For class 4 the fire utilisation is a sum of ratios using Profile.Wy and
                ' Profile.Wz with strength b*fy20/gamaMfi.
                u0 = Nr / (Profile.A * b * Profile.fy20 / gamaMfi) + Medy / (Profile.Wy * b * Profile.fy20 / gamaMfi) + Medz / (Profile.Wz * b * Profile.fy20 / gamaMfi)
                If u0 > 1 Then
                    message = T.T("Cross-sectional resistance is not verified!")
                    message = message & vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(u0, 3) & " > 1.0"
                    ReductionFactor_M.valid = False
                    ReductionFactor_M.message = message
                Else
                    message = T.T("The cross-sectional resistance is verified!")
                    message = message & vbCr & T.T("(Eq. 6.44, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(u0, 3) & " < 1.0"
                    ReductionFactor_M.valid = True
                    ReductionFactor_M.message = message
                End If
            Else
                Dim n1Temp, n2Temp As Double
                ' This check works in stresses: n1Temp sums N/A and M/W scaled by gamaMfi, and
                ' n2Temp is the reduced yield strength. For example, 150 MPa against 0.6*355 = 213
                ' MPa passes.
                n1Temp = Nr / (Profile.A / gamaMfi) + Medy / (Profile.Wy / gamaMfi) + Medz / (Profile.Wz / gamaMfi)
                n2Temp = b * Profile.fy20
                If n1Temp > n2Temp Then
                    message = T.T("Cross-sectional resistance is not verified!")
                    message = message & vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(n1Temp, 1) & " MPa > " & FormatarNum(n2Temp, 1) & " MPa"
                    ReductionFactor_M.valid = False
                    ReductionFactor_M.message = message
                Else
                    message = T.T("The cross-sectional resistance is verified!")
                    message = message & vbCr & T.T("(Eq. 6.42, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(n1Temp, 1) & " MPa < " & FormatarNum(n2Temp, 1) & " MPa"
                    ReductionFactor_M.valid = True
                    ReductionFactor_M.message = message
                End If
            End If
        Else
            ' Types other than Iass use the reduced resistances Mnyrd and Mnzrd with the exponents
            ' Alpha_y and Alpha_z in a two-axis interaction.
            If Profile.Type <> clsSection.ProfileType.Iass Then
                ' alpha_N is Nr over the fire axial resistance b*A*fy20/gamaMfi, so with Nr = 0.01
                ' it is close to 0.
                alpha_N = Nr / (b * Nrd_temp0 * gamaM0 / gamaMfi)
                n = T.T("Other")

                Dim varMz, varMy As Double
                Dim varNybool, varNzbool As Boolean

                varNybool = False
                varNzbool = False


                'calculo do varNy e varNz

                If Profile.Type <> clsSection.ProfileType.I Then
                    ' For types other than I, varNz1 and varNy1 are the area fractions left after
                    ' removing two flanges or two webs, each capped at 0.5.
                    varNz1 = Math.Min((Profile.A - 2 * Profile.B * Profile.tf) / Profile.A, 0.5)
                    varNy1 = Math.Min((Profile.A - 2 * Profile.h * Profile.tw) / Profile.A, 0.5)

                    varMy = Wy * b * gamaM0 / gamaMfi * ((1 - alpha_N) / (1 - 0.5 * varNz1))
                    varMz = (1 - alpha_N) / (1 - 0.5 * varNz1)

                    ' The factor (1 - alpha_N)/(1 - 0.5*varNz1) can exceed 1, so Min keeps each
                    ' reduced resistance at or below the full one. A result below full marks that
                    ' axis as reduced by the axial force.
                    Mnyrd = Math.Min(Wy * b * gamaM0 / gamaMfi * ((1 - alpha_N) / (1 - 0.5 * varNz1)), Wy * b * gamaM0 / gamaMfi)
                    Mnzrd = Math.Min(Wz * b * gamaM0 / gamaMfi * ((1 - alpha_N) / (1 - 0.5 * varNy1)), Wz * b * gamaM0 / gamaMfi)

                    If Mnyrd < Wy * b * gamaM0 / gamaMfi Then
                        varNzbool = True
                    End If
                    If Mnzrd < Wz * b * gamaM0 / gamaMfi Then
                        varNybool = True
                    End If
                    ' CHS replaces both resistances with the full y resistance times (1 -
                    ' alpha_N^1.7), marks both axes as reduced and uses exponent 2.
                    If Profile.Type = clsSection.ProfileType.CHS Then
                        Mnyrd = Wy * b * gamaM0 / gamaMfi * (1 - alpha_N ^ 1.7)
                        Mnzrd = Mnyrd
                        varNzbool = True
                        varNybool = True
                        Alpha_y = 2
                        Alpha_z = 2
                    Else
                        ' Otherwise both exponents are 1.66/(1 - 1.13*alpha_N^2), capped at 6;
                        ' with alpha_N near 0 this gives 1.66.
                        Alpha_y = Math.Min(1.66 / (1 - 1.13 * alpha_N ^ 2), 6)
                        Alpha_z = Alpha_y
                    End If
                Else
                    varNz1 = Math.Min((Profile.A - 2 * Profile.B * Profile.tf) / Profile.A, 0.5)

                    ' For type I, Mnyrd stays at full resistance while Nr is within a quarter of
                    ' Nrd_temp and within half the web resistance hw*tw*b*fy20/gamaMfi. With Nr =
                    ' 0.01, both conditions hold whenever these limits exceed 0.01.
                    If Nr <= 0.25 * Nrd_temp And Nr <= 0.5 * hw * Profile.tw * Profile.fy20 * b / gamaMfi Then
                        Mnyrd = Wy * b * gamaM0 / gamaMfi
                    Else
                        Mnyrd = Math.Min(Wy * b * gamaM0 / gamaMfi * ((1 - alpha_N) / (1 - 0.5 * varNz1)), Wy * b * gamaM0 / gamaMfi)
                        If Mnyrd < Wy * b * gamaM0 / gamaMfi Then
                            varNzbool = True
                        End If
                    End If


                    ' Mnzrd stays full while Nr is within the whole web resistance, or while
                    ' alpha_N does not exceed varNz1. Past that, it falls with the square of
                    ' (alpha_N - varNz1)/(1 - varNz1).
                    If Nr <= hw * Profile.tw * Profile.fy20 * b / gamaMfi Then
                        Mnzrd = Wz * b * gamaM0 / gamaMfi
                    Else
                        If alpha_N <= varNz1 Then
                            Mnzrd = Wz * b * gamaM0 / gamaMfi
                        Else
                            Mnzrd = Wz * b * gamaM0 / gamaMfi * (1 - ((alpha_N - varNz1) / (1 - varNz1)) ^ 2)
                            varNybool = True
                        End If
                    End If


                    Alpha_y = 2
                    Alpha_z = Math.Max(5 * alpha_N, 1)
                End If

                ' Dividing Mnzrd and Mnyrd by b restores the 20 °C resistances, so this is the
                ' interaction at t = 0, and a result above 1 raises error 1033.
                If (Medz / (Mnzrd / b)) ^ Alpha_z + (Medy / (Mnyrd / b)) ^ Alpha_y > 1 Then
                    message = T.T("The design value of the resistance stress in case of fire")
                    message = message & vbCr & T.T("is greater than the yield strength for time t=0.")
                    message = message & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                    Err.Raise(1033, , message)
                End If

                ' An axis with no moment is not reported as reduced, whatever the flags above were
                ' set to.
                If Medy = 0 Then varNzbool = False
                If Medz = 0 Then varNybool = False


                If varNybool And varNzbool Then
                    message = T.T("It was necessary to take into account the effect of axial force on My,Rd and Mz,Rd.")
                ElseIf varNzbool Then
                    message = T.T("It was necessary to take into account the effect of axial force on My,Rd.")
                ElseIf varNybool Then
                    message = T.T("It was necessary to take into account the effect of axial force on Mz,Rd.")
                Else
                    message = T.T("It was not necessary to take into account the effect of axial force.")
                End If

                ' With one moment zero, the check is the plain ratio for the loaded axis. When
                ' both moments are zero this path still runs with MEd = 0 and gives u0 = 0.
                If Medy = 0 Or Medz = 0 Then
                    Dim MEd As Double
                    Dim MRd As Double
                    If Medy = 0 Then
                        MEd = Medz
                        MRd = Mnzrd
                    Else
                        MEd = Medy
                        MRd = Mnyrd
                    End If


                    u0 = Math.Abs(MEd) / MRd
                    If u0 > 1 Then
                        message = T.T("Cross-sectional resistance is not verified!")
                        message = message & vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_M.message2 = FormatarNum(MEd * 1E-06, 1) & " kNm > " & FormatarNum(MRd * 1E-06, 1) & " kNm"
                        ReductionFactor_M.valid = False
                        ReductionFactor_M.message = message
                    Else
                        message = T.T("The cross-sectional resistance is verified!")
                        message = message & vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_M.message2 = FormatarNum(MEd * 1E-06, 1) & " kNm < " & FormatarNum(MRd * 1E-06, 1) & " kNm"
                        ReductionFactor_M.valid = True
                        ReductionFactor_M.message = message
                    End If


                Else
                    ' With both moments nonzero, u0 is the power-law sum; for example, ratios 0.5
                    ' and 0.6 with exponents 2 give 0.25 + 0.36 = 0.61, which is verified.
                    u0 = (Math.Abs(Medz) / Mnzrd) ^ Alpha_z + (Math.Abs(Medy) / Mnyrd) ^ Alpha_y

                    If u0 > 1 Then
                        message = T.T("Cross-sectional resistance is not verified!")
                        message = message & vbCr & T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_M.message2 = FormatarNum(u0, 3) & " > 1.0"
                        ReductionFactor_M.valid = False
                        ReductionFactor_M.message = message
                    Else
                        message = T.T("The cross-sectional resistance is verified!")
                        message = message & vbCr & T.T("(Eq. 6.41, EN 1993-1-1, adapted for fire situation)")
                        ReductionFactor_M.message2 = FormatarNum(u0, 3) & " < 1.0"
                        ReductionFactor_M.valid = True
                        ReductionFactor_M.message = message
                    End If
                End If

            Else
            'I
                mdlGlobal.Mnyrd = Wy * b * gamaM0 / gamaMfi
                ' Medy and Medz are added linearly, as in the critical temperature check. The y
                ' resistance is kept in mdlGlobal.Mnyrd, not in a local.
                Dim MEd, MRd As Double
                ' The kNm text in message2 compares only the y moment with mdlGlobal.Mnyrd.
                MEd = Medy
                MRd = mdlGlobal.Mnyrd
                ' The z term divides by Wz*b*gamaM0/gamaMfi, the elastic or plastic z resistance
                ' at fire strength chosen above.
                u0 = System.Math.Abs(MEd) / MRd + Medz / (Wz * b * gamaM0 / gamaMfi)
                If u0 > 1 Then
                    message = T.T("Cross-sectional resistance is not verified!")
                    message = message & vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(MEd * 1E-06, 1) & " kNm > " & FormatarNum(MRd * 1E-06, 1) & " kNm"
                    ReductionFactor_M.valid = False
                    ReductionFactor_M.message = message
                Else
                    message = T.T("The cross-sectional resistance is verified!")
                    message = message & vbCr & T.T("(Eq. 6.31, EN 1993-1-1, adapted for fire situation)")
                    ReductionFactor_M.message2 = FormatarNum(MEd * 1E-06, 1) & " kNm < " & FormatarNum(MRd * 1E-06, 1) & " kNm"
                    ReductionFactor_M.valid = True
                    ReductionFactor_M.message = message
                End If
                ' The kNm comparison covers y alone, so when a z moment exists message2 is
                ' replaced with the combined utilisation.
                If Medz <> 0 Then ReductionFactor_M.message2 = FormatarNum(u0, 3) & If(u0 > 1, " > 1.0", " < 1.0")
            End If
        End If

        ' As in ReductionFactor_N, the u0 field is copied into the result at the end.
        ReductionFactor_M.u0 = u0
    End Function


End Class
