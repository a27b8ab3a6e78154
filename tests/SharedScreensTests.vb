Imports System.IO
Imports Xunit

Public Class SharedScreensTests

    ''' <summary>
    ''' An I section of IPE 300's dimensions, E = 210000 N/mm², made the current profile.
    ''' </summary>
    Private Shared Function IProfile() As clsSection
        Dim p As New clsSection
        p.Type = clsSection.ProfileType.I
        p.h = 300 : p.b = 150 : p.tw = 7.1 : p.tf = 10.7 : p.r = 15
        p.Calculate()
        p.E = 210000
        profile = p
        Return p
    End Function

    ''' <summary>
    ''' A sized label with a line break is as wide as its longest line, not its last.
    ''' </summary>
    <Fact>
    Public Sub LabelWithALineBreak_AutoSize_FitsTheLongestLine()
        Dim l As New ccLabelUserControl.ccLabel
        l.AutoSize = True
        l.Text = "A much longer first line" & vbCrLf & "x"
        Dim firstLine As New ccLabelUserControl.ccLabel
        firstLine.AutoSize = True
        firstLine.Text = "A much longer first line"
        Assert.Equal(firstLine.Width, l.Width)
    End Sub

    ''' <summary>
    ''' C1 times the elastic critical moment under uniform moment of a member of length L, kz = kw = 1.
    ''' </summary>
    Private Shared Function Mcr(ByVal C1 As Double, ByVal p As clsSection, ByVal L As Double) As Double
        Return C1 * Math.PI ^ 2 * p.E * p.Inz / L ^ 2 * Math.Sqrt(p.Iw / p.Inz + L ^ 2 * (p.E / 2.6) * p.It / (Math.PI ^ 2 * p.E * p.Inz))
    End Function

    <Fact>
    Public Sub LateralBuckling_EndMoments_GivesTableC1AndMcr()
        Dim p = IProfile()

        Dim f As New LateralBuckling
        f.lficontr = 4000
        f.ComboBox1.SelectedIndex = 0
        f.TextBox1.Text = "0.5"
        f.txtKz.Text = "1.0" : f.txtKw.Text = "1.0"
        Assert.True(f.Calculate())

        ' psi = 0.5, kz = 1: C1 = 1.31 and C2 = 0 (end of the 0.75..0.5 band).
        Assert.Equal(1.31, f.C1, 3)
        Assert.Equal(0.0, f.C2, 6)
        Dim hand As Double = Mcr(1.31, p, 4000)
        Assert.Equal(hand, f.Mcr, 0)
        Assert.Equal(BendingMomentDiagramEnum.EndMomentLoad, MomentDiagram)
        Assert.Equal(0.5, psi_LT, 6)
    End Sub

    ''' <summary>
    ''' A pin-ended beam under a uniform load at the shear centre (zg = 0), kz = kw = 1: C1 = 1.13, and Mcr is C1 times
    ''' the critical moment under uniform moment.
    ''' </summary>
    <Fact>
    Public Sub LateralBuckling_UniformLoadAtShearCentre_GivesTableC1AndMcr()
        Dim p = IProfile()

        Dim f As New LateralBuckling
        f.lficontr = 4000
        f.ComboBox1.SelectedIndex = 1
        f.ComboBox2.SelectedIndex = 0
        f.RadioButton2.Checked = True
        f.TextBox5.Text = "10"
        f.txtKz.Text = "1.0" : f.txtKw.Text = "1.0"
        Assert.True(f.Calculate())

        Assert.InRange(f.C1, 1.12, 1.14)
        Dim hand As Double = Mcr(1.13, p, 4000)
        Assert.InRange(f.Mcr, 0.99 * hand, 1.01 * hand)
        Assert.Equal(BendingMomentDiagramEnum.PinEndsAndUniformLoad, MomentDiagram)
    End Sub

    <Fact>
    Public Sub OtherProfile_StoresProfileThatReloads()
        Directory.CreateDirectory(mdlGlobal.dataFolder)
        Dim name As String = "TestI_" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim f As New OtherProfile
        f.txtName.Text = name
        f.RadioButton1.Checked = True
        f.TextBox1.Text = "300" : f.TextBox2.Text = "150" : f.TextBox3.Text = "7.1" : f.TextBox4.Text = "10.7" : f.TextBox5.Text = "15"
        Assert.True(f.StoreProfile())

        Dim back As clsSection = New clsUserProfiles().GetProfileProps(name)
        Assert.NotNull(back)
        Assert.Equal(clsSection.ProfileType.I, back.Type)
        Assert.Equal(300.0, back.h)
        Assert.Equal(10.7, back.tf)
        Call New clsUserProfiles().Remove(name)
    End Sub
End Class
