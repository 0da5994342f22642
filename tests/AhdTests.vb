''' <summary>
''' The AHD height lookup (J7) through the main window, with the stand-in for the geoid page
''' (stubs/geoid-page, EGM96) running and SE_MANAGER_PATH set as .ci/run sets them.
''' </summary>
Public Class AhdTests
    <Fact>
    Public Sub TransformLooksUpTheAhdHeightAndReportsAPageThatDoesNotAnswer()
        Ui.RunProgram(Sub(frm)
                          Assert.True(frm.CboxGeoid.Visible, "the geoid host does not answer: start stubs/geoid-page")
                          frm.Cbdatum.SelectedItem = "GDA94"
                          frm.CbOutput.SelectedItem = "GDA2020"
                          Ui.Type(frm.Tblat, "-33.86")
                          Ui.Type(frm.Tblon, "151.21")
                          Ui.Type(frm.Tbelev, "50")
                          frm.BntTransform.PerformClick()
                          ' The EGM96 geoid is about 22.5 m above the ellipsoid at Sydney.
                          Assert.InRange(CDbl(frm.TbN.Text), 22.2, 22.7)
                          Assert.Equal(CDbl(frm.Tbelevout.Text), CDbl(frm.TbAhd.Text) + CDbl(frm.TbN.Text), 0.0015)
                          Assert.Equal("", frm.Label29.Text)
                          ' Under a decimal comma N is still the difference of the heights shown.
                          Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                          frm.BntTransform.PerformClick()
                          Assert.Equal(CDbl(frm.Tbelevout.Text), CDbl(frm.TbAhd.Text) + CDbl(frm.TbN.Text), 0.0015)

                          ' An address the page host does not serve: the form never comes.
                          frm.CboxGeoid.Tag = "https://geodesyapps.ga.gov.au/missing"
                          frm.BntTransform.PerformClick()
                          Assert.Equal("Error getting AusGeoid value, possibly outside the coverage area.", frm.Label29.Text)
                          Assert.Equal({"", ""}, {frm.TbAhd.Text, frm.TbN.Text})
                      End Sub)
    End Sub
End Class
