''' <summary>
''' The public conversion calls of ITRF2GDA and FrmMain.Process (J12). Expected values are worked
''' by hand on the GRS80 ellipsoid from the published transformation parameters; Flinders Peak
''' is the published example of the GDA technical manual.
''' </summary>
Public Class ConversionTests
    Private Shared Function Point(lat As Double, lon As Double, ht As Double, Optional day As Date = Nothing) As ITRF2GDA.Positional_Data
        Return New ITRF2GDA.Positional_Data With {.Latitude = lat, .Longitude = lon, .EllipsHT = ht, .ReadingDateTime = day}
    End Function

    Private Shared Sub AssertPoint(lat As Double, lon As Double, p As ITRF2GDA.Positional_Data, Optional tolerance As Double = 0.00000001)
        Assert.Equal(lat, p.Latitude, tolerance)
        Assert.Equal(lon, p.Longitude, tolerance)
    End Sub

    <Fact>
    Public Sub DmsAndDecimalDegrees()
        Assert.Equal("-33.87500000", ITRF2GDA.DMStoDD("-33 52 30"))
        Assert.Equal("-0.50000000", ITRF2GDA.DMStoDD("-0 30 00"))
        Assert.Equal("000.00000000", ITRF2GDA.DMStoDD("33 52"))
        Assert.Equal("000.00000000", ITRF2GDA.DMStoDD("33  52 30"))
        Assert.Equal("151 12 33.48000", ITRF2GDA.DDtoDMS(151.2093))
        Assert.Equal("-33 52 30.00000", ITRF2GDA.DDtoDMS(-33.875))
        Assert.Equal("33° 52' 30.00000""S", ITRF2GDA.DDtoDMS(-33.875, True, True))
    End Sub

    <Fact>
    Public Sub LatLongToUtmAndBack()
        Dim northing As Object = Nothing, easting As Object = Nothing
        Dim zone As Object = ITRF2GDA.Calculate_Zone(144.4248679)
        Assert.Equal(55, zone)
        ITRF2GDA.ConvertLatLongtoUTM(-37.951033417, 144.424867889, northing, easting, zone)
        Assert.Equal(273741.297, CDbl(easting), 0.002)
        Assert.Equal(5796489.777, CDbl(northing), 0.002)
        Dim lat, lon As Double
        ITRF2GDA.ConvertUTMToLatLong(273741.297, 5796489.777, 55, True, lat, lon)
        Assert.Equal(-37.951033417, lat, 0.00000002)
        Assert.Equal(144.424867889, lon, 0.00000002)

        zone = ITRF2GDA.Calculate_Zone(-0.1)
        Assert.Equal(30, zone)
        ITRF2GDA.ConvertLatLongtoUTM(51.5, -0.1, northing, easting, zone)
        Assert.Equal(701277.665, CDbl(easting), 0.01)
        Assert.Equal(5709417.125, CDbl(northing), 0.01)
        ITRF2GDA.ConvertUTMToLatLong(701277.665, 5709417.125, 30, False, lat, lon)
        Assert.Equal(51.5, lat, 0.0000001)
        Assert.Equal(-0.1, lon, 0.0000001)

        ' Latitude 90 and longitude 180 are out of range and give zeros.
        For Each ll In {({90.0, 10.0}), ({10.0, 180.0})}
            zone = 5
            ITRF2GDA.ConvertLatLongtoUTM(ll(0), ll(1), northing, easting, zone)
            Assert.Equal({0, 0, 0}, {CInt(northing), CInt(easting), CInt(zone)})
        Next
    End Sub

    <Fact>
    Public Sub CartesianRoundTrip()
        Dim x, y, z, lat, lon, ht As Double
        ITRF2GDA.LLtoXYZ(-33.875, 151.2093, 50, x, y, z)
        Assert.Equal(-4645751.749, x, 0.001)
        Assert.Equal(2553041.741, y, 0.001)
        Assert.Equal(-3534971.248, z, 0.001)
        ITRF2GDA.XYZtoLL(x, y, z, lat, lon, ht)
        Assert.Equal(-33.875, lat, 0.00000001)
        Assert.Equal(151.2093, lon, 0.00000001)
        Assert.Equal(50, ht, 0.001)
    End Sub

    <Fact>
    Public Sub ConvertPointForwardsBackwardsAndTheItrf2014Epoch()
        ' GDA94 to GDA2020 moves Sydney 1.41 m north and 0.50 m east.
        Dim gda2020 = ITRF2GDA.Convert_Point(ITRF2GDA.Datum.GDA94, Point(-33.875, 151.2093, 50))
        AssertPoint(-33.8749873169, 151.209305429, gda2020)
        Assert.Equal(49.905, gda2020.EllipsHT, 0.001)
        AssertPoint(-33.875, 151.2093, ITRF2GDA.Convert_Point(ITRF2GDA.Datum.GDA94, gda2020, True))

        ' ITRF2014 runs from the 2020 epoch: ten years of plate motion, 0.54 m south and 0.18 m west.
        AssertPoint(-33.8750049067, 151.209298032, ITRF2GDA.Convert_Point(ITRF2GDA.Datum.ITRF2014, Point(-33.875, 151.2093, 50, #1/1/2030#)))

        ' AGD66 to GDA94 is about 200 m north-east. The code puts every datum on one ellipsoid, so
        ' it is checked to about a metre against the Australian National Spheroid.
        AssertPoint(-33.8734201822, 151.210456986, ITRF2GDA.Convert_Point(ITRF2GDA.Datum.AGD66, Point(-33.875, 151.2093, 50)), 0.00001)
    End Sub

    <Fact>
    Public Sub UnknownDatumGivesZeroPointAndMessage()
        ITRF2GDA._Error_Message = ""
        Dim p = ITRF2GDA.Convert_Point(ITRF2GDA.Datum.None, Point(-33.875, 151.2093, 50))
        Assert.Equal({0.0, 0.0, 0.0}, {p.Latitude, p.Longitude, p.EllipsHT})
        Assert.StartsWith("Unknown initital datum '-1'", ITRF2GDA._Error_Message)
        ITRF2GDA._Error_Message = ""
    End Sub

    <Fact>
    Public Sub ProcessRoutesEveryPointAndReportsTheSameDatum()
        Using frm As New FrmMain
            Dim output() As ITRF2GDA.Positional_Data = Nothing
            Dim input = {Point(-33.875, 151.2093, 50, #1/1/2010#), Point(-26, 120, 100, #1/1/2010#)}
            Assert.Equal("same", frm.Process(input, ITRF2GDA.Datum.GDA2020, output, ITRF2GDA.Datum.GDA2020))
            ' ITRF2008 at 2010 to GDA94, then GDA94 to AGD66, checked to about a metre as above.
            Assert.Equal("", frm.Process(input, ITRF2GDA.Datum.ITRF2008, output, ITRF2GDA.Datum.AGD66))
            Assert.Equal(2, output.Length)
            AssertPoint(-33.8765876076, 151.208139533, output(0), 0.00001)
            AssertPoint(-26.0013221374, 119.998620891, output(1), 0.00001)
        End Using
    End Sub
End Class
