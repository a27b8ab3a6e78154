' Holds the geometric and material properties of a steel cross-section. It fills them either from
' a designation looked up in a fixed-width text file, or from user-supplied dimensions for I,
' unequal-flange I, rectangular hollow and circular hollow shapes. Calculate is the entry point:
' it sends user-defined sections to the matching calc routine and reloads database sections
' through Open. Each of those paths ends in ConvertUnits, which turns the centimetre-based
' intermediate results into final units. epsilon then combines yield strength, elastic modulus and
' the fire setting into one factor.
Imports System.IO
Partial Public Class clsSection

    Public ConvergenceCriteria As ConvergenceCriteriaDefinition
    ''' <summary>
    ''' Unit multipliers. Stresses are kept in MPa, so GPa values are scaled by 1000. mm_units is
    ''' applied as a power of length in the second block of ConvertUnits and changes nothing at 1.0.
    ''' </summary>
    Public GPa_units As Integer = 1000
    Public MPa_units As Integer = 1
    Public mm_units As Double = 1.0
    ''' <summary>
    ''' The *orig fields are set to the same values as their working counterparts on every load and
    ''' every calculation in this class.
    ''' </summary>
    Public h, Pp, hi, P, _
   Inyorig, Wy_sup, Wy_inf, Wyorig, iy, _
   Inzorig, iz, Wzorig, Wply, Wplz, It, Iw As Double
    ''' <summary>
    ''' Name shown for user-defined sections; Open writes the database name to m_Designation
    ''' instead.
    ''' </summary>
    Dim m_UserDesignation As String
    Public fy20 As Double
    Dim m_Designation As String
    Dim m_DB As String
    ''' <summary>
    ''' Evaluated once at construction from GPa_units, giving 210000 in MPa; later changes to
    ''' GPa_units do not update it.
    ''' </summary>
    Public E As Double = 210 * GPa_units
    'for flexao desviada - para alma
    Public b1, b2, r1, r2, t1, t2, zgg, zs, r0, ri, zpl As Double

    Public Property selected_steel As String = ""
    Public Property Fabrication() As ProfileFabrication
    Public Property FabricationHollow As ProfileFabricationHollow = ProfileFabricationHollow.None
    Public Property Type() As ProfileType
    ''' <summary>
    ''' Defaults to True, so epsilon applies the 0.85 multiplier unless this is cleared.
    ''' </summary>
    Public Property FireCondition As Boolean = True

    Public UserDefined As Boolean
    ''' <summary>
    ''' The getter picks the stored name by UserDefined, but the setter only writes the user name.
    ''' Assigning it on a database section therefore changes nothing visible until UserDefined is
    ''' set.
    ''' </summary>
    Property Designation As String
        Get
            If UserDefined = True Then
                Return m_UserDesignation
            Else
                Return m_Designation
            End If
        End Get
        Set(value As String)
            m_UserDesignation = value
        End Set
    End Property

    Property Serie As String
    Public Property ActualTipoAco() As enumTiposAco
    ''' <summary>
    ''' Shared, so one value applies to every instance.
    ''' </summary>
    Public Shared perfil_invertido As Boolean = False
    Public ParametersClass As ParametersClassValues
    Public Class4Properties As Class4Results

    ''' <summary>
    ''' Finds the line for Name in its series file and fills the properties from it. The series is
    ''' the text before the first space, so "HE 140 B" reads he.dat in DatabaseLocation. A line
    ''' matches only when the text before its first double space equals Name exactly. A missing file
    ''' makes ReadAllLines throw, and an unmatched name leaves the line empty so Substring(33)
    ''' throws. An empty Name returns with nothing changed.
    ''' </summary>
    Sub Open(ByRef Name As String, DatabaseLocation As String)
        If Name = "" Then Exit Sub
        UserDefined = False
        m_Designation = Name
        Me.Fabrication = ProfileFabrication.Rolled
        m_DB = DatabaseLocation
        Dim Valores As New Microsoft.VisualBasic.Collection
        Dim totalvalues() As String, TotalLines() As String
        Dim _DatabaseLocation As String = "", _ALine As String
        Dim useDefaultLine As Boolean = False

#Region "Portuguese Information"
        Const DatabaseLocationPTfirst As String = "HE 140 B                        000140.00 000140.00 000007.00 000012.00 000012.00 000042.96 000033.70 000116.00 000092.00 000013.08 000000.81 001509.00 000215.60 000005.93 000549.70 000078.52 000003.58 000245.40 000119.80 000020.06 000022.48"
#End Region

        If useDefaultLine Then
            _DatabaseLocation = DatabaseLocationPTfirst
        Else
            Dim TMP() As String = Split(Name, " ")
            Serie = TMP(0)
            TotalLines = IO.File.ReadAllLines(DatabaseLocation & "\" & TMP(0).ToLower & ".dat")
            For Each _ALine In TotalLines
                If _ALine.Contains("  ") Then
                    If _ALine.Substring(0, _ALine.IndexOf("  ")) = Name Then
                        _DatabaseLocation = _ALine
                        Exit For
                    End If
                End If
            Next
        End If
        ' The first 33 characters hold the designation column. Tabs become spaces and the rest
        ' splits on single spaces; the empty tokens left by runs of spaces are dropped below.
        totalvalues = Split(Replace(_DatabaseLocation, vbTab, " ").Substring(33), " ")
        For Each aValue As String In totalvalues
            If aValue <> "" Then
                Valores.Add(aValue)
            End If
        Next
        ' Collection is 1-based, so Valores(1) is the first number after the designation; position
        ' 10 is never read. Val parses with a period as decimal separator regardless of culture,
        ' so "000140.00" gives 140.
        h = Val(Valores(1))
        b = Val(Valores(2))
        tw = Val(Valores(3))
        tf = Val(Valores(4))
        r = Val(Valores(5))
        A = Val(Valores(6))
        Me.Aorig = Val(Valores(6))
        Pp = Val(Valores(7))
        hi = Val(Valores(8))
        d = Val(Valores(9))
        P = Val(Valores(11))
        Iny = Val(Valores(12))
        Inyorig = Val(Valores(12))
        Wy = Val(Valores(13))
        Wyorig = Val(Valores(13))
        iy = Val(Valores(14))
        Inz = Val(Valores(15))
        Inzorig = Val(Valores(15))
        Wz = Val(Valores(16))
        Wzorig = Val(Valores(16))
        iz = Val(Valores(17))
        Wply = Val(Valores(18))
        Wplz = Val(Valores(19))
        It = Val(Valores(20))
        ' Together with the factor of one million in ConvertUnits, the tabulated value ends up
        ' multiplied by 10^9.
        Iw = Val(Valores(21)) * 1000
        ' Applies the same scaling the calc routines use, and must run only once per load.
        ConvertUnits()
    End Sub
    ''' <summary>
    ''' Recomputes every property from the inputs. User-defined sections are rebuilt from dimensions
    ''' that each calc routine restores, so repeated calls give the same result. A Type outside the
    ''' four cases leaves properties as they were. Database sections are reloaded from the file,
    ''' discarding edits to their properties and resetting Fabrication to Rolled.
    ''' </summary>
    Sub Calculate()
        If UserDefined Then
            Select Case Me.Type
                Case ProfileType.I
                    Me.calcI()
                Case ProfileType.Iass
                    Me.calcIass()
                Case ProfileType.CHS
                    Me.calcCHS()
                Case ProfileType.RHS_or_SHS
                    Me.calcRHS()
            End Select
        Else
            Open(m_Designation, m_DB)
        End If

    End Sub
    ''' <summary>
    ''' Scales the centimetre-based results to final units: A of 30.8 cm2 becomes 3080, P of 0.5 m
    ''' becomes 500, and Iny of 2098 cm4 becomes 20,980,000. Every call multiplies again, including
    ''' fy20 by MPa_units, so it runs exactly once per load or calculation.
    ''' </summary>
    Private Sub ConvertUnits()
        Me.A *= 100 'Cm2
        Me.Aorig *= 100 'Cm2
        Me.Pp *= 0.001 'Kg/m
        Me.P *= 1000 'm
        Me.Iny *= 10000 'cm4
        Me.Inyorig *= 10000 'cm4
        Me.Wy *= 1000 'cm3
        Me.Wyorig *= 1000 'cm3
        Me.iy *= 10 'cm
        Me.Inz *= 10000 'cm4
        Me.Inzorig *= 10000 'cm4
        Me.iz *= 10 'cm
        Me.Wz *= 1000 'cm3
        Me.Wzorig *= 1000 'cm3
        Me.Wply *= 1000 'cm3
        Me.Wplz *= 1000 'cm3
        Me.It *= 10000 'cm4
        Me.Iw *= 1000 * 1000
        Me.Wy_inf *= 1000
        Me.Wy_sup *= 1000


        ' Applies mm_units as the matching power of length for each quantity; with the default 1.0
        ' nothing changes.
        Me.A *= (mm_units ^ 2)
        Me.Aorig *= (mm_units ^ 2) 'Cm2
        Me.Pp *= (mm_units ^ -3) 'Kg/m
        Me.P *= (mm_units ^ 3) 'm
        Me.Iny *= (mm_units ^ 4) 'cm4
        Me.Inyorig *= (mm_units ^ 4) 'cm4
        Me.Wy *= (mm_units ^ 3) 'cm3
        Me.Wyorig *= (mm_units ^ 3) 'cm3
        Me.iy *= (mm_units)
        Me.Inz *= (mm_units ^ 4) 'cm4
        Me.Inzorig *= (mm_units ^ 4) 'cm4
        Me.iz *= mm_units 'cm
        Me.Wz *= mm_units ^ 3 'cm3
        Me.Wzorig *= mm_units ^ 3 'cm3
        Me.Wply *= mm_units ^ 3 'cm3
        Me.Wplz *= mm_units ^ 3 'cm3
        Me.It *= mm_units ^ 4 'cm4
        Me.Iw *= mm_units ^ 6
        Me.Wy_inf *= (mm_units ^ 3)
        Me.Wy_sup *= (mm_units ^ 3)
        Me.fy20 *= MPa_units

    End Sub
    Private Sub calcI()
        Me.Type = ProfileType.I
        Dim maxr As Double

        Me.h /= 10
        Me.b /= 10
        Me.tw /= 10
        Me.tf /= 10
        ' Saves r in input units so the division or zeroing below does not persist after the
        ' calculation.
        maxr = Me.r
        If Me.Fabrication = ProfileFabrication.Rolled Then
            Me.r /= 10
        Else
            Me.r = 0
        End If
        Me.d = Me.h - 2 * Me.tf - 2 * Me.r
        Me.A = 2 * Me.tf * Me.b + (Me.h - 2 * Me.tf) * Me.tw + 0.8584073464102069 * ((Me.r) ^ 2)
        Me.Aorig = Me.A
        ' Perimeter in centimetres divided by 100 gives metres; ConvertUnits later multiplies by
        ' 1000.
        Me.P = (4 * (Me.b - 2 * Me.r) + 2 * (Me.h - Me.tw) + 6.283185307179586 * Me.r) / 100
        Me.Iny = 8.333333333333333E-02 * (Me.b * (Me.h ^ 3) - (Me.b - Me.tw) * ((Me.h - 2 * Me.tf) ^ 3)) + 3.0000000000000002E-02 * (Me.r ^ 4) + 0.2146 * (Me.r ^ 2) * ((Me.h - 2 * Me.tf - 0.4468 * Me.r) ^ 2)
        Me.Inz = 8.333333333333333E-02 * (2 * Me.tf * (Me.b ^ 3) + (Me.h - 2 * Me.tf) * (Me.tw ^ 3)) + 3.0000000000000002E-02 * (Me.r ^ 4) + 0.2146 * (Me.r ^ 2) * ((Me.tw + 0.4468 * Me.r) ^ 2)
        Me.Inyorig = Me.Iny
        Me.Inzorig = Me.Inz
        Me.iy = Math.Sqrt(Me.Iny / Me.A)
        Me.iz = Math.Sqrt(Me.Inz / Me.A)
        ' The section is symmetric about both axes, so the extreme fibres lie at half the depth
        ' and half the width.
        Me.Wy = 2 * Me.Iny / Me.h
        Me.Wz = 2 * Me.Inz / Me.b
        Me.Wyorig = Me.Wy
        Me.Wzorig = Me.Wz
        Me.Wply = Me.tw * (Me.h ^ 2) / 4 + (Me.b - Me.tw) * (Me.h - Me.tf) * Me.tf + 0.42920367320510344 * (Me.r ^ 2) * (Me.h - 2 * Me.tf) + -0.19174067974354023 * (Me.r ^ 3)
        Me.Wplz = ((Me.b ^ 2) * Me.tf) / 2 + (Me.h - 2 * Me.tf) / 4 * (Me.tw ^ 2) + Me.r ^ 3 * 0.19174067974354037 + 0.42920367320510344 * Me.tw * Me.r ^ 2
        Me.It = 0.6666666666666666 * (Me.b - 0.63 * Me.tf) * Me.tf ^ 3 + 0.3333333333333333 * (Me.h - 2 * Me.tf) * Me.tw ^ 3 + 2 * ((Me.tw) / Me.tf) * (0.145 + 0.1 * Me.r / Me.tf) * ((((Me.r + Me.tw / 2) ^ 2 + (Me.r + Me.tf) ^ 2 - Me.r ^ 2) / (2 * Me.r + Me.tf)) ^ 4)
        Me.Iw = Me.tf * Me.b ^ 3 / 24 * (Me.h - Me.tf) ^ 2

        Me.h *= 10
        Me.b *= 10
        Me.tw *= 10
        Me.tf *= 10
        ' d is recomputed from the restored inputs, so it uses the entered r even for non-rolled
        ' sections whose properties used zero.
        Me.r = maxr
        Me.d = Me.h - 2 * Me.tf - 2 * Me.r

        ConvertUnits()
    End Sub

    Private Sub calcIass()
        Me.Type = ProfileType.Iass
        Me.h /= 10
        Me.b1 /= 10
        Me.b2 /= 10
        Me.tw /= 10
        Me.t1 /= 10
        Me.t2 /= 10
        Dim maxr As Double = Me.r


        Dim vv As Double
        Dim zv As Double
        Dim irw, isw, jsw, imw, jmw, iiw, jiw, ksw, kiw As Double

        If Me.Fabrication = ProfileFabrication.Rolled Then
            Me.r /= 10
        Else
            Me.r = 0
        End If

        Me.r1 = Me.r
        Me.r2 = Me.r

        Me.d = Me.h - Me.t1 - Me.t2 - Me.r1 - Me.r2
        Me.A = Me.b1 * Me.t1 + Me.b2 * Me.t2 + (Me.h - Me.t1 - Me.t2) * Me.tw + 0.8584073464102069 * (Me.r1 ^ 2) / 2 + 0.8584073464102069 * (Me.r2) ^ 2 / 2
        Me.Aorig = Me.A
        Me.P = (3.141592653589793 * Me.r1 + 3.141592653589793 * Me.r2 + 2 * (Me.h + Me.b1 + Me.b2 + Me.tw - 2 * Me.r1 - 2 * Me.r2)) / 100


        zv = Me.r1 * 0.22336793894575213
        irw = Me.r2 * 0.22336793894575213

        ' Centroid height from the b2 face, taken as the area-weighted mean of the flanges, the
        ' web and the r terms.
        Me.zgg = (1 / Me.A) * (Me.b1 * Me.t1 * (Me.h - Me.t1 / 2) + Me.b2 * Me.t2 * (Me.t2 / 2) + (Me.h - Me.t1 - Me.t2) * Me.tw * (Me.t2 + (Me.h - Me.t1 - Me.t2) / 2) + 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) * (Me.h - Me.t1 - zv) + 2 * (0.8584073464102069 * (Me.r2) ^ 2 / 4) * (Me.t2 + irw))

        isw = (Me.r1 ^ 4) * 0.0075451156415966
        jsw = (Me.r2 ^ 4) * 0.0075451156415966

        Me.Iny = 0.08333333333333333 * (Me.b1 * (Me.t1 ^ 3) + Me.b2 * (Me.t2 ^ 3) + Me.tw * (Me.h - Me.t1 - Me.t2) ^ 3) + 2 * isw + 2 * jsw + Me.b1 * Me.t1 * (Me.h - Me.t1 / 2 - Me.zgg) ^ 2 + Me.b2 * Me.t2 * (Me.t2 / 2 - Me.zgg) ^ 2 + (Me.h - Me.t1 - Me.t2) * Me.tw * (Me.t2 + (Me.h - Me.t1 - Me.t2) / 2 - Me.zgg) ^ 2 + 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) * (Me.h - Me.t1 - zv - Me.zgg) ^ 2 + 2 * (0.8584073464102069 * (Me.r2) ^ 2 / 4) * (Me.t2 + irw - Me.zgg) ^ 2
        Me.Inz = 8.333333333333333E-02 * (Me.t1 * (Me.b1 ^ 3) + Me.t2 * (Me.b2 ^ 3) + (Me.h - Me.t1 - Me.t2) * (Me.tw ^ 3)) + 2 * isw + 2 * jsw + 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) * ((Me.tw / 2 + zv) ^ 2) + 2 * (0.8584073464102069 * (Me.r2) ^ 2 / 4) * ((Me.tw / 2 + irw) ^ 2)

        Me.Inyorig = Me.Iny
        Me.Inzorig = Me.Inz
        Me.iy = Math.Sqrt(Me.Iny / Me.A)
        Me.iz = Math.Sqrt(Me.Inz / Me.A)
        ' Wy takes the smaller face modulus, which belongs to the face farther from the centroid.
        ' Wy_sup refers to the b1 face and Wy_inf to the b2 face.
        Me.Wy = Math.Min(Me.Iny / (Me.h - Me.zgg), Me.Iny / Me.zgg)
        ' The wider flange sets the extreme fibre for the weak axis.
        Me.Wz = 2 * Me.Inz / Math.Max(Me.b1, Me.b2)
        Me.Wy_sup = Me.Iny / (Me.h - Me.zgg)
        Me.Wy_inf = Me.Iny / Me.zgg
        Me.Wyorig = Me.Wy
        Me.Wzorig = Me.Wz
        ' Locates the axis that splits the area in half. If one flange alone holds half, the axis
        ' lies inside it at depth A/(2·b) from that flange's outer face; otherwise it lies in the
        ' web, measured from the b2 face. zpl therefore uses the b1 face as reference only in the
        ' first case. In cm, with b1 20, t1 2, b2 10, t2 1, h 40, tw 1 and r 0: A = 87, neither
        ' flange reaches 43.5, so vv = (43.5 − 10)/1 + 1 = 34.5.
        If Me.b1 * Me.t1 >= Me.A / 2 Then
            vv = Me.A / (2 * Me.b1)
            Me.zpl = vv
            Me.Wply = Me.b1 * (vv ^ 2) / 2 + Me.b1 * ((Me.t1 - vv) ^ 2) / 2 + Me.b2 * Me.t2 * (Me.h - Me.t2 / 2 - vv) + Me.tw * (Me.h - Me.t1 - Me.t2) * ((Me.h - Me.t1 - Me.t2) / 2 + Me.t1 - vv) + 2 * (0.8584073464102069 * (Me.r2 ^ 2) / 4) * (Me.h - Me.t2 - irw - vv) + 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) * (Me.t1 + zv - vv)
        ElseIf Me.b2 * Me.t2 >= Me.A / 2 Then
            vv = Me.A / (2 * Me.b2)
            Me.zpl = vv
            Me.Wply = Me.b2 * (vv ^ 2) / 2 + Me.b2 * ((Me.t2 - vv) ^ 2) / 2 + Me.b1 * Me.t1 * (Me.h - Me.t1 / 2 - vv) + Me.tw * (Me.h - Me.t1 - Me.t2) * ((Me.h - Me.t1 - Me.t2) / 2 + Me.t2 - vv) + 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) * (Me.h - Me.t1 - zv - vv) + 2 * (0.8584073464102069 * (Me.r2 ^ 2) / 4) * (Me.t2 + irw - vv)
        Else
            vv = ((Me.A - 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) - 2 * (0.8584073464102069 * (Me.r2 ^ 2) / 4)) / 2 - Me.b2 * Me.t2) / Me.tw + Me.t2
            Me.zpl = vv
            Me.Wply = Me.tw * (vv - Me.t2) ^ 2 / 2 + Me.tw * (Me.h - Me.t1 - vv) ^ 2 / 2 + Me.b1 * Me.t1 * (Me.h - Me.t1 / 2 - vv) + Me.b2 * Me.t2 * (vv - Me.t2 / 2) + 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) * (Me.h - Me.t1 - zv - vv) + 2 * (0.8584073464102069 * (Me.r2 ^ 2) / 4) * (vv - Me.t2 - irw)

        End If
        Me.Wplz = Me.b1 * Me.t1 * Me.b1 / 4 + Me.b2 * Me.t2 * Me.b2 / 4 + (Me.h - Me.t1 - Me.t2) * Me.tw * Me.tw / 4 + 2 * (0.8584073464102069 * (Me.r1 ^ 2) / 4) * (Me.tw / 2 + zv) + 2 * (0.8584073464102069 * (Me.r2 ^ 2) / 4) * ((Me.tw / 2 + irw))

        Dim alfa1, alfa2, alfa3, alfa4, alfa5, alfa6, alfa7 As Double
        Dim _alfa_r1, _alfa_r2 As Double

        ' It is assembled from thin-rectangle terms of the form b·t³/3 with a thickness
        ' correction. The web-flange overlaps alfa4 and alfa5 are subtracted with weight (tw/b)²,
        ' and the thickened junctions alfa6 and alfa7 are added with weight _alfa_r.
        alfa1 = 1 / 3 * Me.b1 * Me.t1 ^ 3 * (1 - (Me.t1 / Me.b1 * (0.633 - 0.055 * ((Me.t1 ^ 3) / (Me.b1 ^ 3)))))
        alfa2 = 1 / 3 * Me.b2 * Me.t2 ^ 3 * (1 - (Me.t2 / Me.b2 * (0.633 - 0.055 * ((Me.t2 ^ 3) / (Me.b2 ^ 3)))))
        alfa3 = 1 / 3 * Me.h * Me.tw ^ 3 * (1 - (Me.tw / Me.h * (0.633 - 0.055 * ((Me.tw ^ 3) / (Me.h ^ 3)))))

        imw = Math.Min(Me.tw, Me.t1)
        jmw = Math.Max(Me.tw, Me.t1)

        alfa4 = 1 / 3 * jmw * imw ^ 3 * (1 - (imw / jmw * (0.633 - 0.055 * ((imw ^ 3) / (jmw ^ 3)))))

        iiw = Math.Min(Me.tw, Me.t2)
        jiw = Math.Max(Me.tw, Me.t2)

        alfa5 = 1 / 3 * jiw * iiw ^ 3 * (1 - (iiw / jiw * (0.633 - 0.055 * ((iiw ^ 3) / (jiw ^ 3)))))

        ksw = Math.Min(Me.tw + 0.4 * Me.r1, Me.t1 + 0.4 * Me.r1)
        kiw = Math.Max(Me.tw + 0.4 * Me.r1, Me.t1 + 0.4 * Me.r1)

        alfa6 = 1 / 3 * kiw * ksw ^ 3 * (1 - (ksw / kiw * (0.633 - 0.055 * ((ksw ^ 3) / (kiw ^ 3)))))

        ksw = Math.Min(Me.tw + 0.4 * Me.r2, Me.t2 + 0.4 * Me.r2)
        kiw = Math.Max(Me.tw + 0.4 * Me.r2, Me.t2 + 0.4 * Me.r2)

        alfa7 = 1 / 3 * kiw * ksw ^ 3 * (1 - (ksw / kiw * (0.633 - 0.055 * ((ksw ^ 3) / (kiw ^ 3)))))

        ' Junction weight is zero without a radius, 4 when 6·tw + t1 fits within b1, and 8/(1 +
        ' (6·tw + t1)/b1) otherwise; both formulas give 4 at the boundary. With tw 1 and t1 2, b1
        ' of 20 gives 4 and b1 of 5 gives 8/2.6 ≈ 3.08.
        If Me.r1 = 0 Then
            _alfa_r1 = 0
        ElseIf (6 * Me.tw + Me.t1) <= Me.b1 Then
            _alfa_r1 = 4
        Else
            _alfa_r1 = 8 / (1 + (6 * Me.tw + Me.t1) / Me.b1)
        End If
        If Me.r2 = 0 Then
            _alfa_r1 = 0
        ElseIf (6 * Me.tw + Me.t2) <= Me.b2 Then
            _alfa_r2 = 4
        Else
            _alfa_r2 = 8 / (1 + (6 * Me.tw + Me.t2) / Me.b2)
        End If
        Me.It = (alfa1 + alfa2 + alfa3) - (Me.tw / Me.b1) ^ 2 * alfa4 - (Me.tw / Me.b2) ^ 2 * alfa5 + _alfa_r1 * (alfa6 - alfa4) + _alfa_r2 * (alfa7 - alfa5)


        ' Takes flange 1's own lateral second moment I1 = t1·b1³/12, forms I1·(1 − I1/Inz), and
        ' multiplies by the squared distance between the flange mid-planes.
        Me.Iw = 8.333333333333333E-02 * (Me.t1 * (Me.b1 ^ 3)) * (1 - 8.333333333333333E-02 * (Me.t1 * (Me.b1 ^ 3)) / Me.Inz) * (Me.h - Me.t1 / 2 - Me.t2 / 2) ^ 2

        ' Mean of element heights relative to zgg, each weighted by its own lateral second moment
        ' and divided by Inz.
        Me.zs = (1 / Me.Inz) * (Me.t1 * Me.b1 ^ 3 / 12 * (Me.h - Me.t1 / 2 - Me.zgg) + Me.t2 * Me.b2 ^ 3 / 12 * (Me.t2 / 2 - Me.zgg) + (Me.h - Me.t1 - Me.t2) * Me.tw ^ 3 / 12 * (Me.t2 + (Me.h - Me.t1 - Me.t2) / 2 - Me.zgg) + 2 * isw * (Me.h - Me.t1 - zv - Me.zgg) + 2 * jsw * (Me.t2 + irw - Me.zgg))

        Me.h *= 10
        Me.b1 *= 10
        Me.b2 *= 10
        Me.tw *= 10
        Me.t1 *= 10
        Me.t2 *= 10
        ' ConvertUnits does not scale these three lengths, so they are returned to input units
        ' here.
        Me.zgg *= 10
        Me.zs *= 10
        Me.zpl *= 10
        Me.r = maxr
        Me.d = Me.h - Me.t1 - Me.t2 - Me.r - Me.r
        ConvertUnits()
    End Sub
    ''' <summary>
    ''' Builds a rectangular or square hollow section from h, b, wall thickness tf and corner radii
    ''' ri and r0, divided by 10 as in calcI. The local b1, r1 and r0 shadow the class fields of
    ''' those names, so only Me.-qualified names here reach the fields. h1 and b1 are the straight
    ''' wall lengths, and the area's corner term uses the mean of r0 and ri. With h = b = 100, t 5,
    ''' ri 5 and r0 10: h1 = 8 and A = 16 + 2π·0.75·0.5 ≈ 18.36 cm2.
    ''' </summary>
    Private Sub calcRHS()
        Me.Type = ProfileType.RHS_or_SHS
        Me.h /= 10
        Me.b /= 10

        Dim b1, h1, r1, r01, r02 As Double
        Dim t, r2, r0 As Double
        t = Me.tf / 10
        r2 = Me.ri
        r1 = Me.ri / 10
        h1 = Me.b - 2 * t - 2 * r1
        b1 = Me.h - 2 * t - 2 * r1
        r01 = Me.r0
        r02 = Me.r0 / 10
        r0 = (Me.r0 + Me.ri) / 2 / 10


        Me.P = (2 * h1 + 2 * b1 + 2 * Math.PI * r02) / 100
        Me.A = 2 * h1 * t + 2 * b1 * t + 2 * Math.PI * r0 * t
        Me.Aorig = Me.A
        ' Treats the straight walls as rectangles, then adds four quarter-circle corner terms for
        ' r0 and subtracts the same terms for ri.
        Me.Iny = 2 * t * b1 ^ 3 / 12 + 2 * (h1 * t ^ 3 / 12 + h1 * t * ((Me.h - t) / 2) ^ 2) + _
            4 * (0.0549 * r02 ^ 4 + Math.PI * r02 ^ 2 / 4 * (0.4244 * r02 + b1 / 2) ^ 2) - _
            4 * (0.0549 * r1 ^ 4 + Math.PI * r1 ^ 2 / 4 * (0.4244 * r1 + b1 / 2) ^ 2)

        Me.Inz = 2 * t * h1 ^ 3 / 12 + 2 * (b1 * t ^ 3 / 12 + b1 * t * ((Me.b - t) / 2) ^ 2) + _
  4 * (0.0549 * r02 ^ 4 + Math.PI * r02 ^ 2 / 4 * (0.4244 * r02 + h1 / 2) ^ 2) - _
    4 * (0.0549 * r1 ^ 4 + Math.PI * r1 ^ 2 / 4 * (0.4244 * r1 + h1 / 2) ^ 2)

        Me.Inyorig = Me.Iny
        Me.Inzorig = Me.Inz

        Me.iy = Math.Sqrt(Me.Iny / Me.A)
        Me.iz = Math.Sqrt(Me.Inz / Me.A)
        Me.Wy = Me.Iny / Me.h * 2
        Me.Wz = Me.Inz / Me.b * 2
        Me.Wyorig = Me.Wy
        Me.Wzorig = Me.Wz
        Me.Wply = 2 * (b1 / 2 * t * b1 / 4 * 2 + _
                       h1 * t * (Me.h - t) / 2 + _
                       2 * Math.PI * r02 ^ 2 / 4 * (0.4244 * r02 + b1 / 2) - _
                       2 * Math.PI * r1 ^ 2 / 4 * (0.4244 * r1 + b1 / 2))
        Me.Wplz = 2 * (h1 / 2 * t * h1 / 4 * 2 + _
                       b1 * t * (Me.b - t) / 2 + _
                       2 * Math.PI * r02 ^ 2 / 4 * (0.4244 * r02 + h1 / 2) - _
                       2 * Math.PI * r1 ^ 2 / 4 * (0.4244 * r1 + h1 / 2))


        Me.h *= 10
        Me.b *= 10
        ' Both thickness fields take the wall thickness, and the radius fields keep their input
        ' values, so the next Calculate starts from the same inputs.
        Me.tw = t * 10 : Me.tf = t * 10
        Me.r = r2 : Me.ri = r2
        Me.r0 = r01

        ConvertUnits()
    End Sub
    ''' <summary>
    ''' Builds a circular hollow section from outside diameter h and wall thickness tf, in
    ''' centimetres, with identical properties about both axes. zpl is the first moment of a half
    ''' ring about the diameter divided by half the area, so Wply = A·zpl. With D 100 and t 5: A =
    ''' π(10² − 9²)/4 ≈ 14.92 cm2. The local zpl shadows the field, which is left unchanged.
    ''' </summary>
    Private Sub calcCHS()
        Me.Type = ProfileType.CHS

        ' Reference: EN Worked Examples for Eurocode 3_1 0 Sections and Members Buildings EN 1993-1-6, pag. 34
        Dim Dext, t As Double
        Dext = Me.h / 10
        t = Me.tf / 10


        Me.P = (Math.PI * Dext) / 100
        Me.A = Math.PI * Dext ^ 2 / 4 - Math.PI * (Dext - 2 * t) ^ 2 / 4
        Me.Aorig = Me.A
        Me.Iny = Math.PI * Dext ^ 4 / 64 - Math.PI * (Dext - 2 * t) ^ 4 / 64
        Me.Inz = Math.PI * Dext ^ 4 / 64 - Math.PI * (Dext - 2 * t) ^ 4 / 64
        Me.Inyorig = Me.Iny
        Me.Inzorig = Me.Inz
        Me.iy = Math.Sqrt(Me.Inz / Me.A)
        Me.iz = Math.Sqrt(Me.Inz / Me.A)
        Me.Wy = Me.Iny / Dext * 2
        Me.Wz = Me.Inz / Dext * 2
        Me.Wyorig = Me.Wy
        Me.Wzorig = Me.Wz

        Dim zpl As Double
        zpl = ((Math.PI * Dext ^ 2 / 8 * 0.4244 * Dext / 2 - Math.PI * (Dext - 2 * t) ^ 2 / 8 * 0.4244 * (Dext - 2 * t) / 2) / (Me.A / 2))
        Me.Wply = 2 * Me.A * zpl / 2
        Me.Wplz = 2 * Me.A * zpl / 2

        ' b takes the diameter and tw and tf the wall thickness, so every dimension field
        ' describes the tube.
        Me.h = Dext * 10
        Me.b = Dext * 10
        Me.tw = t * 10 : Me.tf = t * 10

        ConvertUnits()
    End Sub
    Dim m_SectionClass As SectionClassType
    Public SectionClass As SectionClassType
    Private Function getFireMultiplier() As Single
        '13.1 5)
        If Me.FireCondition = True Then
            Return 0.85
        Else
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Computes sqrt(235/fy20 · E/210000) in MPa, times the fire multiplier. With fy20 of 355 and E
    ''' of 210000 the result is sqrt(235/355) ≈ 0.814, or ≈ 0.692 when FireCondition is True. A zero
    ''' fy20 gives Infinity in Double arithmetic rather than an exception.
    ''' </summary>
    Public Function epsilon() As Double ' Epsilon
        Return getFireMultiplier() * Math.Sqrt(235 * MPa_units / Me.fy20 * E / (210 * GPa_units))

    End Function
End Class
