' Checks the section held in Profile against a design axial force, two bending moments and two
' shears at a given temperature, and raises an error whose message lists the resistances that were
' exceeded. checkNMV first classifies each loaded axis, which sets the isClass4 field and picks
' elastic or plastic moduli. It then derives the axial, moment and shear resistances from fy20,
' the factor kfy(temperature, isClass4) and the divisor gamaMfi. Five flags record which demands
' exceed their resistance. One ElseIf chain, chosen by whether temperature is exactly 20, turns
' the first matching combination of flags into a message and an Err.Raise code. isClass4 must be
' settled before any kfy call, since every resistance passes it in.
Imports System.Math

#Region "Section Generic Data"

Partial Public Class clsCrossSectionTemp
    Inherits clsGeneric

#Region "Checking Axial + Bending + Shear"

    ''' <summary>
    ''' Rotina que realiza verificações combinadas para os esforços de compresão, tração, momento fletor e esforço cortante
    ''' para a alma e banzos
    ''' </summary>
    ''' <param name="AxialForceType">: compressão ou tração</param>
    ''' <param name="Ned">: Esforço normal de cálculo.(N)</param>
    ''' <param name="Medy">: Momento fletor de cálculo em torno do eixo y.(N.mm)</param>
    ''' <param name="Medz">: Momento fletor de cálculo em torno do eixo z.(N.mm)</param>
    ''' <param name="Vedy">: Esforço transverso em direção paralela ao eixo y.(N)</param>
    ''' <param name="Vedz">: Esforço transverso em direção paralela ao eixo z.(N)</param>
    Public Function checkNMV(ByVal AxialForceType As AxialForceEnum,
                            ByVal Ned As Double,
                            ByVal Medy As Double,
                            ByVal Medz As Double,
                            ByVal Vedy As Double,
                            ByVal Vedz As Double,
                            ByVal temperature As Double) As String

        ' The String result takes the text form of 0 and is returned unchanged only on the success
        ' path. Every failing combination leaves through Err.Raise instead, so callers learn of
        ' failures from a raised error, not from a returned value.
        checkNMV = 0
        'Variáveis que controlam se os esforços são maiores q as resistências
        Dim NedGreaterNRd As Boolean = False
        'My
        Dim MyEdGreaterMyRd As Boolean = False
        'Mz
        Dim MzEdGreaterMzRd As Boolean = False
        'Vz
        Dim VyEdGreaterVyRd As Boolean = False
        ' Each flag starts False and can only be switched to True by the strict magnitude
        ' comparisons further down. The message chains read only these five flags and never the
        ' raw demands.
        Dim VzEdGreaterVzRd As Boolean = False

        'Guarda as msgs
        Dim msg As String
        Dim myMsg As String, mzMsg As String, nMsg As String, vyMsg As String, vzMsg As String

        'Variáveis auxíliares que guardam os valores de Resistência
        Dim MyRd As Double, MzRd As Double, NRd As Double, VRd_y As Double, VRd_z As Double

        'Se for uma secção de classe 4
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 4) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 4) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 4) Then

            ' isClass4 is a class field, not a local, and every kfy call below receives it, so it
            ' is settled here before any resistance is computed. And and Or do not short-circuit
            ' in Visual Basic, so all four classification calls in the condition run each time,
            ' including the tension ones for a compression case. Class 4 counts only for an axis
            ' whose moment is nonzero, so with Medy and Medz both zero this branch is never taken.
            isClass4 = True
            ' Class4_Properties runs before the class 3 test and before A, Aorig, the moduli and
            ' the shear areas are read. Whatever it sets on Profile is therefore already in place
            ' for all of those reads.
            Call Profile.Class4_Properties(Profile.SectionClass)
        Else

            ' The flag is reset explicitly because it is a field. Without this line, a True left
            ' by an earlier call would still feed kfy and would shut out the plastic branch for a
            ' section that is no longer class 4.
            isClass4 = False

        End If

        'Verifica se a classe é 3 ou menor que 3
        If (AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) = 3) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) = 3) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) = 3) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) = 3) Then

            'Recorre ao módulo de flexão elástico
            MyRd = Profile.Wy * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            ' The class 3 test comes before the class 1 or 2 case and does not look at isClass4. A
            ' class 3 axis paired with a class 4 axis therefore lands here, with isClass4 True
            ' passed to kfy. Example: Wz = 100000 mm³, fy20 = 355 N/mm², kfy = 0.5 and gamaMfi = 1
            ' give MzRd = 17750000 N.mm, reported as 17.75 kNm.
            MzRd = Profile.Wz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi

        ElseIf Not isClass4 And ((AxialForceType = AxialForceEnum.Compression And Medy <> 0 And Profile.classeNMy(Ned) < 3) Or (AxialForceType = AxialForceEnum.Compression And Medz <> 0 And Profile.classeNMz(Ned) < 3) Or (AxialForceType = AxialForceEnum.Tension And Medy <> 0 And Profile.classeFTy(Ned, Medy) < 3) Or (AxialForceType = AxialForceEnum.Tension And Medz <> 0 And Profile.classeFTz(Ned, Medz) < 3)) Then

            'Recorre ao módulo de flexão plástico
            MyRd = Profile.Wply * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi
            ' Plastic moduli are used only when no axis carrying moment is class 3 and at least
            ' one is class 1 or 2. So a class 3 axis puts both My and Mz on elastic moduli, even
            ' if the other axis is class 1 or 2. A class 4 axis next to a class 1 or 2 axis does
            ' not land here, because isClass4 excludes this branch.
            MzRd = Profile.Wplz * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi

        ElseIf Medy <> 0 Or Medz <> 0 Then

            ' Reached only when an axis with a nonzero moment is class 4 and none is class 3.
            ' With Medy and Medz both zero no moment resistance is needed, so nothing is raised.
            msg = T.T("This is a class 4 profile! The program only verifies the resistance for bending and shear for class 1, 2 or 3 sections.")

            ' Err.Raise ends the function here, so neither the axial check nor the shear checks
            ' run in this case. When both moments are zero, none of the branches above assigns
            ' anything. MyRd and MzRd then keep the Double default of 0, and the moment flags stay
            ' False because Abs(0) > 0 is false.
            Err.Raise(1022, , msg)

        End If

        'Calcula o valor da resistência axial de cálculo
        NRd = Profile.A * Profile.fy20 * kfy(temperature, isClass4) / gamaMfi

        'Verifica se é tração
        If AxialForceType = AxialForceEnum.Tension Then

            ' In tension the factor Aorig / A swaps A for Aorig in the product above. Example: A =
            ' 800 mm², Aorig = 1000 mm², fy20 = 275, kfy = 1 and gamaMfi = 1 give 220000 N before
            ' this line and 275000 N after it, reported as 275 kN. Compression keeps A.
            NRd *= Profile.Aorig / Profile.A

        End If

        'Recorre ao valor da Área resistente ao esforço tranverso (Vno,Rd)
        VRd_y = Profile.Av(True, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi)
        ' Av(True, eta_shear) supplies the shear area for the y direction and Av(False, eta_shear)
        ' the one for z. Both resistances are divided by Sqrt(3) as well as by gamaMfi. Example:
        ' Av = 1000 mm², fy20 = 275, kfy = 1 and gamaMfi = 1 give 275000 / 1.7320508, about 158771
        ' N, which the messages scale by 0.001 to kN.
        VRd_z = Profile.Av(False, eta_shear) * Profile.fy20 * kfy(temperature, isClass4) / (Sqrt(3) * gamaMfi)

        'Verificações para ver se os esforços são maiores que as resistências de projecto
        If Abs(Ned) > NRd Then NedGreaterNRd = True
        ' Demands and resistances are compared in the same units: newtons for forces and N.mm for
        ' moments. The test is strict, so a demand equal to its resistance passes. Magnitudes
        ' are compared, so a negative demand counts by its absolute value.
        If Abs(Medy) > MyRd Then MyEdGreaterMyRd = True
        ' An axis with zero moment never raises its flag, even when its resistance kept the
        ' default 0, because a zero demand is never strictly greater.
        If Abs(Medz) > MzRd Then MzEdGreaterMzRd = True
        ' Each shear resistance is computed on its own, with no reduction for axial force or
        ' moment. Each shear flag therefore reflects one action against one resistance.
        If Abs(Vedy) > VRd_y Then VyEdGreaterVyRd = True
        If Abs(Vedz) > VRd_z Then VzEdGreaterVzRd = True

        'Se a temperatura for de 20ºC
        If temperature = 20 Then

            ' At exactly 20 the messages say time t=0 instead of quoting a temperature. A Double
            ' such as 20.5 takes the Else branch. The chain runs from the fullest combination down
            ' to single checks, and only the first true condition fires. For example, Vy, Vz and
            ' My exceeded with Mz passing matches the Vy and My branch below, which raises 1035
            ' with the y texts.
            If (Not NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                ' Forces are held in N and printed in kN by multiplying by 0.001, so a VRd_y of
                ' 158771 N is handed to FormatarNum as 158.771.
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ") & vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                ' Moments are held in N.mm and printed in kNm by multiplying by 0.000001. For
                ' example, Wply = 500000 mm³ and fy20 = 235 with kfy and gamaMfi both 1 give
                ' 117500000 N.mm, which prints as 117.5.
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr

                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Err.Raise throws to the caller with this number and the assembled text as its
                ' description. Nothing after it runs, and no value is returned on this path.
                Err.Raise(1034, , msg)

            ElseIf (Not NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                'Alerta o utilizador de que Esforço transverso e Momento fletor são maiores que a resistência de cálculo
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ") & vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr

                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1034, , msg)

            ElseIf (Not NedGreaterNRd And VyEdGreaterVyRd And MyEdGreaterMyRd) Then

                'Alerta o utilizador de que Esforço transverso e Momento fletor são maiores que a resistência de cálculo
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' 1035 marks the pairing of y shear with y moment. The same number is used again
                ' for the axial plus y cases further down, so the code alone does not tell which
                ' checks failed.
                Err.Raise(1035, , msg)

            ElseIf (Not NedGreaterNRd And VzEdGreaterVzRd And MzEdGreaterMzRd) Then

                'Alerta o utilizador de que Esforço transverso e Momento fletor são maiores que a resistência de cálculo
                msg = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' 1036 is the z counterpart of 1035 and is likewise shared with the axial plus z
                ' cases further down.
                Err.Raise(1036, , msg)

            ElseIf (Not NedGreaterNRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                ' With both moment flags set, any shear flag would already have matched a
                ' shear-and-moment branch above. This branch therefore runs only when both shears
                ' pass.
                msg = T.T("The design moment about the y-y axis is higher than the design")
                msg &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr

                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' 1037 is used only for both moments without an axial failure. The same pair with
                ' the axial flag also set raises 1034.
                Err.Raise(1037, , msg)

            ElseIf (Not NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ") & vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' 1038 covers every shear-only case in this chain, and also the axial-only and
                ' axial plus shear cases further down.
                Err.Raise(1038, , msg)

            ElseIf (Not NedGreaterNRd And VyEdGreaterVyRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                ' A Vy flag together with an Mz flag and nothing else lands here, since no branch
                ' pairs Vy with Mz. The message then names only the y shear.
                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            ElseIf (Not NedGreaterNRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Vz with My and nothing else also lands here, since no branch pairs those two
                ' flags.
                Err.Raise(1038, , msg)

            ElseIf (Not NedGreaterNRd And MyEdGreaterMyRd) Then

                msg = T.T("The design moment about the y-y axis is higher than the design")
                msg &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' 1039 stands for the y moment alone with no axial failure. When Ned also exceeds
                ' NRd, the y moment case reports 1035 instead.
                Err.Raise(1039, , msg)

            ElseIf (Not NedGreaterNRd And MzEdGreaterMzRd) Then

                msg = T.T("The design moment about the z-z axis is higher than the design")
                msg &= vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' 1040 likewise stands for the z moment alone. With the axial flag set, the z
                ' moment case raises 1036.
                Err.Raise(1040, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                ' From here on the axial flag is set. Each message opens with the axial resistance
                ' in kN, and the chain repeats the order used above, ending with the axial check
                ' alone.
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ") & vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr

                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' All five failures share 1034 with the all-five case without axial failure and
                ' with the axial plus both moments case.
                Err.Raise(1034, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd And MyEdGreaterMyRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1035, , msg)

            ElseIf (NedGreaterNRd And VzEdGreaterVzRd And MzEdGreaterMzRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1036, , msg)

            ElseIf (NedGreaterNRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                'Alerta o utilizador de que o Esforço normal e o Momento fletor são maiores que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                ' Reached only when no shear flag is set. A shear flag together with its matching
                ' moment flag and Ned is caught by the two branches just above.
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1034, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Any moment flag together with these flags would match an axial, shear and moment
                ' branch above, so this branch runs only when both moments pass.
                Err.Raise(1038, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            ElseIf (NedGreaterNRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the z-z axis is higher than the design resistance shear for time t=0 (=") & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            ElseIf (NedGreaterNRd And MyEdGreaterMyRd) Then

                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' The axial plus y moment case shares 1035 with the y shear and moment case that
                ' has no axial failure.
                Err.Raise(1035, , msg)

            ElseIf (NedGreaterNRd And MzEdGreaterMzRd) Then

                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment for time t=0 (=") & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1036, , msg)

            ElseIf (NedGreaterNRd) Then

                ' Reached only when the axial flag is the only one set, because Ned together with
                ' any other flag matches one of the branches above. This case also uses 1038.
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("for time t=0 (=") & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            End If

        Else

            ' The chain below uses the same order and codes as the 20 branch but has a single
            ' all-five branch. Each message quotes temperature, which is joined to the text by
            ' Visual Basic's implicit Double-to-String conversion.
            If (Not NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                ' With temperature 500, the text reads at 500 ºC just before the bracketed
                ' resistance, in place of the time t=0 wording used above.
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' The code table matches the 20 branch: 1034 here, and again for both moments with
                ' an axial failure.
                Err.Raise(1034, , msg)

            ElseIf (Not NedGreaterNRd And VyEdGreaterVyRd And MyEdGreaterMyRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1035, , msg)

            ElseIf (Not NedGreaterNRd And VzEdGreaterVzRd And MzEdGreaterMzRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Vz with Mz raises 1036, whether or not Vy is also exceeded, as long as the Vy
                ' and My pairing did not match first.
                Err.Raise(1036, , msg)

            ElseIf (Not NedGreaterNRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                msg = T.T("The design moment about the y-y axis is higher than the design")
                msg &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Both moments without any shear or axial failure raise 1037, as in the 20 branch.
                Err.Raise(1037, , msg)

            ElseIf (Not NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            ElseIf (Not NedGreaterNRd And VyEdGreaterVyRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Vy alone, or Vy with Mz and nothing else, ends here with 1038 and only the y
                ' shear text.
                Err.Raise(1038, , msg)

            ElseIf (Not NedGreaterNRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            ElseIf (Not NedGreaterNRd And MyEdGreaterMyRd) Then

                msg = T.T("The design moment about the y-y axis is higher than the design")
                msg &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' The y moment alone raises 1039 at any temperature other than exactly 20.
                Err.Raise(1039, , msg)

            ElseIf (Not NedGreaterNRd And MzEdGreaterMzRd) Then

                msg = T.T("The design moment about the z-z axis is higher than the design")
                msg &= vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1040, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                ' The axial text quotes NRd in kN at the given temperature. With tension, that
                ' value already reflects the Aorig / A scaling.
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1034, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd And MyEdGreaterMyRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1035, , msg)

            ElseIf (NedGreaterNRd And VzEdGreaterVzRd And MzEdGreaterMzRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2") & vbCr
                msg &= T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1036, , msg)

            ElseIf (NedGreaterNRd And MyEdGreaterMyRd And MzEdGreaterMzRd) Then

                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Axial plus both moments, with neither shear exceeded, raises 1034, the same
                ' number as the full combination.
                Err.Raise(1034, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr & T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' 1038 again: axial with both shears and no moment flag.
                Err.Raise(1038, , msg)

            ElseIf (NedGreaterNRd And VyEdGreaterVyRd) Then

                'Alerta o utilizador de que o Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= T.T("and the design shear about the y-y axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_y * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            ElseIf (NedGreaterNRd And VzEdGreaterVzRd) Then

                'Alerta o utilizador de que Esforço transverso é maior que a resistência de cálculo
                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= T.T("and the design shear about the z-z axis is higher than the design resistance shear at ") & temperature & " ºC (=" & FormatarNum(VRd_z * 0.001, 3) & T.T(" kN) according to EN1993-1-2 ")

                msg &= vbCr

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1038, , msg)

            ElseIf (NedGreaterNRd And MyEdGreaterMyRd) Then

                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the y-y axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MyRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' The axial plus y moment case uses 1035, sharing the number with the y shear and
                ' moment case.
                Err.Raise(1035, , msg)

            ElseIf (NedGreaterNRd And MzEdGreaterMzRd) Then

                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2")
                msg &= vbCr
                msg &= vbCr & T.T("and the design moment about the z-z axis is higher than the design") & vbCr & T.T("resistance moment at ") & temperature & " ºC (=" & FormatarNum(MzRd * 0.000001, 3) & T.T(" kNm) according to ") & vbCrLf & "EN 1993-1-2!"

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                Err.Raise(1036, , msg)

            ElseIf (NedGreaterNRd) Then

                msg = T.T("The axial load is higher than the resistance axial load") & vbCr & T.T("at ") & temperature & " ºC (=" & FormatarNum(NRd * 0.001, 3) & T.T(" kN), from clause 4.2.3 of EN 1993-1-2!")

                msg &= vbCr & vbCr & T.T("Select another profile or take another yield strength.")

                ' Only the axial flag is set here. Like the shear cases, it uses 1038.
                Err.Raise(1038, , msg)

            End If

        End If


        ' Reached only when all five flags are False. Both chains end with single-flag branches
        ' that catch any flag still set, so returning here means every check passed.
        Return checkNMV

    End Function


#End Region

End Class

#End Region
