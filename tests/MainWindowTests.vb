''' <summary>
''' The single-point jobs of the main window (J2 to J6), through the window the program starts.
''' Expected values are worked by hand on the GRS80 ellipsoid; Flinders Peak is the published
''' example of the GDA technical manual.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub DmsEntryFillsDecimalHemisphereAndUtm()
        ' The degrees, minutes and seconds give 33 + 52/60 + 30/3600 = 33.875, with the sign taken
        ' from -33, and 151 + 12/60 + 33.48/3600 = 151.2093.
        Ui.RunProgram(Sub(frm)
                          Ui.Type(frm.Tblat1, "-33")
                          Ui.Type(frm.Tblat2, "52")
                          Ui.Type(frm.Tblat3, "30")
                          Ui.Type(frm.Tblon1, "151")
                          Ui.Type(frm.Tblon2, "12")
                          Ui.Type(frm.Tblon3, "33.48")
                          Ui.Leave(frm.Tbelev)
                          Assert.Equal("-33.87500000", frm.Tblat.Text)
                          Assert.Equal("151.20930000", frm.Tblon.Text)
                          ' A negative latitude selects the southern hemisphere.
                          Assert.True(frm.RbSouthern.Checked)
                          Assert.Equal("56", frm.Tbzone.Text)
                          Assert.Equal(334380.614, CDbl(frm.Tbeast.Text), 0.01)
                          Assert.Equal(6250260.788, CDbl(frm.Tbnorth.Text), 0.01)
                          ' The map button shows once a point is known.
                          Assert.True(frm.BtnGM.Visible)
                      End Sub)
    End Sub

    ''' <summary>
    ''' With minutes blank, leaving the seconds box converts nothing. Leaving the next box converts
    ''' the latitude and fills the blank minutes and seconds with 0.
    ''' </summary>
    <Fact>
    Public Sub HalfTypedDmsWaitsForTheSecondsBox()
        Ui.RunProgram(Sub(frm)
                          Ui.Type(frm.Tblat1, "-33")
                          Ui.Type(frm.Tblat2, "")
                          Ui.Leave(frm.Tblat3)
                          Assert.Equal("", frm.Tblat.Text)
                          Ui.Leave(frm.Tblon1)
                          Assert.Equal("-33.00000000", frm.Tblat.Text)
                          Assert.Equal("0", frm.Tblat2.Text)
                          Assert.Equal("0", frm.Tblat3.Text)
                      End Sub)
    End Sub

    ''' <summary>
    ''' 0.875 degrees is 52.5 minutes, that is 52 minutes 30 seconds, and the seconds are shown with
    ''' five decimals. A positive latitude selects northern.
    ''' </summary>
    <Fact>
    Public Sub DecimalEntryFillsDmsHemisphereAndUtm()
        Ui.RunProgram(Sub(frm)
                          Ui.Type(frm.Tblat, "33.875")
                          Ui.Type(frm.Tblon, "151.2093")
                          Assert.Equal({"33", "52", "30.00000"}, {frm.Tblat1.Text, frm.Tblat2.Text, frm.Tblat3.Text})
                          Assert.True(frm.RbNorthern.Checked)
                          ' The latitude boxes are already filled before this leave. The longitude
                          ' boxes are checked only after it.
                          Ui.Leave(frm.Tbelev)
                          Assert.Equal({"151", "12", "33.48000"}, {frm.Tblon1.Text, frm.Tblon2.Text, frm.Tblon3.Text})
                          ' Zone 56 comes from the longitude alone, whatever the hemisphere.
                          Assert.Equal("56", frm.Tbzone.Text)
                          ' Text that is not a number leaves the boxes as they were.
                          Ui.Type(frm.Tblat, "abc")
                          Ui.Leave(frm.Tbelev)
                          Assert.Equal({"33", "52", "30.00000"}, {frm.Tblat1.Text, frm.Tblat2.Text, frm.Tblat3.Text})
                      End Sub)
    End Sub

    <Fact>
    Public Sub UtmEntryFillsDecimalAndDms()
        Ui.RunProgram(Sub(frm)
                          ' A blank zone does nothing.
                          Ui.Type(frm.Tbeast, "273741.297")
                          Ui.Type(frm.Tbnorth, "5796489.777")
                          Ui.Leave(frm.Tbzone)
                          Assert.Equal("", frm.Tblat.Text)
                          ' Flinders Peak: -37 57 03.7203, 144 25 29.5244.
                          frm.Tbzone.Text = "55"
                          frm.RbSouthern.PerformClick()
                          Application.DoEvents()
                          ' A tolerance of 0.00000002 degrees is about 2 mm on the ground.
                          Assert.Equal(-37.95103342, CDbl(frm.Tblat.Text), 0.00000002)
                          Assert.Equal(144.42486789, CDbl(frm.Tblon.Text), 0.00000002)
                          ' The seconds are cut to seven characters to compare them at the four
                          ' decimals of the published values.
                          Assert.Equal({"-37", "57", "03.7203"}, {frm.Tblat1.Text, frm.Tblat2.Text, frm.Tblat3.Text.Substring(0, 7)})
                          Assert.Equal({"144", "25", "29.5244"}, {frm.Tblon1.Text, frm.Tblon2.Text, frm.Tblon3.Text.Substring(0, 7)})
                          ' The same northing read as northern hemisphere gives a positive
                          ' latitude.
                          frm.RbNorthern.PerformClick()
                          Application.DoEvents()
                          Assert.True(CDbl(frm.Tblat.Text) > 0)
                      End Sub)
    End Sub

    <Fact>
    Public Sub TransformFillsOutputsAndTheNextStartRestoresTheSettings()
        ' The form saves its choices as settings under 2GDA, and the second run reads them back.
        ' Finally removes them so other tests start without them.
        Try
            Ui.RunProgram(Sub(frm)
                              frm.Cbdatum.SelectedItem = "GDA94"
                              frm.CbOutput.SelectedItem = "GDA2020"
                              frm.CboxGeoid.SelectedItem = "AusGeoid98"
                              Ui.Type(frm.Tblat, "-33.875")
                              Ui.Type(frm.Tblon, "151.2093")
                              Ui.Type(frm.Tbelev, "50")
                              frm.BntTransform.PerformClick()
                              ' GDA94 to GDA2020 moves Sydney 1.41 m north and 0.50 m east.
                              Assert.Equal(-33.8749873169, CDbl(frm.Tblatout.Text), 0.00000001)
                              Assert.Equal(151.209305429, CDbl(frm.Tblonout.Text), 0.00000001)
                              ' The height is shown with three decimals.
                              Assert.Equal("49.905", frm.Tbelevout.Text)
                              Assert.Equal({"-33", "52"}, {frm.Tblatout1.Text, frm.Tblatout2.Text})
                              ' 0.8749873169 degrees times 60 is 52.499239 minutes, and 0.499239
                              ' times 60 is 29.9543 seconds. The text carries more digits, so it
                              ' is compared as a number.
                              Assert.Equal(29.9543, CDbl(frm.Tblatout3.Text), 0.0002)
                              Assert.Equal({"151", "12"}, {frm.Tblonout1.Text, frm.Tblonout2.Text})
                              Assert.Equal(33.4995, CDbl(frm.Tblonout3.Text), 0.0002)
                              Assert.Equal(334381.092, CDbl(frm.Tbeastout.Text), 0.01)
                              Assert.Equal(6250262.203, CDbl(frm.Tbnorthout.Text), 0.01)
                              Assert.Equal("56", frm.Tbzoneout.Text)
                              Assert.Equal(-4645751.749, CDbl(frm.Tbx.Text), 0.002)
                              Assert.Equal(2553041.741, CDbl(frm.Tby.Text), 0.002)
                              Assert.Equal(-3534971.248, CDbl(frm.Tbz.Text), 0.002)
                              ' The output X, Y and Z differ from the input by about -0.860,
                              ' -0.100 and +1.221 m, the same shift in Cartesian form.
                              Assert.Equal(-4645752.609, CDbl(frm.Tbxout.Text), 0.002)
                              Assert.Equal(2553041.641, CDbl(frm.Tbyout.Text), 0.002)
                              Assert.Equal(-3534970.027, CDbl(frm.Tbzout.Text), 0.002)
                              frm.Cbdatum.SelectedItem = "AGD84"
                              frm.CbOutput.SelectedItem = "ITRF2008"
                              frm.CboxGeoid.SelectedItem = "AusGeoid98"
                              frm.BntTransform.PerformClick()
                              ' Under a decimal comma the output UTM is worked from the whole degrees shown.
                              Dim easting = CDbl(frm.Tbeastout.Text)
                              Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                              frm.BntTransform.PerformClick()
                              ' Here the format is "#0.000" and uses the current culture, so the
                              ' comma is expected.
                              Assert.Equal(Format(easting, "#0.000"), frm.Tbeastout.Text)
                          End Sub)
            ' A second start of the program shows the datum and geoid chosen last in the first
            ' run.
            Ui.RunProgram(Sub(frm)
                              Assert.Equal("AGD84", frm.Cbdatum.Text)
                              Assert.Equal("AusGeoid98", frm.CboxGeoid.Text)
                          End Sub)
        Finally
            ' Given only the application name, DeleteSetting removes every section saved under it.
            DeleteSetting("2GDA")
        End Try
    End Sub

    <Fact>
    Public Sub TransformMessagesAndTheSameDatum()
        Ui.RunProgram(Sub(frm)
                          Ui.Type(frm.Tblat, "51.5")
                          Ui.Type(frm.Tblon, "-0.1")
                          Ui.Type(frm.Tbelev, "20")
                          ' With no output datum chosen, Transform only shows a message.
                          Ui.WhileModal(Sub() frm.BntTransform.PerformClick(),
                                        Sub(dlg) Assert.Equal("Please select an output datum", Ui.MessageText(dlg)))
                          frm.Cbdatum.SelectedItem = "ITRF2008"
                          For Each gda In {"GDA94", "GDA2020"}
                              frm.CbOutput.SelectedItem = gda
                              ' A London point cannot go into either Australian datum, so each
                              ' gives the range message and the outputs stay blank.
                              Ui.WhileModal(Sub() frm.BntTransform.PerformClick(),
                                            Sub(dlg) Assert.Equal("Coordinates are outside the range of the " & gda & " datum area", Ui.MessageText(dlg)))
                              Assert.Equal("", frm.Tblatout.Text)
                          Next
                          frm.CbOutput.SelectedItem = "ITRF2008"
                          frm.BntTransform.PerformClick()
                          ' When input and output are the same datum, the input is copied and
                          ' formatted to eight and three decimals. Zone 30 comes from Int((-0.1 +
                          ' 180) / 6) + 1.
                          Assert.Equal({"51.50000000", "-0.10000000", "20.000"}, {frm.Tblatout.Text, frm.Tblonout.Text, frm.Tbelevout.Text})
                          Assert.Equal(frm.Tbx.Text, frm.Tbxout.Text)
                          Assert.Equal("30", frm.Tbzoneout.Text)
                      End Sub)
    End Sub

    <Fact>
    Public Sub OutputDatumClearsOutputsAndPicksTheGeoid()
        Ui.RunProgram(Sub(frm)
                          frm.Cbdatum.SelectedItem = "GDA94"
                          frm.CbOutput.SelectedItem = "GDA94"
                          Ui.Type(frm.Tblat, "-33.875")
                          Ui.Type(frm.Tblon, "151.2093")
                          frm.BntTransform.PerformClick()
                          Assert.NotEqual("", frm.Tbzoneout.Text)
                          ' AHD and N are filled by hand to show that a change of output datum
                          ' clears them as well.
                          frm.TbAhd.Text = "1"
                          frm.TbN.Text = "2"
                          frm.CbOutput.SelectedItem = "GDA2020"
                          For Each box In {frm.Tblatout, frm.Tblonout, frm.Tbelevout, frm.Tblatout1, frm.Tblonout3, frm.Tbeastout, frm.Tbnorthout, frm.Tbzoneout, frm.Tbxout, frm.Tbyout, frm.Tbzout, frm.TbAhd, frm.TbN}
                              Assert.Equal("", box.Text)
                          Next
                          Assert.True(frm.CboxGeoid.Visible)
                          Assert.Equal("AusGeoid2020", frm.CboxGeoid.Text)
                          ' Tag holds the page address for the geoid model chosen, and it changes
                          ' with the output datum.
                          Assert.Equal("https://geodesyapps.ga.gov.au/ausgeoid2020", frm.CboxGeoid.Tag)
                          frm.CbOutput.SelectedItem = "GDA94"
                          Assert.Equal("AusGeoid09", frm.CboxGeoid.Text)
                          Assert.Equal("https://geodesyapps.ga.gov.au/ausgeoid09", frm.CboxGeoid.Tag)
                          frm.TbAhd.Text = "1"
                          ' Choosing another model updates Tag and clears the AHD box.
                          frm.CboxGeoid.SelectedItem = "AusGeoid98"
                          Assert.Equal("https://geodesyapps.ga.gov.au/ausgeoid98", frm.CboxGeoid.Tag)
                          Assert.Equal("", frm.TbAhd.Text)
                          ' AGD66 hides the geoid list and the AHD box.
                          frm.CbOutput.SelectedItem = "AGD66"
                          Assert.False(frm.CboxGeoid.Visible)
                          Assert.False(frm.TbAhd.Visible)
                      End Sub)
    End Sub
End Class
