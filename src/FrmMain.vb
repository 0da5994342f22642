''' <summary>
''' Drives a single-point coordinate conversion form. Latitude and longitude can be typed in three
''' ways: as decimal degrees, as separate degree, minute and second boxes, or as UTM easting,
''' northing and zone. When a box of one kind loses focus, the boxes of the other kinds are
''' refilled. The transform button reads the decimal boxes, parses input and output Datum values
''' from two combo boxes, and hands a one-element Positional_Data array to Process, which chains
''' ITRF2GDA.Convert_Point calls chosen by the datum pair. The result is shown as decimal,
''' Cartesian, DMS and UTM values, and Get_AHD fills the AHD and separation boxes from a web geoid
''' page when the geoid controls are visible. The decimal text boxes are the state every handler
''' reads, so they must hold numbers before transform or UTM work runs.
''' </summary>
Public Class FrmMain
    Private Property Pageready As Boolean = False

    ''' <summary>
    ''' Rebuilds decimal latitude once all three DMS boxes hold text. If any box is blank it returns
    ''' without changes, so typing in the degree or minute box does not overwrite the decimal box
    ''' mid-entry. The boxes are joined with single spaces, for example "-33 52 10", which is the
    ''' form passed to DMStoDD and the form DDtoDMS output is split from elsewhere. The hemisphere
    ''' radio follows the sign of the result, and UTM is recomputed afterwards.
    ''' </summary>
    Private Sub Tblat1_2_Leave(sender As Object, e As EventArgs) Handles Tblat1.Leave, Tblat2.Leave
        If Tblat1.Text = "" Then Exit Sub
        If Tblat2.Text = "" Then Exit Sub
        If Tblat3.Text = "" Then Exit Sub
        Dim latstring = Tblat1.Text & " " & Tblat2.Text & " " & Tblat3.Text
        Tblat.Text = ITRF2GDA.DMStoDD(latstring)
        ' Val returns 0 for text it cannot read, so an unreadable result selects Northern instead
        ' of raising an error.
        If Val(Tblat.Text) < 0 Then
            RbSouthern.Checked = True
        Else
            RbNorthern.Checked = True
        End If
        ' The map button is revealed once a position exists. DoUTM runs last because it reads the
        ' decimal box written just above.
        BtnGM.Visible = True
        DoUTM()
    End Sub

    ''' <summary>
    ''' Leaving the seconds box counts as finishing the entry. Blank degree, minute or second boxes
    ''' are filled with "0" instead of aborting, so "-33" with empty minutes and seconds becomes
    ''' "-33 0 0" before conversion. The rest matches the degree and minute handler.
    ''' </summary>
    Private Sub Tblat3_Leave(sender As Object, e As EventArgs) Handles Tblat3.Leave
        If Tblat1.Text = "" Then Tblat1.Text = "0"
        If Tblat2.Text = "" Then Tblat2.Text = "0"
        If Tblat3.Text = "" Then Tblat3.Text = "0"
        Dim latstring = Tblat1.Text & " " & Tblat2.Text & " " & Tblat3.Text
        Tblat.Text = ITRF2GDA.DMStoDD(latstring)
        If Val(Tblat.Text) < 0 Then
            RbSouthern.Checked = True
        Else
            RbNorthern.Checked = True
        End If
        BtnGM.Visible = True
        DoUTM()
    End Sub

    ''' <summary>
    ''' Longitude counterpart of the latitude DMS handler. It waits until all three boxes hold text.
    ''' Longitude has no hemisphere radio, so only the decimal box, the map button and UTM are
    ''' updated.
    ''' </summary>
    Private Sub Tblon1_2_Leave(sender As Object, e As EventArgs) Handles Tblon1.Leave, Tblon2.Leave
        If Tblon1.Text = "" Then Exit Sub
        If Tblon2.Text = "" Then Exit Sub
        If Tblon3.Text = "" Then Exit Sub
        Dim lonstring = Tblon1.Text & " " & Tblon2.Text & " " & Tblon3.Text
        Tblon.Text = ITRF2GDA.DMStoDD(lonstring)
        BtnGM.Visible = True
        DoUTM()
    End Sub

    ''' <summary>
    ''' Same zero-filling as the latitude seconds handler: "151" with blank minutes and seconds is
    ''' converted as "151 0 0".
    ''' </summary>
    Private Sub Tblon3_Leave(sender As Object, e As EventArgs) Handles Tblon3.Leave
        If Tblon1.Text = "" Then Tblon1.Text = "0"
        If Tblon2.Text = "" Then Tblon2.Text = "0"
        If Tblon3.Text = "" Then Tblon3.Text = "0"
        Dim lonstring = Tblon1.Text & " " & Tblon2.Text & " " & Tblon3.Text
        Tblon.Text = ITRF2GDA.DMStoDD(lonstring)
        BtnGM.Visible = True
        DoUTM()
    End Sub

    ''' <summary>
    ''' Reverse direction: decimal latitude is split into the three DMS boxes and the hemisphere
    ''' radio is set from its sign. CDbl throws on blank or non-numeric text, and indexing throws if
    ''' DDtoDMS yields fewer than three space-separated parts. The empty Catch swallows both,
    ''' leaving the DMS boxes and the radio as they were. UTM is not recomputed here; the longitude
    ''' handler does that.
    ''' </summary>
    Private Sub Tblat_Leave(sender As Object, e As EventArgs) Handles Tblat.Leave
        Try
            Dim latstring = ITRF2GDA.DDtoDMS(CDbl(Tblat.Text)).Split(" ")
            Tblat1.Text = latstring(0)
            Tblat2.Text = latstring(1)
            Tblat3.Text = latstring(2)
            If Val(Tblat.Text) < 0 Then
                RbSouthern.Checked = True
            Else
                RbNorthern.Checked = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Longitude counterpart. It also reruns DoUTM, which reads both decimal boxes. If CDbl, the
    ''' split or DoUTM throws, the remaining steps, including showing the map button, are skipped
    ''' silently.
    ''' </summary>
    Private Sub Tblon_Leave(sender As Object, e As EventArgs) Handles Tblon.Leave
        Try
            Dim lonstring = ITRF2GDA.DDtoDMS(CDbl(Tblon.Text)).Split(" ")
            Tblon1.Text = lonstring(0)
            Tblon2.Text = lonstring(1)
            Tblon3.Text = lonstring(2)
            DoUTM()
            BtnGM.Visible = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs one conversion end to end. It checks that an output datum is chosen and stores the
    ''' input datum and geoid choices for the next start. It then shows the input's Cartesian
    ''' coordinates, range-checks GDA targets and calls Process. Finally it shows the result or the
    ''' error text and derives the DMS, UTM and geoid output fields.
    ''' </summary>
    Private Sub BntTransform_Click(sender As Object, e As EventArgs) Handles BntTransform.Click
        Dim Output_datum As ITRF2GDA.Datum
        Dim Output_data() As ITRF2GDA.Positional_Data
        Dim Input_data() As ITRF2GDA.Positional_Data
        Dim Input_datum As ITRF2GDA.Datum
        Dim X As Double
        Dim Y As Double
        Dim Z As Double

        ' An empty output combo would make Enum.Parse throw below, so it is rejected first with a
        ' message.
        If CbOutput.Text = "" Then
            MessageBox.Show("Please select an output datum")
            Exit Sub
        End If

        ' Process works on arrays so it can convert many points; a single point uses index 0 of
        ' one-element arrays.
        ReDim Input_data(0)
        ReDim Output_data(0)

        ' Saved before any further check, so the chosen input datum and geoid persist even when
        ' the range check or the conversion fails later. FrmMain_Load reads the same keys back.
        SaveSetting("2GDA", "Settings", "From_Datum", Cbdatum.Text)
        SaveSetting("2GDA", "Settings", "Geoid", CboxGeoid.Text)

        ' Val parses leniently: a blank or non-numeric box gives 0 instead of an error, so a
        ' missing elevation is taken as 0. ReadingDateTime takes only the date part of the picker.
        Input_data(0).Latitude = Val(Tblat.Text)
        Input_data(0).Longitude = Val(Tblon.Text)
        Input_data(0).EllipsHT = Val(Tbelev.Text)
        Input_data(0).ReadingDateTime = Dtpdate.Value.Date
        ' LLtoXYZ returns the Cartesian position through its last three arguments. These boxes
        ' show the input point before any datum change.
        ITRF2GDA.LLtoXYZ(Input_data(0).Latitude, Input_data(0).Longitude, Input_data(0).EllipsHT, X, Y, Z)
        Tbx.Text = X.ToString
        Tby.Text = Y.ToString
        Tbz.Text = Z.ToString

        ' The one-argument-type Enum.Parse overload is case-sensitive and throws unless the combo
        ' text is exactly a Datum member name, so the combo items must spell member names. The
        ' Object it returns is narrowed to Datum implicitly.
        Input_datum = [Enum].Parse(GetType(ITRF2GDA.Datum), Cbdatum.Text)
        Output_datum = [Enum].Parse(GetType(ITRF2GDA.Datum), CbOutput.Text)

        ' Only GDA targets are bounded. A point passes when longitude lies from 93 to 174 and
        ' latitude from -61 to -8, inclusive. For example, latitude -33.9 with longitude 151.2
        ' passes, while latitude 1.0 fails because it is greater than -8. Or does not
        ' short-circuit, so all four comparisons are evaluated.
        If Output_datum = ITRF2GDA.Datum.GDA2020 Or Output_datum = ITRF2GDA.Datum.GDA94 Then
            If Input_data(0).Longitude < 93 Or Input_data(0).Longitude > 174 Or Input_data(0).Latitude > -8 Or Input_data(0).Latitude < -61 Then
                MessageBox.Show("Coordinates are outside the range of the " & Output_datum.ToString & " datum area")
                Exit Sub
            End If
        End If

        ' Process returns "same" when the two datums match, "" on success with Output_data filled,
        ' and any other text as an error message.
        Dim msg As String = Process(Input_data, Input_datum, Output_data, Output_datum)

        ' For a same-datum request Output_data holds only a default element, so the input values
        ' are echoed as the output.
        If msg = "same" Then
            ' "#0.00000000" gives eight decimal places and keeps a leading zero below 1, so 0.5
            ' shows as "0.50000000". Elevation gets three places.
            Tblatout.Text = Format(Input_data(0).Latitude, "#0.00000000")
            Tblonout.Text = Format(Input_data(0).Longitude, "#0.00000000")
            Tbelevout.Text = Format(Input_data(0).EllipsHT, "#0.000")
            ' Recomputed from the unchanged input, so these boxes repeat the input Cartesian
            ' values.
            ITRF2GDA.LLtoXYZ(Input_data(0).Latitude, Input_data(0).Longitude, Input_data(0).EllipsHT, X, Y, Z)
            Tbxout.Text = X.ToString
            Tbyout.Text = Y.ToString
            Tbzout.Text = Z.ToString
        Else
            If msg = "" Then
                Tblatout.Text = Format(Output_data(0).Latitude, "#0.00000000")
                Tblonout.Text = Format(Output_data(0).Longitude, "#0.00000000")
                Tbelevout.Text = Format(Output_data(0).EllipsHT, "#0.000")
                ' The same Cartesian conversion as for the input, applied to the converted point.
                ITRF2GDA.LLtoXYZ(Output_data(0).Latitude, Output_data(0).Longitude, Output_data(0).EllipsHT, X, Y, Z)
                Tbxout.Text = X.ToString
                Tbyout.Text = Y.ToString
                Tbzout.Text = Z.ToString
            Else
                ' Any other text is the error message from Process. Exit Sub skips
                ' Calc_Output_stuff, whose CDbl calls need the output boxes filled on the success
                ' paths above.
                MessageBox.Show(msg)
                Exit Sub
            End If
        End If
        ' Runs only after the decimal output boxes are set, since every other output field is
        ' derived from their text.
        Calc_Output_stuff()
    End Sub

    ''' <summary>
    ''' Computes UTM for the decimal input position. The zone is the 6-degree band from longitude.
    ''' For 151.2: (151.2 + 180) / 6 = 55.2, floored to 55, plus 1 gives zone 56. A blank longitude
    ''' reads as 0 through Val, giving zone 31. The zone is computed before the call and passed in
    ''' with latitude and longitude; Northing and Easting come back through the arguments.
    ''' </summary>
    Private Sub DoUTM()
        Dim zone As Double
        Dim Easting As Double
        Dim Northing As Double

        zone = Math.Floor((Val(Tblon.Text) + 180.0) / 6.0) + 1
        ITRF2GDA.ConvertLatLongtoUTM(Val(Tblat.Text), Val(Tblon.Text), Northing, Easting, zone)

        ' Easting and northing are shown with three decimals. The zone box shows the zone variable
        ' as it stands after the call.
        Tbeast.Text = Format(Easting, "#0.000")
        Tbnorth.Text = Format(Northing, "#0.000")
        Tbzone.Text = zone.ToString
    End Sub

    ''' <summary>
    ''' Fills the remaining output fields from the decimal output boxes: the DMS split, UTM easting,
    ''' northing and zone, and, if the geoid controls are shown, the AHD lookup. CDbl throws on
    ''' empty or non-numeric text and there is no Catch here. It must therefore run only after
    ''' BntTransform has written both output boxes.
    ''' </summary>
    Private Sub Calc_Output_stuff()
        Dim Easting As Double
        Dim Northing As Double
        Dim zone As Double

        ' DDtoDMS output is split on spaces into degrees, minutes and seconds, the same three-part
        ' form the input DMS handlers use. Indexing throws if fewer than three parts come back.
        Dim latstrings = ITRF2GDA.DDtoDMS(CDbl(Tblatout.Text)).Split(" ")
        Dim lonstrings = ITRF2GDA.DDtoDMS(CDbl(Tblonout.Text)).Split(" ")
        Tblatout1.Text = latstrings(0)
        Tblatout2.Text = latstrings(1)
        Tblatout3.Text = latstrings(2)
        Tblonout1.Text = lonstrings(0)
        Tblonout2.Text = lonstrings(1)
        Tblonout3.Text = lonstrings(2)

        ''Calc UTM & Zone
        zone = Math.Floor((CDbl(Tblonout.Text) + 180.0) / 6.0) + 1
        ' Same zone formula as DoUTM, applied to the converted longitude. For example, 115.86
        ' gives floor(295.86 / 6) + 1 = 49 + 1 = 50.
        ITRF2GDA.ConvertLatLongtoUTM(CDbl(Tblatout.Text), CDbl(Tblonout.Text), Northing, Easting, zone)

        Tbeastout.Text = Format(Easting, "#0.000")
        Tbnorthout.Text = Format(Northing, "#0.000")
        Tbzoneout.Text = zone.ToString

        ' The map button is shown here too, though its link is built from the input boxes, not
        ' from this output.
        BtnGM.Visible = True

        ' Visibility doubles as the switch for geoid work. CbOutput_SelectedIndexChanged shows
        ' these controls only for GDA94 and GDA2020 outputs, and FrmMain_Load hides them when the
        ' geoid host does not answer a ping.
        If CboxGeoid.Visible = True Then
            Get_AHD()
        End If
    End Sub
    ''' <summary>
    ''' Empties every output box, including AHD, separation and Cartesian values, so results for a
    ''' previous output datum are not left beside a new choice. CbOutput_SelectedIndexChanged calls
    ''' it before adjusting the geoid controls.
    ''' </summary>
    Private Sub Clear_Output_Fields()
        Tblatout1.Text = ""
        Tblatout2.Text = ""
        Tblatout3.Text = ""
        Tblonout1.Text = ""
        Tblonout2.Text = ""
        Tblonout3.Text = ""
        Tblatout.Text = ""
        Tblonout.Text = ""
        Tbelevout.Text = ""
        Tbeastout.Text = ""
        Tbnorthout.Text = ""
        Tbzoneout.Text = ""
        TbAhd.Text = ""
        TbN.Text = ""
        Tbxout.Text = ""
        Tbyout.Text = ""
        Tbzout.Text = ""
    End Sub

    ''' <summary>
    ''' Looks up the AHD height for the output position by scripting the geoid page chosen in
    ''' CboxGeoid in a headless Chrome session through Selenium. It then derives TbN as ellipsoidal
    ''' height minus AHD. It returns False without touching the boxes when the host does not answer
    ''' a ping, False with both boxes cleared on any error, and True on success. All of this blocks
    ''' the UI thread while pages load and the waits run.
    ''' </summary>
    Private Function Get_AHD() As Boolean
        ' A failed ping returns before the status label is set, so no message appears in that
        ' case.
        If Not HaveInternetConnection() Then Return False

        Try
            Label29.Text = "Retrieving Geoidal Elevation, Please Wait..."
            ' The chromedriver setup is best-effort: a failure only changes the status text, and
            ' the browser session below is still attempted.
            Try
                Dim driverManager As New WebDriverManager.DriverManager
                driverManager.SetUpDriver(New WebDriverManager.DriverConfigs.Impl.ChromeConfig(), "MatchingBrowser", WebDriverManager.Helpers.Architecture.Auto)
            Catch ex As Exception
                Label29.Text = "Unable to Verify Chromedriver"
            End Try
            ' Lets the form repaint so the status text appears before the blocking browser work
            ' starts.
            Application.DoEvents()
            ' Using disposes the driver service when the block exits, including when an exception
            ' jumps to the outer Catch.
            Using Chromesrv As OpenQA.Selenium.Chrome.ChromeDriverService = OpenQA.Selenium.Chrome.ChromeDriverService.CreateDefaultService()
                ' Keeps a console window from appearing for the chromedriver process.
                Chromesrv.HideCommandPromptWindow = True
                Dim Chromeopt As OpenQA.Selenium.Chrome.ChromeOptions = New OpenQA.Selenium.Chrome.ChromeOptions
                ' Headless, so no browser window is shown to the user.
                Chromeopt.AddArgument("--headless")
                Chromeopt.AddArgument("--diusable-gpu")
                Dim driver = New OpenQA.Selenium.Chrome.ChromeDriver(Chromesrv, Chromeopt)
                ' Tag holds the page address stored by CboxGeoid_SelectedIndexChanged. An unset
                ' Tag makes the Uri constructor throw, which the outer Catch reports as a geoid
                ' error.
                driver.Navigate.GoToUrl(New Uri(CStr(CboxGeoid.Tag)))
                ' One 8-second wait object serves both waits. If a condition is not met in time it
                ' throws WebDriverTimeoutException, which lands in the outer Catch.
                Dim wait As New OpenQA.Selenium.Support.UI.WebDriverWait(driver, TimeSpan.FromSeconds(8))
                ' The fields are filled only once the latitude input exists and is both enabled
                ' and displayed. Until then FindElement throws NoSuchElementException, which
                ' WebDriverWait ignores by default and simply polls again.
                wait.Until(Function(webDriver) webDriver.FindElement(OpenQA.Selenium.By.Id("latitude")).Enabled And
            webDriver.FindElement(OpenQA.Selenium.By.Id("latitude")).Displayed)
                ' Latitude is sent as its absolute value, so -33.9 is typed as "33.9". Longitude
                ' and ellipsoidal height are typed exactly as the output boxes show them.
                driver.FindElement(OpenQA.Selenium.By.XPath("//*[@id='latitude']")).SendKeys(Math.Abs(CDbl(Tblatout.Text)).ToString)
                driver.FindElement(OpenQA.Selenium.By.XPath("//*[@id='longitude']")).SendKeys(Tblonout.Text)
                driver.FindElement(OpenQA.Selenium.By.XPath("//*[@id='height']")).SendKeys(Tbelevout.Text)
                ' Submit on the button element submits the form that contains it.
                driver.FindElement(OpenQA.Selenium.By.XPath("//*[@id='submitButton']")).Submit()
                ' Completion is detected by the word "Results" appearing in the page body text.
                wait.Until(Function(webDriver) webDriver.FindElement(OpenQA.Selenium.By.TagName("body")).Text.Contains("Results"))
                ' The value is read from the first cell of the results table by an absolute path.
                ' If the page layout differs, FindElement throws and the outer Catch clears both
                ' boxes.
                Dim elem As OpenQA.Selenium.IWebElement = driver.FindElement(OpenQA.Selenium.By.XPath("/html/body/ga-app-root/div/div/ga-avws/div/div/div[2]/table/tbody/tr/td[1]"))
                ' The cell text has " meters" removed and is read with Val, so "27.512 meters"
                ' becomes 27.512 and is shown as "27.512".
                TbAhd.Text = Format(Val(elem.Text.Replace(" meters", "")), "#0.000")
                ' Separation is ellipsoidal height minus AHD. With Tbelevout at 50.000 and AHD at
                ' 27.512, TbN shows 22.488. It reads TbAhd after formatting, so the subtraction
                ' uses the three-decimal AHD.
                TbN.Text = Format(CDbl(Tbelevout.Text) - CDbl(TbAhd.Text), "#0.000")
                ' Close shuts the browser window and Quit ends the browser and driver session.
                driver.Close()
                driver.Quit()
            End Using
            Label29.Text = ""
            Return True
        Catch ex As Exception
            ' Every failure, from browser startup to reading the result, ends here. Both boxes are
            ' cleared so no partial or stale height remains beside the new output.
            Label29.Text = "Error getting AusGeoid value, possibly outside the coverage area."
            TbAhd.Text = ""
            TbN.Text = ""
            Return False
        End Try
    End Function

    Private Sub BntAbout_Click(sender As Object, e As EventArgs) Handles BntAbout.Click
        ' Shown modally, so the main form waits until it closes.
        FrmAbout.ShowDialog()
    End Sub

    Private Sub BntClose_Click(sender As Object, e As EventArgs) Handles BntClose.Click
        Me.Close()
    End Sub

    Private Sub BntConvert_Click(sender As Object, e As EventArgs) Handles BntConvert.Click
        ' File conversion runs in its own modal form.
        FrmConvertFile.ShowDialog()
    End Sub

    Private Sub BtnCart_Click(sender As Object, e As EventArgs) Handles BtnCart.Click
        ' Shown modelessly, so both forms stay usable at once.
        FrmCart.Show()
    End Sub

    ''' <summary>
    ''' Restores the last input datum and geoid saved by BntTransform, with defaults of GDA94 and
    ''' AusGeoid2020 on first run. It shows an optional logo.png from the executable's folder. It
    ''' hides all geoid controls when the geoid host cannot be pinged.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' GetSetting and SaveSetting store per-user values under the application name "2GDA" and
        ' section "Settings". The last argument is the default when no value exists yet.
        Cbdatum.Text = GetSetting("2GDA", "Settings", "From_Datum", "GDA94")
        CboxGeoid.Text = GetSetting("2GDA", "Settings", "Geoid", "AusGeoid2020")
        ToolTip1.SetToolTip(Label4, "Ellipsoidal Elevation")
        ToolTip1.SetToolTip(Label24, "Ellipsoidal Elevation")
        ' Without the file, the picture box keeps whatever image it already had.
        If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), "logo.png")) = True Then
            PbLogo.Image = Image.FromFile(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), "logo.png"))
        End If
        ' Hiding CboxGeoid also switches off Get_AHD, because Calc_Output_stuff calls it only
        ' while CboxGeoid is visible. Choosing a GDA output datum later makes these controls
        ' visible again.
        If HaveInternetConnection() = False Then
            Label28.Visible = False
            Label30.Visible = False
            Label31.Visible = False
            LblGeoid.Visible = False
            TbAhd.Visible = False
            TbN.Visible = False
            CboxGeoid.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Treats a successful ping of the geoid service host as proof of connectivity. Any exception,
    ''' such as a host name that cannot be resolved, returns False, and a network that blocks ping
    ''' reads as offline. It runs at load and before each geoid lookup, so each call can wait for a
    ''' ping timeout.
    ''' </summary>
    Public Function HaveInternetConnection() As Boolean
        Try
            Return My.Computer.Network.Ping("geodesyapps.ga.gov.au")
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Converts typed UTM back to latitude and longitude when an easting, northing or zone box is
    ''' left or a hemisphere radio is clicked. The radio supplies the hemisphere that the zone and
    ''' northing alone do not give. A blank zone stops the conversion; a blank easting or northing
    ''' reads as 0 through Val.
    ''' </summary>
    Private Sub TbUTM_Leave(sender As Object, e As EventArgs) Handles Tbeast.Leave, Tbnorth.Leave, Tbzone.Leave, Tbzone.Leave, RbSouthern.Click, RbNorthern.Click
        Dim lat As Double
        Dim lon As Double
        Dim Southern As Boolean = RbSouthern.Checked
        If Tbzone.Text = "" Then Exit Sub
        ITRF2GDA.ConvertUTMToLatLong(Val(Tbeast.Text), Val(Tbnorth.Text), Val(Tbzone.Text), Southern, lat, lon)
        ' The result is written with eight decimals, then the decimal leave handlers refill the
        ' DMS boxes. Tblat_Leave also resets the hemisphere radio from the sign of the computed
        ' latitude. Tblon_Leave reruns DoUTM, which rewrites the easting, northing and zone boxes
        ' from the new position.
        Tblat.Text = Format(lat, "#0.00000000")
        Tblon.Text = Format(lon, "#0.00000000")
        Tblat_Leave(sender, e)
        Tblon_Leave(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps the label in step with the chosen geoid model and stores that model's page address in
    ''' Tag for Get_AHD. An unlisted text hides the label and leaves Tag unchanged. AHD and
    ''' separation are cleared because they belong to the previous model.
    ''' </summary>
    Private Sub CboxGeoid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboxGeoid.SelectedIndexChanged
        LblGeoid.Text = CboxGeoid.Text
        Select Case CboxGeoid.Text
            Case "AusGeoid98"
                LblGeoid.Visible = True
                CboxGeoid.Tag = "https://geodesyapps.ga.gov.au/ausgeoid98"
            Case "AusGeoid09"
                LblGeoid.Visible = True
                CboxGeoid.Tag = "https://geodesyapps.ga.gov.au/ausgeoid09"
            Case "AusGeoid2020"
                LblGeoid.Visible = True
                CboxGeoid.Tag = "https://geodesyapps.ga.gov.au/ausgeoid2020"
            Case Else
                LblGeoid.Visible = False
        End Select
        TbAhd.Text = ""
        TbN.Text = ""
    End Sub

    ''' <summary>
    ''' Clears old output, then shows the geoid controls with a default model for GDA94 (AusGeoid09)
    ''' and GDA2020 (AusGeoid2020) outputs. For every other output the controls are hidden, which
    ''' also stops Calc_Output_stuff from calling Get_AHD. When the assigned text matches a list
    ''' item, the selection changes and CboxGeoid_SelectedIndexChanged sets the matching page
    ''' address.
    ''' </summary>
    Private Sub CbOutput_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbOutput.SelectedIndexChanged
        Clear_Output_Fields()
        If CbOutput.Text = "GDA94" Then
            CboxGeoid.Text = "AusGeoid09"
            CboxGeoid.Visible = True
            Label31.Visible = True
            Label28.Visible = True
            LblGeoid.Visible = True
            TbAhd.Visible = True
            TbN.Visible = True
            Label30.Visible = True
        ElseIf CbOutput.Text = "GDA2020" Then
            CboxGeoid.Text = "AusGeoid2020"
            CboxGeoid.Visible = True
            Label31.Visible = True
            Label28.Visible = True
            LblGeoid.Visible = True
            TbAhd.Visible = True
            TbN.Visible = True
            Label30.Visible = True
        Else
            CboxGeoid.Visible = False
            Label31.Visible = False
            Label28.Visible = False
            LblGeoid.Visible = False
            TbAhd.Visible = False
            TbN.Visible = False
            Label30.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Converts each point of Input_Data from Input_Datum to Output_Datum. The outer Select on the
    ''' input datum and the inner Select on the output datum pick a fixed chain of
    ''' ITRF2GDA.Convert_Point calls. Intermediate calls pass False. The final call passes True,
    ''' except in chains ending at GDA94 or GDA2020, which pass False throughout. The result is ""
    ''' on success, "same" for identical datums, or the exception text after "Error converting point
    ''' ".
    ''' </summary>
    Public Function Process(Input_Data() As Positional_Data, Input_Datum As Datum, ByRef Output_Data() As Positional_Data, Output_Datum As Datum) As String
        ' Assigning the function name sets the default result, so a case that finishes without a
        ' Return reports success.
        Process = ""
        Try
            ' temp_data holds each point's intermediate result. ReDim Preserve keeps earlier
            ' entries as the array grows with the loop index.
            Dim temp_data(0) As Positional_Data
            ' Output_Data is reset to one default element, and the loops grow it to
            ' Input_Data.Length elements: three input points fill indices 0 to 2. With an empty
            ' input array no loop runs and the single default element remains, as it does for the
            ' "same" returns.
            ReDim Output_Data(0)

            ' ITRF1996 input: the first call names ITRF1996 and its result alone is the GDA94
            ' answer. The AGD and other ITRF targets pass that result to one more call named after
            ' the target, with True.
            Select Case Input_Datum
                Case Datum.ITRF1996
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            ' Nothing is converted; the caller echoes the input for this result.
                            Return "same"
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        ' The ITRF2014 target takes three steps: the input-datum call, then a
                        ' GDA94-named call, then the ITRF2014 call with True. Every older ITRF
                        ' input below uses the same three-step pattern.
                        Case Datum.ITRF2014
                            Dim temp_data2(0) As Positional_Data
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve temp_data2(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data2(i), True)
                            Next
                        ' One call suffices, so temp_data is not used in this case.
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                            Next
                        ' For GDA2020 the result of the first call goes through a GDA94-named
                        ' call, both with False.
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                            Next
                    End Select
                ' ITRF1997 input follows the ITRF1996 pattern, with ITRF1997 named in the first
                ' call.
                Case Datum.ITRF1997
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            Return "same"
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        Case Datum.ITRF2014
                            Dim temp_data2(0) As Positional_Data
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve temp_data2(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data2(i), True)
                            Next
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                            Next
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                            Next
                    End Select
                ' ITRF2000 input, same pattern with ITRF2000 first.
                Case Datum.ITRF2000
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            Return "same"
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        Case Datum.ITRF2014
                            Dim temp_data2(0) As Positional_Data
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve temp_data2(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data2(i), True)
                            Next
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                            Next
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                            Next

                    End Select
                ' ITRF2005 input, same pattern with ITRF2005 first.
                Case Datum.ITRF2005
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            Return "same"
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        Case Datum.ITRF2014
                            Dim temp_data2(0) As Positional_Data
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve temp_data2(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data2(i), True)
                            Next
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                            Next
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                            Next
                    End Select

                ' ITRF2008 input, same pattern with ITRF2008 first.
                Case Datum.ITRF2008
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            Return "same"
                        Case Datum.ITRF2014
                            Dim temp_data2(0) As Positional_Data
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve temp_data2(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data2(i), True)
                            Next
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                            Next
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                            Next
                    End Select

                ' ITRF2014 input reaches a common result through two False calls: an
                ' ITRF2014-named call, then a GDA2020-named call. That pair's result is the GDA94
                ' answer, and every target other than GDA94 and GDA2020 adds one call with True.
                ' temp_data2 is declared at branch level so every inner case shares it.
                Case Datum.ITRF2014
                    Dim temp_data2(0) As Positional_Data
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data2(i)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data2(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data2(i)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data2(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data2(i)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data2(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data2(i)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data2(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data2(i)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data2(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data2(i)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data2(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data2(i)
                                temp_data2(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data2(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        Case Datum.ITRF2014
                            Return "same"
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve temp_data(i)
                                ReDim Preserve Output_Data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, temp_data(i), False)
                            Next
                        ' The GDA2020 answer is the single ITRF2014-named call, the same first
                        ' step used by the other cases of this branch.
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), False)
                            Next
                    End Select
                ' GDA94 input needs no leading call: each target is one call named after it, with
                ' True, except for two cases. ITRF2014 first goes through a GDA94-named False
                ' call. GDA2020 is that GDA94-named False call alone.
                Case Datum.GDA94
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, Input_Data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, Input_Data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, Input_Data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, Input_Data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, Input_Data(i), True)
                            Next
                        ' This matches the second and third steps of the ITRF-input chains that
                        ' end at ITRF2014.
                        Case Datum.ITRF2014
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data(i), True)
                            Next
                        Case Datum.GDA94
                            Return "same"
                        ' The same GDA94-named False call that the ITRF-input chains use as their
                        ' last step to reach GDA2020.
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, Input_Data(i), False)
                            Next
                    End Select
                ' GDA2020 input: a GDA2020-named False call gives the GDA94 answer and feeds the
                ' AGD and older ITRF targets. ITRF2014 is instead one ITRF2014-named call with
                ' True made directly on the input.
                Case Datum.GDA2020
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        Case Datum.ITRF2014
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, Input_Data(i), True)
                            Next
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA2020, Input_Data(i), False)
                            Next
                        Case Datum.GDA2020
                            Return "same"
                    End Select
                ' AGD66 input: an AGD66-named False call gives the GDA94 answer. Other targets add
                ' calls as in the ITRF inputs.
                Case Datum.AGD66
                    Select Case Output_Datum
                        Case Datum.AGD66
                            Return "same"
                        Case Datum.AGD84
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, temp_data(i), True)
                            Next
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        ' temp_data(i) is reused for both intermediate steps. Each call receives
                        ' the previous step's value before that value is replaced.
                        Case Datum.ITRF2014
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data(i), True)
                            Next
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                            Next
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                            Next
                    End Select
                ' AGD84 input mirrors AGD66, with AGD84 named in the first call.
                Case Datum.AGD84
                    Select Case Output_Datum
                        Case Datum.AGD66
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD66, temp_data(i), True)
                            Next
                        Case Datum.AGD84
                            Return "same"
                        Case Datum.ITRF1996
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1996, temp_data(i), True)
                            Next
                        Case Datum.ITRF1997
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF1997, temp_data(i), True)
                            Next
                        Case Datum.ITRF2000
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2000, temp_data(i), True)
                            Next
                        Case Datum.ITRF2005
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2005, temp_data(i), True)
                            Next
                        Case Datum.ITRF2008
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2008, temp_data(i), True)
                            Next
                        Case Datum.ITRF2014
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.ITRF2014, temp_data(i), True)
                            Next
                        Case Datum.GDA94
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                            Next
                        Case Datum.GDA2020
                            For i = 0 To Input_Data.Length - 1
                                ReDim Preserve Output_Data(i)
                                ReDim Preserve temp_data(i)
                                temp_data(i) = ITRF2GDA.Convert_Point(Datum.AGD84, Input_Data(i), False)
                                Output_Data(i) = ITRF2GDA.Convert_Point(Datum.GDA94, temp_data(i), False)
                            Next
                    End Select
            End Select

        Catch ex As Exception
            ' An exception in any step ends the whole batch. BntTransform shows this text and does
            ' not read Output_Data.
            Return "Error converting point " & ex.Message
        End Try
    End Function

    Private Sub BtnGM_MouseLeave(sender As Object, e As EventArgs) Handles BtnGM.MouseLeave
        ' Hides the link preview shown while hovering.
        lblGMURL.Visible = False
    End Sub

    ''' <summary>
    ''' Previews the map link built from the decimal input boxes as they currently read, not from
    ''' the converted output.
    ''' </summary>
    Private Sub BtnGM_MouseHover(sender As Object, e As EventArgs) Handles BtnGM.MouseHover
        Dim lblText As String = "https://www.google.com/maps/place/"
        lblGMURL.Visible = True
        lblGMURL.Text = lblText & Tblat.Text & "," & Tblon.Text
    End Sub

    ''' <summary>
    ''' A left click opens the link with the system's default handler. Any other button copies it to
    ''' the clipboard and shows a confirmation in the preview label. Diagnostics.Process is
    ''' qualified because inside this class the name Process refers to the conversion function.
    ''' </summary>
    Private Sub BtnGM_MouseDown(sender As Object, e As MouseEventArgs) Handles BtnGM.MouseDown
        Dim lblText As String = "https://www.google.com/maps/place/"
        If e.Button = MouseButtons.Left Then
            Diagnostics.Process.Start(lblText & Tblat.Text & "," & Tblon.Text)
        Else
            Clipboard.SetText(lblText & Tblat.Text & "," & Tblon.Text)
            lblGMURL.Text = "Copied to clipboard"
        End If
    End Sub
End Class
