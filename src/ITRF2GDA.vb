Public Class ITRF2GDA
    ''' <summary>
    ''' This is shared by every method here and overwritten by the latest failure. Nothing in this
    ''' class resets it to empty.
    ''' </summary>
    Public Shared _Error_Message As String = ""
    'WGS 84 constants
    Private Shared ReadOnly a As Double = 6378137.0          'semimajor axis of the ellipsoid in meters
    Private Shared ReadOnly sm_b As Double = 6356752.3141    'semiminor axis of the ellipsoid in meters
    Private Shared ReadOnly f As Double = 0.003352810681182319 'flattening
    ''' <summary>
    ''' Both eccentricity values are derived from sm_b rather than f, and e_sqr equals e squared.
    ''' </summary>
    Private Shared ReadOnly e As Double = Math.Sqrt(1 - Math.Pow(sm_b, 2) / Math.Pow(a, 2))
    Private Shared ReadOnly e_sqr As Double = 1 - Math.Pow(sm_b, 2) / Math.Pow(a, 2)       'first eccentricity squared
    Private Shared ReadOnly UTMScaleFactor As Double = 0.9996

    Enum Datum
        None = -1
        ITRF1996 = 1
        ITRF1997 = 2
        ITRF2000 = 3
        ITRF2005 = 4
        ITRF2008 = 5
        ITRF2014 = 6
        GDA94 = 10
        GDA2020 = 11
        AGD84 = 12
        AGD66 = 13
    End Enum
    ''' <summary>
    ''' Tx, Ty and Tz are millimetres, Sc is parts per billion, and Rx, Ry and Rz are
    ''' milliarcseconds. Each bar field is the per-year rate of the field above it.
    ''' </summary>
    Structure Datum_Shift
        Property Name As String
        Property Tx As Double
        Property Tbarx As Double
        Property Ty As Double
        Property Tbary As Double
        Property Tz As Double
        Property Tbarz As Double
        Property Sc As Double
        Property Sbarc As Double
        Property Rx As Double
        Property Rbarx As Double
        Property Ry As Double
        Property Rbary As Double
        Property Rz As Double
        Property Rbarz As Double
        Property Output_Datum As Datum
    End Structure
    Structure Space_Time_Point
        Property Latitude As Double
        Property Longitude As Double
        Property Elevation As Double
        Property Epoch As Date
        Property Datum As Datum
    End Structure
    ''' <summary>
    ''' Convert_Point reads only Latitude, Longitude, EllipsHT, ReadingDateTime and Zone from this.
    ''' Easting, Northing and the Cart fields are not set on the point it returns.
    ''' </summary>
    Structure Positional_Data
        Public Easting As Double
        Public Northing As Double
        Public Zone As Integer
        Public Latitude As Double
        Public Longitude As Double
        Public CartX As Double
        Public CartY As Double
        Public CartZ As Double
        Public EllipsHT As Double
        Public ReadingDateTime As Date
        Public Datum As Datum
    End Structure

    Public Shared Function Convert_Point(Input_Datum As Datum, My_Point As Positional_Data, Optional Backwards As Boolean = False) As Positional_Data

        'tx, ty, tz, sc, rx, ry, rz and their derivatives are expressed as millimetres, parts per billion and milliarcseconds

        ' How to use this
        'Angular measurement must be in Decimal Degrees 80.45655
        'Elevation in HT (Ht signifies Height is the vertical difference from the geoid to the ellipsoid; H signifies Height is the vertical difference from the ellipsoid to the point)

        '***   Dim My_Point As _2GDA.ITRF2GDA.Positional_Data 'Make a positional point
        '***   My_Point.Latitude = <Latitude angular measurement in Decimal Degrees>
        '***   My_Point.Longitude = <Longitude angular measurement in Decimal Degrees>
        '***   My_Point.EllipsHT = <Elevation angular measurement>
        '       My_Point.ReadingDateTime = Now
        '       Dim MyConversion as _2GDA.ITRF2GDA.Positional_Data 'Make a positional point to receive the resulting converted point
        '***   MyConversion = _2GDA.ITRF2GDA.Convert_Point(Input_Datum:=<_2GDA.ITRF2GDA.Datum>, My_Point:=My_Point, Backwards:=<Boolean, forward value is False>)

        'Now all is set to find what these coordinates in the output format
        ' use MyConversion.Latitude, MyConversion.Longitude & MyConversion.EllipsHT

        Dim TAUX, TAUY, TAUZ As Double
        Dim Epoch1994 As DateTime = CDate("1 Jan 1994")
        Dim Epoch2020 As DateTime = CDate("1 Jan 2020")
        ' Half a day is added to the reading, and the span is counted from midnight of the
        ' reference date. A reading at 00:00 on 1 Jan 2021 gives 366.5 days, which is 366.5 /
        ' 365.25 ≈ 1.0034 years after the 2020 epoch.
        Dim Since1994 As TimeSpan = My_Point.ReadingDateTime.AddDays(0.5) - Epoch1994.Date
        Dim Since2020 As TimeSpan = My_Point.ReadingDateTime.AddDays(0.5) - Epoch2020.Date
        Dim Shift_Value As New Datum_Shift
        Dim X, Y, Z, CorrX, CorrY, CorrZ, Xm, Ym, Zm As Double
        ' The point starts at zero latitude, longitude and height, so the unknown-datum path
        ' returns zeros. Only Zone and ReadingDateTime are carried over from the input.
        Dim CorrectionPoint As New Positional_Data With {.Zone = My_Point.Zone, .Latitude = 0, .Longitude = 0, .EllipsHT = 0, .ReadingDateTime = My_Point.ReadingDateTime}
        Dim Forwards As Integer
        Dim Delta_Time As Double = 0 ' difference in ReadingDateTime
        ' Only ITRF2014 is measured from the 2020 epoch; every other datum uses 1994. GDA94,
        ' GDA2020, AGD84 and AGD66 have all rate fields at zero, so the epoch has no effect on
        ' them.
        If Input_Datum = Datum.ITRF2014 Then
            'Get date/time difference is in years
            Delta_Time = Since2020.TotalDays / 365.25
        Else
            'Get date/time difference is in years
            Delta_Time = Since1994.TotalDays / 365.25
        End If
        ' The reverse is made by negating every parameter. With part-per-billion scale and
        ' milliarcsecond rotations this inverts the forward result to first order only, so a
        ' forward then backward round trip can leave a tiny residual.
        If Backwards = True Then Forwards = -1 Else Forwards = 1 ' (calculate = 1 or reverse the calculation = -1)
        ' Any Datum value without a Case of its own, including None, falls to Case Else.
        Select Case Input_Datum
            Case Datum.ITRF1996
                'From ITRF1996 Paper Downloaded from http://icsm.gov.au/gda/#Additional_Information
                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = 24.54 * Forwards 'tx
                Shift_Value.Tbarx = -21.8 * Forwards 'txbar
                Shift_Value.Ty = -36.43 * Forwards 'ty
                Shift_Value.Tbary = 4.71 * Forwards 'tybar
                Shift_Value.Tz = -68.12 * Forwards 'tz
                Shift_Value.Tbarz = 26.27 * Forwards 'tzbar
                Shift_Value.Sc = 6.901 * Forwards 'sc
                Shift_Value.Sbarc = 0.388 * Forwards 'scbar
                Shift_Value.Rx = -2.7359 * Forwards 'rx
                Shift_Value.Rbarx = 2.0203 * Forwards 'rxbar
                Shift_Value.Ry = -2.0431 * Forwards 'ry
                Shift_Value.Rbary = 2.1735 * Forwards 'rybar
                Shift_Value.Rz = 0.3731 * Forwards 'rz
                Shift_Value.Rbarz = 1.629 * Forwards 'rzbar
                ' With Backwards set, Input_Datum names the target of the reverse shift rather
                ' than the source, so Output_Datum and Name are swapped to match.
                If Forwards = 1 Then 'if we are going from ITRF1996 to GDA94 then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else 'else set the datum type to ITRF1996
                    Shift_Value.Output_Datum = Datum.ITRF1996
                    Shift_Value.Name = Datum.GDA94
                End If
            Case Datum.ITRF1997
                'From ITRF1997 Paper Downloaded from http://icsm.gov.au/gda/#Additional_Information
                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = -14.63 * Forwards 'tx
                Shift_Value.Tbarx = -8.6 * Forwards 'txbar
                Shift_Value.Ty = -27.62 * Forwards 'ty
                Shift_Value.Tbary = 0.36 * Forwards 'tybar
                'Changed the Sign of tz from reported +25.32
                Shift_Value.Tz = -25.32 * Forwards 'tz
                Shift_Value.Tbarz = 11.25 * Forwards 'tzbar
                Shift_Value.Sc = 6.695 * Forwards 'sc
                Shift_Value.Sbarc = 0.007 * Forwards 'scbar
                Shift_Value.Rx = -1.7893 * Forwards 'rx
                Shift_Value.Rbarx = 1.6394 * Forwards 'rxbar
                Shift_Value.Ry = -0.6047 * Forwards 'ry
                Shift_Value.Rbary = 1.5198 * Forwards 'rybar
                Shift_Value.Rz = 0.9962 * Forwards 'rz
                Shift_Value.Rbarz = 1.3801 * Forwards 'rzbar
                If Forwards = 1 Then 'if we are going from ITRF1997 to GDA94 then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else 'else set the datum type to ITRF1997
                    Shift_Value.Output_Datum = Datum.ITRF1997
                    Shift_Value.Name = Datum.GDA94
                End If
            Case Datum.ITRF2000
                'From ITRF2000 Paper Downloaded from http://icsm.gov.au/gda/#Additional_Information
                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = -45.91 * Forwards 'tx
                Shift_Value.Tbarx = -4.66 * Forwards 'txbar
                Shift_Value.Ty = -29.85 * Forwards 'ty
                Shift_Value.Tbary = -0.56 * Forwards 'tybar
                Shift_Value.Tz = -20.37 * Forwards 'tz
                Shift_Value.Tbarz = 11.24 * Forwards 'tzbar
                Shift_Value.Sc = 7.07 * Forwards 'sc
                Shift_Value.Sbarc = 0.249 * Forwards 'scbar
                Shift_Value.Rx = -1.6705 * Forwards 'rx
                Shift_Value.Rbarx = 1.7454 * Forwards 'rxbar
                Shift_Value.Ry = 0.4594 * Forwards 'ry
                Shift_Value.Rbary = 1.4868 * Forwards 'rybar
                Shift_Value.Rz = 1.9356 * Forwards 'rz
                Shift_Value.Rbarz = 1.224 * Forwards 'rzbar
                If Forwards = 1 Then 'if we are going from ITRF2000 to GDA94 then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else 'else set the datum type to ITRF2000
                    Shift_Value.Output_Datum = Datum.ITRF2000
                    Shift_Value.Name = Datum.GDA94
                End If
            Case Datum.ITRF2005
                'From ITRF2005 Paper Downloaded from http://icsm.gov.au/gda/#Additional_Information
                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = -79.73 * Forwards 'tx
                Shift_Value.Tbarx = 2.25 * Forwards 'txbar
                Shift_Value.Ty = -6.86 * Forwards 'ty
                Shift_Value.Tbary = -0.62 * Forwards 'tybar
                Shift_Value.Tz = 38.03 * Forwards 'tz
                Shift_Value.Tbarz = -0.56 * Forwards 'tzbar
                Shift_Value.Sc = 6.636 * Forwards 'sc
                Shift_Value.Sbarc = 0.294 * Forwards 'scbar
                Shift_Value.Rx = -0.0351 * Forwards 'rx
                Shift_Value.Rbarx = 1.4707 * Forwards 'rxbar
                Shift_Value.Ry = 2.1211 * Forwards 'ry
                Shift_Value.Rbary = 1.1443 * Forwards 'rybar
                Shift_Value.Rz = 2.1411 * Forwards 'rz
                Shift_Value.Rbarz = 1.1701 * Forwards 'rzbar
                If Forwards = 1 Then 'if we are going from ITRF2005 to GDA94 then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else 'else set the datum type to ITRF2005
                    Shift_Value.Output_Datum = Datum.ITRF2005
                    Shift_Value.Name = Datum.GDA94
                End If

            Case Datum.ITRF2008
                'From ITRF2008 Paper Downloaded from http://icsm.gov.au/gda/#Additional_Information
                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = -84.68 * Forwards 'tx
                Shift_Value.Tbarx = 1.42 * Forwards 'txbar
                Shift_Value.Ty = -19.42 * Forwards 'ty
                Shift_Value.Tbary = 1.34 * Forwards 'tybar
                Shift_Value.Tz = 32.01 * Forwards 'tz
                Shift_Value.Tbarz = 0.9 * Forwards 'tzbar
                Shift_Value.Sc = 9.71 * Forwards 'sc
                Shift_Value.Sbarc = 0.109 * Forwards 'scbar
                Shift_Value.Rx = -0.4254 * Forwards 'rx
                Shift_Value.Rbarx = 1.5461 * Forwards 'rxbar
                Shift_Value.Ry = 2.2578 * Forwards 'ry
                Shift_Value.Rbary = 1.182 * Forwards 'rybar
                Shift_Value.Rz = 2.4015 * Forwards 'rz
                Shift_Value.Rbarz = 1.1551 * Forwards 'rzbar
                If Forwards = 1 Then 'if we are going from ITRF2008 to GDA94 then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else 'else set the datum type to ITRF2008
                    Shift_Value.Output_Datum = Datum.ITRF2008
                    Shift_Value.Name = Datum.GDA94
                End If
            Case Datum.ITRF2014
                'From GDA2020 Paper (pg 10) Date(22 March 2019) Downloaded from http://icsm.gov.au/gda-2020
                Shift_Value.Name = Input_Datum
                ' Only the rotation rates are non-zero. At the 2020 epoch (Delta_Time 0) the point
                ' comes back unchanged, and the shift grows linearly with years from that epoch.
                Shift_Value.Tx = 0 * Forwards           'tx
                Shift_Value.Tbarx = 0 * Forwards        'txbar
                Shift_Value.Ty = 0 * Forwards           'ty
                Shift_Value.Tbary = 0 * Forwards        'tybar
                Shift_Value.Tz = 0 * Forwards           'tz
                Shift_Value.Tbarz = 0 * Forwards        'tzbar
                Shift_Value.Sc = 0 * Forwards           'sc
                Shift_Value.Sbarc = 0 * Forwards       'scbar
                Shift_Value.Rx = 0 * Forwards           'rx
                Shift_Value.Rbarx = 1.50379 * Forwards  'rxbar
                Shift_Value.Ry = 0 * Forwards           'ry
                Shift_Value.Rbary = 1.18346 * Forwards  'rybar
                Shift_Value.Rz = 0 * Forwards           'rz
                Shift_Value.Rbarz = 1.20716 * Forwards   'rzbar
                If Forwards = 1 Then 'if we are going from ITRF2014 to GDA2020 then set the datum type to GDA2020
                    Shift_Value.Output_Datum = Datum.GDA2020
                Else 'else set the datum type to ITRF2014
                    Shift_Value.Output_Datum = Datum.ITRF2014
                    Shift_Value.Name = Datum.GDA2020
                End If
            Case Datum.GDA94
                'From GDA94 (type 10) to GDA2020 (type 11) Paper (pg 10) Date(22 March 2019) Downloaded from http://icsm.gov.au/gda-2020
                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = 61.55 * Forwards           'tx
                Shift_Value.Tbarx = 0 * Forwards        'txbar
                Shift_Value.Ty = -10.87 * Forwards           'ty
                Shift_Value.Tbary = 0 * Forwards        'tybar
                Shift_Value.Tz = -40.19 * Forwards           'tz
                Shift_Value.Tbarz = 0 * Forwards        'tzbar
                Shift_Value.Sc = -9.994 * Forwards           'sc
                Shift_Value.Sbarc = 0 * Forwards       'scbar
                Shift_Value.Rx = -39.4924 * Forwards           'rx
                Shift_Value.Rbarx = 0 * Forwards  'rxbar
                Shift_Value.Ry = -32.7221 * Forwards           'ry
                Shift_Value.Rbary = 0 * Forwards  'rybar
                Shift_Value.Rz = -32.8979 * Forwards           'rz
                Shift_Value.Rbarz = 0 * Forwards   'rzbar
                If Forwards = 1 Then 'if we are going from GDA94 to GDA2020 then set the datum type to GDA2020
                    Shift_Value.Output_Datum = Datum.GDA2020
                Else 'else set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                    Shift_Value.Name = Datum.GDA2020
                End If
            ' Every value here is the negation of the GDA94 case. Converting from GDA2020 forwards
            ' therefore gives the same result as converting from GDA94 with Backwards set.
            Case Datum.GDA2020
                'From GDA2020 to GDA94 Paper (pg 10) Date(22 March 2019) Downloaded from http://icsm.gov.au/gda-2020
                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = -61.55 * Forwards           'tx
                Shift_Value.Tbarx = 0 * Forwards        'txbar
                Shift_Value.Ty = 10.87 * Forwards           'ty
                Shift_Value.Tbary = 0 * Forwards        'tybar
                Shift_Value.Tz = 40.19 * Forwards           'tz
                Shift_Value.Tbarz = 0 * Forwards        'tzbar
                Shift_Value.Sc = 9.994 * Forwards           'sc
                Shift_Value.Sbarc = 0 * Forwards       'scbar
                Shift_Value.Rx = 39.4924 * Forwards           'rx
                Shift_Value.Rbarx = 0 * Forwards  'rxbar
                Shift_Value.Ry = 32.7221 * Forwards           'ry
                Shift_Value.Rbary = 0 * Forwards  'rybar
                Shift_Value.Rz = 32.8979 * Forwards           'rz
                Shift_Value.Rbarz = 0 * Forwards   'rzbar
                If Forwards = 1 Then 'if we are going from GDA2020 to GDA94 then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else 'else set the datum type to GDA2020
                    Shift_Value.Output_Datum = Datum.GDA2020
                    Shift_Value.Name = Datum.GDA94
                End If
            Case Datum.AGD66
                'From AGD66 (type 13) to GDA94 (type 10) Paper (pg 13) http://unsd.un.org/Geoinfo/Bulletins/Bulletin81.pdf
                Shift_Value.Name = Input_Datum
                ' Translations of this size are over 100 metres once the / 1000 below turns them
                ' into metres. The AGD cases have no rates, so the reading date does not change
                ' their result.
                Shift_Value.Tx = -117808 * Forwards           'tx
                Shift_Value.Tbarx = 0 * Forwards        'txbar
                Shift_Value.Ty = -51536 * Forwards           'ty
                Shift_Value.Tbary = 0 * Forwards        'tybar
                Shift_Value.Tz = 137784 * Forwards           'tz
                Shift_Value.Tbarz = 0 * Forwards        'tzbar
                Shift_Value.Sc = -290 * Forwards           'sc
                Shift_Value.Sbarc = 0 * Forwards       'scbar
                Shift_Value.Rx = -303 * Forwards           'rx
                Shift_Value.Rbarx = 0 * Forwards  'rxbar
                Shift_Value.Ry = -446 * Forwards           'ry
                Shift_Value.Rbary = 0 * Forwards  'rybar
                Shift_Value.Rz = -234 * Forwards           'rz
                Shift_Value.Rbarz = 0 * Forwards   'rzbar
                If Forwards = 1 Then                'if we are going from AGD66 (type 13) to GDA94 (type 10) then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else                               'else set the datum type to AGD66 (13)
                    Shift_Value.Output_Datum = Datum.AGD66
                    Shift_Value.Name = Datum.GDA94
                End If
            Case Datum.AGD84

                Shift_Value.Name = Input_Datum
                Shift_Value.Tx = -117763 * Forwards           'tx
                Shift_Value.Tbarx = 0 * Forwards        'txbar
                Shift_Value.Ty = -51510 * Forwards           'ty
                Shift_Value.Tbary = 0 * Forwards        'tybar
                Shift_Value.Tz = 139061 * Forwards           'tz
                Shift_Value.Tbarz = 0 * Forwards        'tzbar
                Shift_Value.Sc = -191 * Forwards           'sc
                Shift_Value.Sbarc = 0 * Forwards       'scbar
                Shift_Value.Rx = -292 * Forwards           'rx
                Shift_Value.Rbarx = 0 * Forwards  'rxbar
                Shift_Value.Ry = -443 * Forwards           'ry
                Shift_Value.Rbary = 0 * Forwards  'rybar
                Shift_Value.Rz = -277 * Forwards           'rz
                Shift_Value.Rbarz = 0 * Forwards   'rzbar
                If Forwards = 1 Then                'if we are going from AGD84 (type 12) to GDA94 (type 10) then set the datum type to GDA94
                    Shift_Value.Output_Datum = Datum.GDA94
                Else                               'else set the datum type to AGD84 (12)
                    Shift_Value.Output_Datum = Datum.AGD84
                    Shift_Value.Name = Datum.GDA94
                End If
            Case Else
                ' An unknown datum returns the all-zero point from above, not an exception. The
                ' message is never cleared on success, so a caller can only rely on it after
                ' resetting it before the call.
                _Error_Message = "Unknown initital datum '" & Input_Datum & "' options are AGD66, AGD84, ITRF1996, ITRF1997, ITRF2000, ITRF2005, ITRF2008, ITRF2014, GDA94 & GDA2020" & vbNewLine & "Listed in ITRF2GDA.Datum"
                Convert_Point = CorrectionPoint
                Exit Function
        End Select
        'Conversion to Cartesian Coordinates
        LLtoXYZ(My_Point.Latitude, My_Point.Longitude, My_Point.EllipsHT, X, Y, Z)

        ' Each value is the parameter plus rate × years, then converted from millimetres to
        ' metres. For ITRF2008, Tx -84.68 and Tbarx 1.42 over 10 years give (-84.68 + 14.2) / 1000
        ' = -0.07048 m.
        TAUX = (Shift_Value.Tx + Shift_Value.Tbarx * Delta_Time) / 1000
        TAUY = (Shift_Value.Ty + Shift_Value.Tbary * Delta_Time) / 1000
        TAUZ = (Shift_Value.Tz + Shift_Value.Tbarz * Delta_Time) / 1000
        ' Parts per billion become a multiplier here: 9.71 ppb gives S = 1.00000000971.
        Dim DeltaS As Double = (Shift_Value.Sc + Shift_Value.Sbarc * Delta_Time) * 1.0E-9 ' Scale Factor
        Dim S As Double = 1 + DeltaS
        ' Milliarcseconds / 1000 gives arcseconds, and one arcsecond is π / 648000 ≈ 4.8481368e-6
        ' radians. For example, the ITRF2014 rxbar of 1.50379 mas per year over 2 years gives
        ' 3.00758 mas ≈ 1.458e-8 rad.
        Dim RTX As Double = (Shift_Value.Rx + Shift_Value.Rbarx * Delta_Time) / 1000 * 4.84813681109536E-06 ' Convert from milliarcseconds to radians
        Dim RTY As Double = (Shift_Value.Ry + Shift_Value.Rbary * Delta_Time) / 1000 * 4.84813681109536E-06 ' Convert from milliarcseconds to radians
        Dim RTZ As Double = (Shift_Value.Rz + Shift_Value.Rbarz * Delta_Time) / 1000 * 4.84813681109536E-06 ' Convert from milliarcseconds to radians
        ' This is a small-angle rotation matrix: sines are replaced by the angles and cosines by
        ' 1, which holds because the angles are a few microradians. The scale multiplies the
        ' rotated vector before the translation is added below.
        CorrX = (X + RTZ * Y + -1 * RTY * Z) * S
        CorrY = (-1 * RTZ * X + Y + RTX * Z) * S
        CorrZ = (RTY * X + -1 * RTX * Y + Z) * S
        Xm = TAUX + CorrX
        Ym = TAUY + CorrY
        Zm = TAUZ + CorrZ
        'Convert Cartesian Coordinates to LL
        XYZtoLL(Xm, Ym, Zm, CorrectionPoint.Latitude, CorrectionPoint.Longitude, CorrectionPoint.EllipsHT)
        CorrectionPoint.Datum = Shift_Value.Output_Datum
        Convert_Point = CorrectionPoint

    End Function

    ''' <summary>
    ''' Lat and Lon are in decimal degrees and Elev is in metres above the ellipsoid; the results
    ''' are earth-centred metres. n is the prime vertical radius, and Z uses (1 - e²)·n because the
    ''' ellipsoid is flattened along the polar axis.
    ''' </summary>
    Public Shared Sub LLtoXYZ(Lat As Double, Lon As Double, Elev As Double, ByRef X As Double, ByRef Y As Double, ByRef Z As Double)
        Dim latRads As Double = (Lat * Math.PI) / 180
        Dim lonRads As Double = (Lon * Math.PI) / 180

        Dim n As Double
        Try
            n = a / Math.Sqrt(1 - e_sqr * Math.Pow(Math.Sin(latRads), 2))

            X = (n + Elev) * Math.Cos(latRads) * Math.Cos(lonRads)
            Y = (n + Elev) * Math.Cos(latRads) * Math.Sin(lonRads)
            Z = ((1 - e_sqr) * n + Elev) * Math.Sin(latRads)
        Catch ex As Exception
            _Error_Message = "Error: " & ex.Message & vbNewLine
            X = 0
            Y = 0
            Z = 0
        End Try
    End Sub
    ''' <summary>
    ''' This is one refinement step of a closed-form estimate, with no iteration loop.
    ''' Floating-point division does not throw, so at a pole (D = 0) Atan receives ±Infinity and
    ''' returns ±90°.
    ''' </summary>
    Public Shared Sub XYZtoLL(X As Double, Y As Double, Z As Double, ByRef Lat As Double, ByRef Lon As Double, ByRef Elev As Double) 'will produce degrees and meters
        Try
            Dim Top, Bottom As Double
            Lon = Math.Atan2(Y, X)
            Dim D As Double = Math.Sqrt(Math.Pow(X, 2) + Math.Pow(Y, 2))
            Dim Radius As Double = Math.Sqrt(Math.Pow(Z, 2) + Math.Pow(D, 2))
            'Estimate of the latitude, refined below in closed form
            Dim CalcLat As Double = Math.Atan(Z / D * (1 - f + Math.Pow(e, 2) * a / Radius))

            Top = Z * (1 - f) + e_sqr * a * Math.Sin(CalcLat) * Math.Sin(CalcLat) * Math.Sin(CalcLat)
            Bottom = (1 - f) * (D - e_sqr * a * Math.Cos(CalcLat) * Math.Cos(CalcLat) * Math.Cos(CalcLat))
            Lat = Math.Atan2(Top, Bottom)
            ' This height formula divides by neither the cosine nor the sine of the latitude, so
            ' it stays finite at the poles and at the equator.
            Elev = D * Math.Cos(Lat) + Z * Math.Sin(Lat) - a * Math.Sqrt(1 - e_sqr * Math.Sin(Lat) * Math.Sin(Lat))
            Lat = Lat * (180 / Math.PI)
            Lon = Lon * (180 / Math.PI)
        Catch ex As Exception
            _Error_Message = "Error: " & ex.Message & vbNewLine
            Lat = 0
            Lon = 0
            Elev = 0
        End Try
    End Sub

    Public Shared Function DMStoDD(DMS As String) As String
        Try
            ' Fields must be separated by single spaces. A double space gives extra empty parts,
            ' and the length check then returns the zero string.
            Dim strArr() As String = DMS.Split(" ")
            If strArr.Length <> 3 Then Return "000.00000000"
            ' The degrees are made positive and the sign is reapplied from the first character.
            ' For example, "-33 52 30" gives 33 + 52/60 + 30/3600 = 33.875, returned as
            ' "-33.87500000".
            Dim DD As Double = Math.Abs(Val(strArr(0))) + Val(strArr(1) / 60) + Val(strArr(2) / 3600)

            If (Left(DMS, 1)) = "-" Then DD = DD * -1 ' The sign is taken from the string so that "-0 30 00" is negative too
            ' "N8" follows the current culture, so the decimal and group separators can differ
            ' between machines.
            DMStoDD = DD.ToString("N8")
        Catch
            DMStoDD = "000.00000000"
        End Try
    End Function

    ''' <summary>
    ''' For example, 151.2093 gives 151°, then 0.2093 × 60 = 12.558 → 12', then 0.558 × 60 = 33.48",
    ''' returned as "151 12 33.48000". Without extra_chars the sign is a leading "-" and isLat has
    ''' no effect.
    ''' </summary>
    Public Shared Function DDtoDMS(coordinate As Double, Optional extra_chars As Boolean = False, Optional isLat As Boolean = False) As String
        Dim negative = coordinate < 0
        coordinate = Math.Abs(coordinate)
        Dim degrees = Math.Floor(coordinate)
        coordinate -= degrees
        coordinate *= 60
        Dim minutes As Double = Math.Floor(coordinate)
        coordinate -= minutes
        coordinate *= 60
        Dim seconds = coordinate

        Dim PadChar As Char = "0"c

        Dim degree_str = degrees.ToString()
        Dim minute_str = minutes.ToString().PadLeft(2, PadChar)
        ' Seconds are rounded only when formatted, so a value just under 60 can print as
        ' "60.00000".
        Dim second_str = seconds.ToString("00.00000").PadLeft(2, PadChar)
        Dim direc As String
        If negative Then
            direc = If(isLat, "S", "W")
        Else
            direc = If(isLat, "N", "E")
        End If
        Dim coord_str As String

        If extra_chars Then
            coord_str = $"{degree_str}° {minute_str}' {second_str}""{direc}"
        Else
            If negative Then degree_str = "-" & degree_str
            coord_str = $"{degree_str} {minute_str} {second_str}"
        End If


        Return coord_str
    End Function

#Region "DDtoUTM & UTMtoDD Conversion"

    ''' <summary>
    ''' Zone is read as well as written: the incoming value picks the central meridian and is
    ''' returned unchanged, so the caller must set it first, for example from Calculate_Zone.
    ''' Latitude 90 and longitude 180 are outside the accepted range and give zeros.
    ''' </summary>
    Public Shared Sub ConvertLatLongtoUTM(Lat As Double, Lon As Double, ByRef Northing As Object, ByRef Easting As Object, ByRef Zone As Object)
        ' Index 0 receives the easting and index 1 the northing.
        Dim Xnew(2) As Double
        Dim rLat As Double
        Dim rLong As Double
        Dim UTMZone As Integer
        If Lon < -180 Or Lon >= 180 Or Lat < -90 Or Lat >= 90 Then
            Northing = 0
            Easting = 0
            Zone = 0
            Exit Sub
        End If

        rLat = DegToRad(Lat)
        rLong = DegToRad(Lon)
        UTMZone = LatLonToUTMXY(rLat, rLong, Zone, Xnew)
        Zone = UTMZone
        Northing = Xnew(1)
        Easting = Xnew(0)
    End Sub

    ''' <summary>
    ''' For example, longitude 151.2 gives Floor(331.2 / 6) + 1 = 56. No exception zones are
    ''' applied, and 180 itself would give 61.
    ''' </summary>
    Public Shared Function Calculate_Zone(Longitude As Double) As Integer
        'The longitude zone is an int value from 1 to 60 denoting the UTM longitude zone. 
        'The first zone (zone 1) starts at 180W longitude and goes to 174W. The zone number then increases as longitude increases.
        Calculate_Zone = Math.Floor((Longitude + 180) / 6) + 1
    End Function
    Private Shared Function DegToRad(deg As Object) As Double
        Return (deg / 180 * Math.PI)
    End Function

    Private Shared Function RadToDeg(rad As Object) As Double
        Return (rad * 180 / Math.PI)
    End Function

    ''' <summary>
    ''' phi is in radians. The result is the distance in metres along the meridian from the equator,
    ''' negative south of it. The Object locals make this arithmetic late-bound.
    ''' </summary>
    Private Shared Function ArcLengthOfMeridian(phi As Object) As Object
        Dim alpha, beta, gamma, delta, epsilon, n As Object

        'Precalculate n 
        n = (a - sm_b) / (a + sm_b)
        'Precalculate alpha 
        alpha = ((a + sm_b) / 2.0) * (1.0 + (n ^ 2 / 4.0) + (n ^ 4 / 64.0))
        'Precalculate beta 
        beta = (-3.0 * n / 2.0) + (9.0 * n ^ 3 / 16.0) + (-3.0 * n ^ 5 / 32.0)
        'Precalculate gamma 
        gamma = (15.0 * n ^ 2 / 16.0) + (-15.0 * n ^ 4 / 32.0)
        'Precalculate delta 
        delta = (-35.0 * n ^ 3 / 48.0) + (105.0 * n ^ 5 / 256.0)
        'Precalculate epsilon 
        epsilon = (315.0 * n ^ 4 / 512.0)
        'Now calculate the sum of the series and return 
        Return (alpha * (phi + (beta * Math.Sin(2.0 * phi)) + (gamma * Math.Sin(4.0 * phi)) + (delta * Math.Sin(6.0 * phi)) + (epsilon * Math.Sin(8.0 * phi))))
    End Function

    Private Shared Function UTMCentralMeridian(zone As Integer) As Double
        ' Zone 56 gives 56 × 6 - 183 = 153°, the zone's central meridian.
        Return DegToRad(zone * 6.0 - 183.0)
    End Function

    ''' <summary>
    ''' y is a meridian distance in metres, already divided by the scale factor. The result is in
    ''' radians.
    ''' </summary>
    Private Shared Function FootpointLatitude(y As Object) As Object
        Dim y_, alpha_, beta_, gamma_, delta_, epsilon_, n As Object

        'Precalculate n (Eq. 10.18) 
        n = (a - sm_b) / (a + sm_b)
        'Precalculate alpha_ (Eq. 10.22) 
        'Same as alpha in Eq. 10.17)
        alpha_ = ((a + sm_b) / 2.0) * (1 + (n ^ 2 / 4) + (n ^ 4 / 64))
        'Precalculate y_ (Eq. 10.23) 
        y_ = y / alpha_
        'Precalculate beta_ (Eq. 10.22) 
        beta_ = (3.0 * n / 2.0) + (-27.0 * n ^ 3 / 32.0) + (269.0 * n ^ 5 / 512.0)
        'Precalculate gamma_ (Eq. 10.22) 
        gamma_ = (21.0 * n ^ 2 / 16.0) + (-55.0 * n ^ 4 / 32.0)
        'Precalculate delta_ (Eq. 10.22) 
        delta_ = (151.0 * n ^ 3 / 96.0) + (-417.0 * n ^ 5 / 128.0)
        'Precalculate epsilon_ (Eq. 10.22) 
        epsilon_ = (1097.0 * n ^ 4 / 512.0)
        'Now calculate the sum of the series (Eq. 10.21) 
        Return (y_ + (beta_ * Math.Sin(2.0 * y_)) + (gamma_ * Math.Sin(4.0 * y_)) + (delta_ * Math.Sin(6.0 * y_)) + (epsilon_ * Math.Sin(8.0 * y_)))
    End Function

    ''' <summary>
    ''' phi, lambda and lambda0 are in radians. xy(0) and xy(1) are the easting and northing before
    ''' the caller applies the UTM scale factor and false origin.
    ''' </summary>
    Private Shared Sub MapLatLonToXY(phi As Double, lambda As Double, lambda0 As Double, ByRef xy() As Double)
        Dim ep2, nu, nu2, l3coef, l4coef, l5coef, l6coef, l7coef, l8coef, tan2, t, delta_lambda As Object
        'Precalculate ep2 
        ep2 = ((Math.Pow(a, 2.0) - Math.Pow(sm_b, 2.0)) / Math.Pow(sm_b, 2.0))
        'Precalculate nu2 
        nu2 = ep2 * Math.Pow(Math.Cos(phi), 2.0)
        'Precalculate nu 
        nu = (Math.Pow(a, 2.0) / (sm_b * Math.Sqrt(1 + nu2)))
        'Precalculate t
        t = Math.Tan(phi)
        tan2 = t * t
        delta_lambda = lambda - lambda0
        '/* We are using lambda_0 and lambda 
        'and have put it into delta_lambda 
        'notation. Shouldn't make any 
        'difference.
        ' */
        'coefficient for the l^3 term
        l3coef = 1.0 - tan2 + nu2
        'coefficient for the l^4 term
        l4coef = 5.0 - tan2 + 9 * nu2 + 4.0 * (nu2 * nu2)
        'coefficient for the l^5 term
        l5coef = 5.0 - 18.0 * tan2 + tan2 * tan2 + 14.0 * nu2 - 58.0 * tan2 * nu2
        'coefficient for the l^6 term
        l6coef = 61.0 - 58.0 * tan2 + tan2 * tan2 + 270.0 * nu2 - 330.0 * tan2 * nu2
        'coefficient for the l^7 term
        l7coef = 61.0 - 479.0 * tan2 + 179.0 * (tan2 * tan2) - tan2 * tan2 * tan2
        'coefficient for the l^8 term
        l8coef = 1385.0 - 3111.0 * tan2 + 543.0 * (tan2 * tan2) - tan2 * tan2 * tan2
        'Calculate easting (x)
        xy(0) = nu * Math.Cos(phi) * delta_lambda + (nu / 6.0 * Math.Pow(Math.Cos(phi), 3.0) * l3coef * delta_lambda ^ 3) + (nu / 120.0 * Math.Pow(Math.Cos(phi), 5.0) * l5coef * delta_lambda ^ 5) + (nu / 5040.0 * Math.Pow(Math.Cos(phi), 7.0) * l7coef * delta_lambda ^ 7)
        'Calculate northing (y)
        xy(1) = ArcLengthOfMeridian(phi) + (t / 2.0 * nu * Math.Pow(Math.Cos(phi), 2.0) * delta_lambda ^ 2) + (t / 24.0 * nu * Math.Pow(Math.Cos(phi), 4.0) * l4coef * delta_lambda ^ 4) + (t / 720.0 * nu * Math.Pow(Math.Cos(phi), 6.0) * l6coef * delta_lambda ^ 6) + (t / 40320.0 * nu * Math.Pow(Math.Cos(phi), 8.0) * l8coef * delta_lambda ^ 8)
    End Sub
    ''' <summary>
    ''' philambda is filled in place. An array is a reference even when passed ByVal, so the
    ''' caller's array receives latitude in (0) and longitude in (1), both in radians.
    ''' </summary>
    Private Shared Sub MapXYToLatLon(x As Double, y As Double, lambda0 As Double, philambda() As Double)
        'Get the value of phif, the footpoint latitude.

        Dim phif As Double = FootpointLatitude(y)
        'Precalculate ep2
        Dim ep2 As Double = ((Math.Pow(a, 2.0) - Math.Pow(sm_b, 2.0)) / Math.Pow(sm_b, 2.0))
        'Precalculate cos (phif) 
        Dim cf As Double = Math.Cos(phif)
        'Precalculate nuf2 
        Dim nuf2 As Double = ep2 * Math.Pow(cf, 2.0)
        'Precalculate nf 
        Dim Nf As Double = (Math.Pow(a, 2.0) / (sm_b * Math.Sqrt(1 + nuf2)))
        Dim nfpow As Double = Nf
        'Precalculate tf 
        Dim tf As Double = Math.Tan(phif)
        Dim tf2 As Double = tf * tf
        Dim tf4 As Double = tf2 * tf2
        'Precalculate fractional coefficients for x ** n in the equations 
        'below to simplify the expressions for latitude and longitude.
        Dim x1frac, x2frac, x3frac, x4frac As Double
        x1frac = 1.0 / (nfpow * cf)
        nfpow *= Nf
        'now equals Nf^2
        x2frac = tf / (2.0 * nfpow)
        nfpow *= Nf
        'now equals Nf^3
        x3frac = 1.0 / (6.0 * nfpow * cf)
        nfpow *= Nf
        'now equals Nf^4
        x4frac = tf / (24.0 * nfpow)
        nfpow *= Nf
        'now equals Nf^5
        Dim x5frac As Double = 1.0 / (120.0 * nfpow * cf)
        nfpow *= Nf
        'now equals Nf^6
        Dim x6frac As Double = tf / (720.0 * nfpow)
        nfpow *= Nf
        'now equals Nf^7
        Dim x7frac As Double = 1.0 / (5040.0 * nfpow * cf)
        nfpow *= Nf
        'now equals Nf^8
        Dim x8frac As Double = tf / (40320.0 * nfpow)
        'Precalculate polynomial coefficients for x ** n. 
        '-- x ** 1 does not have a polynomial coefficient.
        'x ** 2 
        Dim x2poly As Double = -1.0 - nuf2
        'x ** 3 
        Dim x3poly As Double = -1.0 - 2 * tf2 - nuf2
        'x ** 4 
        Dim x4poly As Double = 5.0 + 3.0 * tf2 + 6.0 * nuf2 - 6.0 * tf2 * nuf2 - 3.0 * Math.Pow(nuf2, 2.0) - 9.0 * tf2 * Math.Pow(nuf2, 2.0)
        'x ** 5 
        Dim x5poly As Double = 5.0 + 28.0 * tf2 + 24.0 * tf4 + 6.0 * nuf2 + 8.0 * tf2 * nuf2
        'x ** 6 
        Dim x6poly As Double = -61.0 - 90.0 * tf2 - 45.0 * tf4 - 107.0 * nuf2 + 162.0 * tf2 * nuf2
        'x ** 7 
        Dim x7poly As Double = -61.0 - 662.0 * tf2 - 1320.0 * tf4 - 720.0 * (tf4 * tf2)
        'x ** 8 
        Dim x8poly As Double = 1385.0 + 3633.0 * tf2 + 4095.0 * tf4 + 1575 * (tf4 * tf2)
        'Calculate latitude 
        philambda(0) = phif + x2frac * x2poly * Math.Pow(x, 2.0) + x4frac * x4poly * Math.Pow(x, 4.0) + x6frac * x6poly * Math.Pow(x, 6.0) + x8frac * x8poly * Math.Pow(x, 8.0)
        'Calculate longitude 
        philambda(1) = lambda0 + x1frac * x + x3frac * x3poly * Math.Pow(x, 3.0) + x5frac * x5poly * Math.Pow(x, 5.0) + x7frac * x7poly * Math.Pow(x, 7.0)

    End Sub

    Private Shared Function LatLonToUTMXY(lat As Double, lon As Double, zone As Integer, ByRef xy() As Double) As Double
        MapLatLonToXY(lat, lon, UTMCentralMeridian(zone), xy)
        'Adjust easting and northing for UTM system. 
        xy(0) = xy(0) * UTMScaleFactor + 500000.0
        xy(1) = xy(1) * UTMScaleFactor
        ' Southern points get the 10,000,000 m false northing so that northings stay positive. The
        ' hemisphere is not returned, so the caller must keep the latitude sign to convert back.
        If (xy(1) < 0.0) Then xy(1) = xy(1) + 10000000.0
        Return zone
    End Function

    Private Shared Sub UTMXYToLatLon(x As Double, y As Double, zone As Integer, southhemi As Boolean, latlong() As Double)
        Dim cmeridian As Double 'Change the UTM Coordinates to a point on the Central Meridian of the zone.

        ' The 500,000 m false easting and the scale factor are removed before the series, the
        ' reverse of LatLonToUTMXY.
        x = x - 500000.0
        x = x / UTMScaleFactor
        'If in southern hemisphere, adjust y accordingly. 
        If (southhemi) Then y = y - 10000000.0

        y = y / UTMScaleFactor

        cmeridian = UTMCentralMeridian(zone)
        MapXYToLatLon(x, y, cmeridian, latlong)
    End Sub

    ''' <summary>
    ''' southhemi must match the hemisphere the northing came from, because a southern northing
    ''' carries the 10,000,000 m false northing.
    ''' </summary>
    Public Shared Sub ConvertUTMToLatLong(x As Double, y As Double, zone As Integer, southhemi As Boolean, ByRef latDD As Double, ByRef longDD As Double)
        ' An upper bound of 2 gives three elements; only 0 (latitude) and 1 (longitude) are
        ' filled.
        Dim latlong(2) As Double
        'call the function
        UTMXYToLatLon(x, y, zone, southhemi, latlong)
        longDD = RadToDeg(latlong(1))
        latDD = RadToDeg(latlong(0))
    End Sub

#End Region


End Class
