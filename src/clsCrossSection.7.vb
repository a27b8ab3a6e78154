' Checks a steel cross-section under bending about both axes combined with shear, first at 20 °C
' and then at a given fire temperature. It returns a result carrying the utilisation u0, a pass
' flag and two messages. Plastic shear resistances come from Profile.Av and the yield strength.
' Where a design shear exceeds half of its resistance, the moment resistance is reduced, and the
' method raises an error at once if the reduced value is already exceeded. After each temperature
' stage it calls checkMV with the absolute shears. A final stage picks one of four cases by which
' axes carry high shear and forms a single-axis ratio or a biaxial interaction sum, writing the
' class fields isClass4, ShearAffect_y, ShearAffect_z and u0 along the way.
Imports System.Math

Partial Public Class clsCrossSection
    Inherits clsGeneric


    ''' <summary>
    ''' Moments are in N·mm, as the 10^-6 scaling to kNm in the messages shows. The method returns
    ''' normally only when no Err.Raise fires. Code 1022 means a section class outside 1 to 3, 1010
    ''' means the 20 °C shear-reduced moment is exceeded, and 1028 means the same at the design
    ''' temperature.
    ''' </summary>
    Function ReductionFactor_MV(ByVal Medy As Double, ByVal Medz As Double, ByVal Vedy As Double, ByVal Vedz As Double, ByVal temperature As Double) As clsGeneric.DevolverResultados

        Dim resultado As clsGeneric.DevolverResultados
        resultado.u0 = 0
        resultado.message = ""

        ' Suffix _0 marks 20 °C stage values, _LT the fire-stage shear check, and _V the
        ' shear-reduced resistances used in the final interaction.
        Dim Mrdy_LT As Double, Mrdz_LT As Double, Store As String
        Dim E2 As Double, f01 As Double, f02 As Double, Mrdy As Double, Mrdz As Double
        Dim Mrdy_V As Double, Mrdz_V As Double, MrdyOK As Boolean, MrdzOK As Boolean, u As Double, Mrd As Double
        Dim f3 As Double

        Dim V0Rd_y As Double, V0Rd_z As Double, V1Rd_y As Double, V1Rd_z As Double, Mrdy_0 As Double, Mrdz_0 As Double

        ' And binds tighter than Or, so this reads as (moment and shear about y with classeVMy 4)
        ' or (the same about z). isClass4 is a class field passed to every kfy call below, so it
        ' must be set before any resistance is computed.
        If (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy = 4) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz = 4) Then
            isClass4 = True
            ' Class4_Properties runs here, before Av and the section moduli are read further down.
            Me.Profile.Class4_Properties(Me.Profile.SectionClass)
        Else
            isClass4 = False
        End If

        ' Shear forces count by their size, whatever their sign.
        Vedy = Math.Abs(Vedy)
        Vedz = Math.Abs(Vedz)

        Store = ""
        ' This is the web slenderness test, (h - 2 tf) / tw against 72 epsilon / eta_shear. It
        ' only writes a note for the result and never stops the check. For example, h = 400, tf = 15
        ' and tw = 8.6 give 43, below the limit of 60 for eta_shear = 1.2 and epsilon = 1.
        If (Me.Profile.h - 2 * Me.Profile.tf) / Me.Profile.tw > 72 / eta_shear * Me.Profile.epsilon Then
            'relação entre a zona comprimida e as almas
            'ver pág. 68 do E1-15_Apresentação_3D.pdf
            Store = T.T("The shear buckling resistance must be checked according to EN 1993-1-5. The program doesn´t make this verification.")
        Else
            Store = ""
        End If
        ' Store is reused for every later message, so the slenderness note is saved here and
        ' appended to the final message at the end.
        Dim shearBucklingNote As String = Store


        ' f01 reduces to (h − 2 tf)^2 · tw / 4. With h = 400, tf = 15 and tw = 8.6 it is 370^2 ×
        ' 8.6 / 4 = 294,335 mm^3, the amount taken from Wply at full shear.
        f01 = ((Me.Profile.h - 2 * Me.Profile.tf) * Me.Profile.tw) ^ 2 / (4 * Me.Profile.tw)
        ' f02 is the matching term for z bending, built from the same shear area Av(False, ...)
        ' that the z shear check uses, divided by 8 tf.
        f02 = ((Me.Profile.Av(False, eta_shear))) ^ 2 / (8 * Me.Profile.tf)
        ' Plastic shear resistance at 20 °C, Av · k · fy / (√3 · gamaMfi). The first argument of
        ' Av pairs the area with Vedy (True) or Vedz (False) in the tests below.
        V0Rd_y = Me.Profile.Av(True, eta_shear) * kfy(20, isClass4) * Me.Profile.fy20 / (Math.Sqrt(3) * gamaMfi)
        V0Rd_z = Me.Profile.Av(False, eta_shear) * kfy(20, isClass4) * Me.Profile.fy20 / (Math.Sqrt(3) * gamaMfi)

        ' The flags are class fields and are reset again before the fire stage, so after the
        ' method they describe the final stage only.
        ShearAffect_y = False : ShearAffect_z = False
        'V0Ed_y (20) > 0.5 V0Rd_y (20)
        If Vedy > 0.5 * V0Rd_y Then
            ShearAffect_y = True
            ' E2 rises from 0 when the shear is half the resistance to 1 at full resistance. For
            ' example, Vedy = 0.75 · V0Rd_y gives (1.5 − 1)^2 = 0.25.
            E2 = (2 * Vedy / V0Rd_y - 1) ^ 2

            If (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy = 3) Then
                ' Class 3 sections take their shear-reduced moment from Shear.Mrd_V_3. Class 1 and
                ' 2 sections use the plastic modulus reduced by E2 · f01.
                Mrdy_0 = Shear.Mrd_V_3(True, Vedy, V0Rd_y, True, False)
            ElseIf (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy < 3) Then
                ' With Wply = 1.3e6 mm^3, E2 = 0.25 and f01 = 294,335, the reduced modulus is
                ' 1,226,416 mm^3 before scaling by fy20 / gamaM0.
                Mrdy_0 = (Me.Profile.Wply - E2 * f01) * Profile.fy20 / gamaM0
            ElseIf Medy <> 0 Then
                ' Reached when Medy is nonzero and neither class test holds. Err.Raise leaves the
                ' method here, so no result is returned.
                Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Store)
            End If

            ' A zero Medy leaves Mrdy_0 at 0, and this test stays false. A failure here stops
            ' everything with code 1010, before any fire-temperature work.
            If Medy > Mrdy_0 Then
                Store = T.T("The design moment about the y-y axis is higher than the design resistance moment at normal temperature")
                Store = Store & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mrdy_0 * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")

                Store = Store & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Store)
            End If
        ElseIf Vedz > 0.5 * V0Rd_z Then
            ' At 20 °C only one axis is reduced: this z branch is entered only when Vedy does not
            ' exceed half of V0Rd_y.
            ShearAffect_z = True
            E2 = (2 * Vedz / V0Rd_z - 1) ^ 2


            If (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz = 3) Then
                Mrdz_0 = Shear.Mrd_V_3(False, Vedz, V0Rd_z, True, False)
            ElseIf (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz < 3) Then
                ' Same form as the y case, using the z plastic modulus and f02.
                Mrdz_0 = (Me.Profile.Wplz - E2 * f02) * Profile.fy20 / gamaM0
            ElseIf Medz <> 0 Then
                Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Store)
            End If

            If Medz > Mrdz_0 Then
                Store = T.T("The design moment about the z-z axis is higher than the design resistance moment at normal temperature")
                Store = Store & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mrdz_0 * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-1!")

                Store = Store & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1010, , Store)
            End If
        End If

        'verifies the reduction factor considering the bending moment (with or without shear) plus axial load  
        checkMV(Medy, Medz, Vedy, Vedz, 20)


        ' Fire-stage shear resistances use the same formula with kfy at the design temperature.
        ' Wherever kfy(temperature) is below kfy(20), V1Rd is lower, so high shear can appear here
        ' even though it did not at 20 °C.
        V1Rd_y = Me.Profile.Av(True, eta_shear) * Me.Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi)
        V1Rd_z = Me.Profile.Av(False, eta_shear) * Me.Profile.fy20 * kfy(temperature, isClass4) / (Math.Sqrt(3) * gamaMfi)


        ' Reset so the fire stage sets the flags from its own resistances only.
        ShearAffect_y = False : ShearAffect_z = False
        'VyEd (teta) > 0.5 VplRd_y (teta)
        If Vedy > 0.5 * V1Rd_y Then
            ShearAffect_y = True
            ' f3 is the fire-stage counterpart of E2, measured against V1Rd_y.
            f3 = ((2 * Vedy / V1Rd_y - 1) ^ 2)

            If (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy = 3) Then
                ' The eight-argument overload of Mrd_V_3 takes the design temperature, unlike the
                ' five-argument one used at 20 °C.
                Mrdy_LT = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, V1Rd_y, False, False)
            ElseIf (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy < 3) Then
                ' Plastic moment reduced by f3 · f01, scaled by kfy at the design temperature and
                ' divided by gamaMfi instead of gamaM0.
                Mrdy_LT = (Me.Profile.Wply - f3 * f01) * Profile.fy20 * kfy(temperature, False) / gamaMfi
            ElseIf Medy <> 0 Then
                Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Store)
            End If

            ' Failure raises 1028 rather than 1010, so a caller can tell a fire-stage refusal from
            ' a normal-temperature one.
            If Medy > Mrdy_LT Then
                Store = T.T("The design moment about the y-y axis is higher than the design resistance moment at ") & (temperature) & " ºC"
                Store = Store & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mrdy_LT * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-2!")

                Store = Store & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , Store)
            End If
        ElseIf Vedz > 0.5 * V1Rd_z Then
            ShearAffect_z = True
            ' Same reduction as the y case; only one axis is checked here, because the z branch
            ' runs only when y shear is not high.
            f3 = ((2 * Vedz / V1Rd_z - 1) ^ 2)

            If (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz = 3) Then
                Mrdz_LT = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, V1Rd_z, False, False)
            ElseIf (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz < 3) Then
                ' Mirrors the y case with Wplz and f02.
                Mrdz_LT = (Me.Profile.Wplz - f3 * f02) * Profile.fy20 * kfy(temperature, False) / gamaMfi
            ElseIf Medz <> 0 Then
                Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                Err.Raise(1022, , Store)
            End If

            If Medz > Mrdz_LT Then
                Store = T.T("The design moment about the z-z axis is higher than the design resistance moment at ") & (temperature) & " ºC"
                Store = Store & vbCr & T.T("taking into account the effect of the shear (=") & FormatarNum(Mrdz_LT * 10 ^ -6, 3) & T.T(" kNm) according to EN 1993-1-2!")

                Store = Store & vbCr & vbCr & T.T("Select another profile or take another yield strength.")
                Err.Raise(1028, , Store)
            End If
        End If

        'verifies the reduction factor considering the bending moment (with or without shear) plus axial load
        checkMV(Medy, Medz, Vedy, Vedz, temperature)


        ' MrdyOK and MrdzOK record which moment resistances the final stage reduced for shear. The
        ' four branches below cover every combination of high shear (above 0.5 · V1Rd) about y and
        ' z, so exactly one of them runs and fills resultado.
        MrdyOK = False
        MrdzOK = False

        If Medy = 0 Then MrdyOK = False
        If Medz = 0 Then MrdzOK = False

        '' IF THERE IS NO SHEAR ''
        If Vedy <= 0.5 * V1Rd_y And Vedz <= 0.5 * V1Rd_z Then
            ShearAffect_y = False : ShearAffect_z = False
            MrdyOK = False
            MrdzOK = False

            ' No high shear about either axis, so both resistances come from Bending.Mrd at the
            ' design temperature.
            Mrdy = Bending.Mrd(True, 1, 1, False, temperature, False)
            Mrdz = Bending.Mrd(False, 1, 1, False, temperature, False)

            Store = T.T("bending moment. It was not necessary to take into account the effect of shear.")
            ' With at most one moment nonzero the check is a single ratio. If both are zero, Medz
            ' is picked and u0 becomes 0, which passes.
            If (Medy = 0) Or (Medz = 0) Then
                If Medy = 0 Then
                    u = Medz : Mrd = Mrdz
                Else
                    u = Medy : Mrd = Mrdy
                End If
                ' u0 is a class field, copied into resultado at the end. For example, Medy = 150e6
                ' N·mm against Mrdy = 200e6 gives 0.75, a pass.
                u0 = Abs(u) / Mrd

                ' Only values above 1 fail, so a ratio of exactly 1 is reported as verified.
                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    ' For a single moment, message2 compares the design and resistance moments in
                    ' kNm.
                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = False
                    resultado.message = Store

                Else  'verifies
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = True
                    resultado.message = Store
                End If
            Else
                ' Both moments are nonzero here. If either axis is class 3 with shear present, the
                ' linear sum of ratios is used. Otherwise classes 1 and 2 use the exponent form.
                If (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy = 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz = 3) Then
                    u0 = Abs(Medz) / Mrdz + Abs(Medy) / Mrdy
                ElseIf (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy < 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz < 3) Then
                    ' beta is fixed at 0, which fixes the exponents. CHS gives 2 and 2. RHS or SHS
                    ' gives min(1.66 / 1, 6) = 1.66 for both. Other shapes give 2 on the y ratio
                    ' and max(0, 1) = 1 on the z ratio.
                    Dim beta As Double = 0
                    Dim alfa_m As Double, alfa_n As Double
                    If Me.Profile.Type = clsSection.ProfileType.CHS Then
                        alfa_m = 2 : alfa_n = 2
                    ElseIf Me.Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alfa_m = Math.Min(1.66 / (1 - 1.13 * (beta ^ 2)), 6)
                        alfa_n = alfa_m
                    Else
                        alfa_m = 2
                        alfa_n = Math.Max(5 * beta, 1)
                    End If
                    ' For an I-shaped section, a z ratio of 0.3 and a y ratio of 0.8 give 0.3 +
                    ' 0.64 = 0.94, which passes. The same ratios with CHS exponents give 0.09 +
                    ' 0.64 = 0.73.
                    u0 = ((Abs(Medz) / Mrdz) ^ alfa_n) + ((Abs(Medy) / Mrdy) ^ alfa_m)
                Else
                    ' Reached when neither class test holds for either axis; Err.Raise ends the
                    ' method before any result is filled.
                    Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , Store)
                End If

                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    ' In the biaxial case message2 shows the interaction sum against 1.0 instead
                    ' of moments.
                    resultado.message2 = FormatarNum(u0, 3) & " > 1.0"

                    resultado.valid = False
                    resultado.message = Store
                Else
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u0, 3) & " < 1.0"

                    resultado.valid = True
                    resultado.message = Store
                End If
            End If

            '' IF THERE IS SHEAR about Y-Y and Z-Z''
        ElseIf Vedy > 0.5 * V1Rd_y And Vedz > 0.5 * V1Rd_z Then
            ' Both axes carry high shear, so both resistances come from Shear.Mrd_V_3 with the
            ' fire-stage V1Rd values.
            ShearAffect_y = True : ShearAffect_z = True
            MrdyOK = True : MrdzOK = True

            Mrdy_V = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, V1Rd_y, False, False)
            Mrdz_V = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, V1Rd_z, False, False)

            Store = T.T("bending moment, taking into account the effect of shear.")
            ' Same single-ratio and biaxial logic as the no-shear branch, only with the
            ' shear-reduced resistances.
            If (Medy = 0) Or (Medz = 0) Then
                If Medy = 0 Then
                    u = Medz : Mrd = Mrdz_V
                Else
                    u = Medy : Mrd = Mrdy_V
                End If
                u0 = Abs(u) / Mrd

                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = False
                    resultado.message = Store
                Else  'verifies
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = True
                    resultado.message = Store
                End If
            Else
                If (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy = 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz = 3) Then
                    ' Linear sum with both shear-reduced resistances; for example, ratios 0.5 and
                    ' 0.4 give 0.9.
                    u0 = Abs(Medz) / Mrdz_V + Abs(Medy) / Mrdy_V
                ElseIf (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy < 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz < 3) Then
                    Dim beta As Double = 0
                    Dim alfa_m As Double, alfa_n As Double
                    If Me.Profile.Type = clsSection.ProfileType.CHS Then
                        alfa_m = 2 : alfa_n = 2
                    ElseIf Me.Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alfa_m = Math.Min(1.66 / (1 - 1.13 * (beta ^ 2)), 6)
                        alfa_n = alfa_m
                    Else
                        alfa_m = 2
                        alfa_n = Math.Max(5 * beta, 1)
                    End If
                    ' Same exponent rules as above, applied to the shear-reduced resistances.
                    u0 = ((Abs(Medz) / Mrdz_V) ^ alfa_n) + ((Abs(Medy) / Mrdy_V) ^ alfa_m)
                Else
                    Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , Store)
                End If

                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    resultado.message2 = FormatarNum(u0, 3) & " > 1.0"

                    resultado.valid = False
                    resultado.message = Store
                Else
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u0, 3) & " < 1.0"

                    resultado.valid = True
                    resultado.message = Store
                End If
            End If

            '' IF THERE IS SHEAR ONLY ABOUT y-y ''
        ElseIf Vedy > 0.5 * V1Rd_y And Vedz <= 0.5 * V1Rd_z Then
            ' Only y carries high shear. Mrdy_V is shear-reduced while Mrdz stays the plain
            ' bending resistance.
            ShearAffect_y = True : ShearAffect_z = False
            MrdyOK = True : MrdzOK = False

            Mrdy_V = Shear.Mrd_V_3(True, 1, 1, temperature, Vedy, V1Rd_y, False, False)
            Mrdz = Bending.Mrd(False, 1, 1, False, temperature, False)

            Store = T.T("bending moment, taking into account the effect of shear.")
            If (Medy = 0) Or (Medz = 0) Then
                If Medy = 0 Then
                    ' A lone z moment is measured against the unreduced Mrdz, because z shear is
                    ' not high in this branch.
                    u = Medz : Mrd = Mrdz
                Else
                    u = Medy : Mrd = Mrdy_V
                End If
                u0 = Abs(u) / Mrd

                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = False
                    resultado.message = Store
                Else  'verifies
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = True
                    resultado.message = Store
                End If
            Else
                If (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy = 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz = 3) Then
                    ' Mixes the reduced y resistance with the plain z resistance in the linear
                    ' sum.
                    u0 = Abs(Medz) / Mrdz + Abs(Medy) / Mrdy_V
                ElseIf (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy < 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz < 3) Then
                    Dim beta As Double = 0
                    Dim alfa_m As Double, alfa_n As Double
                    If Me.Profile.Type = clsSection.ProfileType.CHS Then
                        alfa_m = 2 : alfa_n = 2
                    ElseIf Me.Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alfa_m = Math.Min(1.66 / (1 - 1.13 * (beta ^ 2)), 6)
                        alfa_n = alfa_m
                    Else
                        alfa_m = 2
                        alfa_n = Math.Max(5 * beta, 1)
                    End If
                    u0 = ((Abs(Medz) / Mrdz) ^ alfa_n) + ((Abs(Medy) / Mrdy_V) ^ alfa_m)
                Else
                    Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , Store)
                End If

                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    resultado.message2 = FormatarNum(u0, 3) & " > 1.0"

                    resultado.valid = False
                    resultado.message = Store
                Else
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u0, 3) & " < 1.0"

                    resultado.valid = True
                    resultado.message = Store
                End If
            End If

            '' IF THERE IS SHEAR ONLY ABOUT z-z ''
        ElseIf Vedy <= 0.5 * V1Rd_y And Vedz > 0.5 * V1Rd_z Then
            ' Only z carries high shear, so this branch mirrors the y-only one with the axes
            ' swapped.
            ShearAffect_y = False : ShearAffect_z = True
            MrdyOK = False : MrdzOK = True

            Mrdy = Bending.Mrd(True, 1, 1, False, temperature, False)
            Mrdz_V = Shear.Mrd_V_3(False, 1, 1, temperature, Vedz, V1Rd_z, False, False)

            Store = T.T("bending moment, taking into account the effect of shear.")
            If (Medy = 0) Or (Medz = 0) Then
                If Medy = 0 Then
                    ' A lone z moment uses the shear-reduced Mrdz_V, while a lone y moment uses
                    ' the plain Mrdy.
                    u = Medz : Mrd = Mrdz_V
                Else
                    u = Medy : Mrd = Mrdy
                End If
                u0 = Abs(u) / Mrd

                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm > " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = False
                    resultado.message = Store
                Else  'verifies
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u * 10 ^ -6, 3) & " kNm < " & FormatarNum(Mrd * 10 ^ -6, 3) & " kNm"

                    resultado.valid = True
                    resultado.message = Store
                End If
            Else
                If (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy = 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz = 3) Then
                    u0 = Abs(Medz) / Mrdz_V + Abs(Medy) / Mrdy
                ElseIf (Medy <> 0 And Vedy <> 0) And (Me.Profile.classeVMy < 3) Or (Medz <> 0 And Vedz <> 0) And (Me.Profile.classeVMz < 3) Then
                    Dim beta As Double = 0
                    Dim alfa_m As Double, alfa_n As Double
                    If Me.Profile.Type = clsSection.ProfileType.CHS Then
                        alfa_m = 2 : alfa_n = 2
                    ElseIf Me.Profile.Type = clsSection.ProfileType.RHS_or_SHS Then
                        alfa_m = Math.Min(1.66 / (1 - 1.13 * (beta ^ 2)), 6)
                        alfa_n = alfa_m
                    Else
                        alfa_m = 2
                        alfa_n = Math.Max(5 * beta, 1)
                    End If
                    ' Exponent form with Mrdz_V for the z ratio and the unreduced Mrdy for the y
                    ' ratio.
                    u0 = ((Abs(Medz) / Mrdz_V) ^ alfa_n) + ((Abs(Medy) / Mrdy) ^ alfa_m)
                Else
                    Store = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")
                    Err.Raise(1022, , Store)
                End If

                If u0 > 1 Then
                    'doesn´t verify
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("Cross-sectional resistance is not verified!")

                    resultado.message2 = FormatarNum(u0, 3) & " > 1.0"

                    resultado.valid = False
                    resultado.message = Store
                Else
                    Store = T.T("Critical temperature: ") & FormatarNum(temperature, 1) & " ºC"
                    Store = Store & vbCr & T.T("(Reduction factor, k     : ") & FormatarNum(kfy(temperature, False), 3) & ")"
                    Store = Store & vbCr & vbCr & T.T("The cross-sectional resistance is verified!")

                    resultado.message2 = FormatarNum(u0, 3) & " < 1.0"

                    resultado.valid = True
                    resultado.message = Store
                End If
            End If
        End If

        ' The summary text follows the flags set by whichever of the four branches ran.
        If MrdyOK And MrdzOK Then
            Store = T.T("It was necessary to take into account the effect of shear on My,Rd and Mz,Rd.")
        ElseIf MrdyOK Then
            Store = T.T("It was necessary to take into account the effect of shear on My,Rd.")
        ElseIf MrdzOK Then
            Store = T.T("It was necessary to take into account the effect of shear on Mz,Rd.")
        Else
            Store = T.T("It was not necessary to take into account the effect of shear.")
        End If
        ' The slenderness note saved earlier is appended after a blank line to whichever pass or
        ' fail message was built.
        If shearBucklingNote <> "" Then resultado.message = resultado.message & vbCr & vbCr & shearBucklingNote

        ' u0 is the value from the branch that ran: a moment ratio for one nonzero moment, or an
        ' interaction sum when both moments are nonzero.
        resultado.u0 = u0
        Return resultado

    End Function


End Class
