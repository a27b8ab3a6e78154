''' <summary>
''' When the form is shown, computes the fire cross-sectional resistances of the shared profile at
''' CTemperature and fills six labels. Axial resistance is given twice: once for the gross section
''' and once for the section's compression class. Shear along y and z comes from clsShear, and
''' bending about each axis depends on that axis's class. Each class 4 branch sets the shared
''' isClass4 flag and calls profile.Class4_Properties before reading A, Wy or Wz.
''' </summary>
Public Class CSResistance

    Private Sub CSResistance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        lb_kyResistenciaTitulo.Text = "Cross-sectional resistance at " & Math.Round(CTemperature, 1) & "ºC:"

        Dim MfiRdy, MfiRdz, NfiRd12, NfiRd, VRdz, VRdy As Double

        ' Always uses Aorig and the non-class-4 reduction, so this gross value ignores the section
        ' class.
        NfiRd12 = profile.Aorig * (kfy(CTemperature, False, False) * profile.fy20 / gamaMfi)

        If profile.ClasseCompr = 4 Then
            isClass4 = True
            ' Must run before reading profile.A, which then holds the class 4 value instead of
            ' Aorig.
            profile.Class4_Properties(profile.SectionClass)
            NfiRd = profile.A * (kfy(CTemperature, isClass4, False) * profile.fy20 / gamaMfi)
        Else
            NfiRd = profile.Aorig * (kfy(CTemperature, False, False) * profile.fy20 / gamaMfi)
        End If

        Dim shear As New clsShear(profile)

        Dim eta As Double = eta_shear

        ' A zero eta is treated as unset and defaults to 1.2.
        If eta = 0 Then eta = 1.2

        Dim hw As Double
        Dim flagcontrol As Boolean
        Dim resultado As clsGeneric.DevolverResultadosS

        ' Web height is h minus the flanges; Iass has unequal flanges t1 and t2.
        If profile.Type = clsSection.ProfileType.I Then
            hw = profile.h - 2 * profile.tf
        ElseIf profile.Type = clsSection.ProfileType.Iass Then
            hw = profile.h - profile.t1 - profile.t2
        Else
            hw = profile.h - 2 * profile.tf
        End If

        ' With eta 1.2 and epsilon 1, the limit is 72/1.2 = 60, so hw/tw = 65 sets the flag.
        If hw / profile.tw > (72 / eta * profile.epsilon()) Then
            flagcontrol = True
        Else
            flagcontrol = False
        End If

        resultado = shear.Vrd(True, CTemperature, eta, flagcontrol, ShearEC3_1_5_Stiffeners)
        VRdz = resultado.Vrd
        ' Shear along y always passes False for the slenderness flag.
        resultado = shear.Vrd(False, CTemperature, eta, False, ShearEC3_1_5_Stiffeners)
        VRdy = resultado.Vrd

        If profile.classeMy = 4 Then
            isClass4 = True
            profile.Class4_Properties(profile.SectionClass)
            MfiRdy = profile.Wy * profile.fy20 * kfy(CTemperature, isClass4, False) / gamaMfi
        ElseIf profile.classeMy = 3 Then
            MfiRdy = profile.Wy * profile.fy20 * kfy(CTemperature, False, False) / gamaMfi
        Else
            MfiRdy = profile.Wply * profile.fy20 * kfy(CTemperature, False, False) / gamaMfi
        End If

        If profile.classeMz = 4 Then
            isClass4 = True
            profile.Class4_Properties(profile.SectionClass)
            MfiRdz = profile.Wz * profile.fy20 * kfy(CTemperature, isClass4, False) / gamaMfi
        ElseIf profile.classeMz = 3 Then
            MfiRdz = profile.Wz * profile.fy20 * kfy(CTemperature, False, False) / gamaMfi
        Else
            MfiRdz = profile.Wplz * profile.fy20 * kfy(CTemperature, False, False) / gamaMfi
        End If
        ' Forces are scaled by 0.001 for kN and moments by 0.000001 for kN.m.
        cclb_kyResistencia1.Text = FormatarNum(NfiRd12 * 0.001, 2) & " kN"
        cclb_kyResistencia2.Text = FormatarNum(NfiRd * 0.001, 2) & " kN (Class " & CInt(profile.ClasseCompr) & ")"
        cclb_kyResistencia3.Text = FormatarNum(VRdy * 0.001, 2) & " kN"
        cclb_kyResistencia4.Text = FormatarNum(VRdz * 0.001, 2) & " kN"
        cclb_kyResistencia5.Text = FormatarNum(MfiRdy * 0.000001, 2) & " kN.m (Class " & CInt(profile.classeMy) & ")"
        cclb_kyResistencia6.Text = FormatarNum(MfiRdz * 0.000001, 2) & " kN.m (Class " & CInt(profile.classeMz) & ")"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub CSResistance_Load_1(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
