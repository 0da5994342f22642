' Converts typed cartesian X, Y, Z to latitude, longitude and height via ITRF2GDA, shows each
' angle as a decimal and as three DMS fields, then derives the UTM zone and grid coordinates from
' the displayed decimals.
Imports System.Math

Public Class FrmCart

    'This interface solely handles cartesian to geodetic conversions

    Private Sub BntProcess_Click(sender As Object, e As EventArgs) Handles BntProcess.Click

        Dim x As Double, y As Double, z As Double, lat As Double, lon As Double, elev As Double
        Dim latParts() As String, lonParts() As String

        ' Val reads only the leading numeric part of the text, giving 0 for non-numeric input.
        x = Val(Tbx.Text)
        y = Val(Tby.Text)
        z = Val(Tbz.Text)

        'Call ITRF2GDA to get and set Lat, Long, Elevation
        ITRF2GDA.XYZtoLL(x, y, z, lat, lon, elev)

        ' Each DMS string is split on single spaces and its first three pieces fill separate
        ' boxes.
        latParts = ITRF2GDA.DDtoDMS(lat, False, False).Split(" "c)
        lonParts = ITRF2GDA.DDtoDMS(lon, False, False).Split(" "c)

        Tblat.Text = Format(lat, "#.00000000")
        Tblat1.Text = latParts(0)
        Tblat2.Text = latParts(1)
        Tblat3.Text = latParts(2)

        Tblon.Text = Format(lon, "#.00000000")
        Tblon1.Text = lonParts(0)
        Tblon2.Text = lonParts(1)
        Tblon3.Text = lonParts(2)

        Tbelev.Text = Format(elev, "#.000")

        ' DoUTM reads the formatted text boxes, so it must run after they are filled.
        DoUTM()

    End Sub

    Private Sub DoUTM()

        Dim lat As Double, lon As Double, easting As Double, northing As Double, zone As Double

        ' Uses the six-degree zone formula, e.g. longitude 151.2 gives Floor(331.2 / 6) + 1 = 56.
        zone = Floor((CDbl(Tblon.Text) + 180) / 6) + 1

        lat = CDbl(Tblat.Text)
        lon = CDbl(Tblon.Text)

        ITRF2GDA.ConvertLatLongtoUTM(lat, lon, northing, easting, zone)

        Tbeast.Text = Format(easting, "#.000")
        Tbnorth.Text = Format(northing, "#.000")
        Tbzone.Text = zone.ToString

    End Sub

    Private Sub BntClose_Click(sender As Object, e As EventArgs) Handles BntClose.Click

        Me.Close()

    End Sub

    Private Sub FrmCart_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
