''' <summary>
''' Convert File (J10) and Cartesian to LL (J11), opened from the main window the program starts.
''' Expected values are worked by hand on the GRS80 ellipsoid from the published ITRF2008 to GDA94
''' parameters and their rates.
''' </summary>
Public Class FileAndCartesianTests
    Implements IDisposable
    ''' <summary>
    ''' Each test gets a fresh folder under the temp path with a random name, because xUnit builds a
    ''' new instance of the class for every test. The input files and the _output.csv files the form
    ''' writes beside them all go here.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)

    ''' <summary>
    ''' The folder must exist before Csv writes into it.
    ''' </summary>
    Public Sub New()
        IO.Directory.CreateDirectory(folder)
    End Sub

    ''' <summary>
    ''' Deletes the folder recursively, so the output files the conversions wrote are removed along
    ''' with the inputs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>Opens Convert File from the main window with the input datum set there.</summary>
    Private Shared Sub WithConvertFile(datum As String, check As Action(Of FrmConvertFile))
        ' The datum is chosen on the main window before Convert is clicked. The Convert File form
        ' shows that choice, as the first test checks through conv.CbDatum, and check is handed
        ' that form while it is open.
        Ui.RunProgram(Sub(frm)
                          frm.Cbdatum.SelectedItem = datum
                          Ui.WhileModal(Sub() frm.BntConvert.PerformClick(), Sub(dlg) check(dlg))
                      End Sub)
    End Sub

    ''' <summary>Picks a file with the form's open button, typing its name into the file dialog.</summary>
    Private Shared Sub Browse(conv As FrmConvertFile, path As String)
        ' Mono's dialog opens in the last folder it saw, and stops on a message if that is gone.
        conv.OpenFileDialog1.InitialDirectory = IO.Path.GetDirectoryName(path)
        Ui.WhileModal(Sub() conv.BtnFileOpen.PerformClick(),
                      Sub(dlg)
                          ' The file dialog has no public member for typing a name, so its private
                          ' name box and open button are fetched by reflection from FileDialog
                          ' instance fields with these names. If a field is absent, GetField gives
                          ' Nothing and GetValue fails.
                          Dim field = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(conv.OpenFileDialog1)
                          field("fileNameComboBox").Text = path
                          field("openSaveButton").PerformClick()
                      End Sub)
    End Sub

    ''' <summary>
    ''' Writes the lines into the test folder and returns the full path. The form writes its output
    ''' beside the input as the base name plus _output.csv.
    ''' </summary>
    Private Function Csv(name As String, ParamArray lines() As String) As String
        Dim path = IO.Path.Combine(folder, name)
        IO.File.WriteAllLines(path, lines)
        Return path
    End Function

    <Fact>
    Public Sub ConvertFileWritesTheOutputFile()
        ' P1 has no epoch column, so it takes the date from DtpDate. P2 carries its own epoch,
        ' 18/12/2002.
        Dim path = Csv("points.csv", "STATION,LATITUDE,LONGITUDE,HEIGHT,EPOCH", "", "P1,-31.95,115.86,20", "P2,-34.93,138.6,50,18/12/2002")
        WithConvertFile("ITRF2008",
                        Sub(conv)
                            ' The label text is compared exactly, spelling included.
                            Assert.Equal("ITRF2008", conv.CbDatum.Text)
                            Assert.Equal("Ouput GDA94", conv.LblOutput.Text)
                            Browse(conv, path)
                            Assert.Equal(path, conv.TbInputFile.Text)
                            conv.DtpDate.Value = #1/1/2010#
                            ' Two header lines skip both the column names and the blank line after
                            ' them.
                            conv.UdHeaderLines.Value = 2
                            conv.BtnConvert.PerformClick()
                            ' The blank second line counts as a header line and is not reported.
                            Assert.Equal({"Skipping Line1", "Conversion Completed"}, conv.LbOutput.Items.Cast(Of String))
                        End Sub)
        ' Three rows: the output header and one row for each point. The blank input line is not
        ' written.
        Dim rows = IO.File.ReadAllLines(IO.Path.Combine(folder, "points_output.csv"))
        Assert.Equal(3, rows.Length)
        Assert.Equal("STATION,LATITUDE,LONGITUDE,ELLIPSHTM,ZONE,EASTING,NORTHING,EPOCH_DATE,NEW_DATUM,ORIGINAL_DATUM", rows(0))
        ' ITRF2008 at 2010 to GDA94 moves Perth 0.91 m south-west; Adelaide's own epoch is 2002.
        Dim p1 = rows(1).Split(","c)
        Assert.Equal("P1", p1(0))
        Assert.Equal(-31.9500081736, CDbl(p1(1)), 0.00000001)
        Assert.Equal(115.859993326, CDbl(p1(2)), 0.00000001)
        Assert.Equal(20.076, CDbl(p1(3)), 0.002)
        ' Zone = Int((115.86 + 180) / 6) + 1 = Int(49.31) + 1 = 50. For P2, (138.6 + 180) / 6 =
        ' 53.1 gives 54.
        Assert.Equal("50", p1(4))
        Assert.Equal(392258.741, CDbl(p1(5)), 0.01)
        Assert.Equal(6464538.251, CDbl(p1(6)), 0.01)
        ' After the northing come the epoch as dd/MM/yyyy, the new datum and the original datum.
        Assert.Equal({"01/01/2010", "GDA94", "ITRF2008"}, p1.Skip(7))
        Dim p2 = rows(2).Split(","c)
        ' This row is worked from its own 2002 epoch, which the EPOCH_DATE column shows, rather
        ' than the 2010 date picked on the form.
        Assert.Equal(-34.9300046056, CDbl(p2(1)), 0.00000001)
        Assert.Equal(138.599997343, CDbl(p2(2)), 0.00000001)
        Assert.Equal({"54", "18/12/2002"}, {p2(4), p2(7)})
    End Sub

    <Fact>
    Public Sub ConvertFileTakesADroppedFileAndLabelsGda2020()
        ' The extension is upper case, yet the output is read below as dropped_output.csv.
        Dim path = Csv("dropped.CSV", "STATION,LATITUDE,LONGITUDE,HEIGHT", "P1,-33.875,151.2093,50")
        WithConvertFile("GDA94",
                        Sub(conv)
                            ' The file is still written with decimal points under a decimal comma.
                            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                            Assert.Equal("Ouput GDA2020", conv.LblOutput.Text)
                            ' A file drop carries an array of paths, here only one.
                            Dim data As New DataObject(DataFormats.FileDrop, {path})
                            Dim drag As New DragEventArgs(data, 0, 10, 10, DragDropEffects.All, DragDropEffects.None)
                            ' OnDragEnter and OnDragDrop are protected members of Control.
                            ' Invoking them on TbInputFile runs the form's drag handlers with this
                            ' event object and needs no real pointer drag.
                            Dim raise = Sub(name As String) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(conv.TbInputFile, {drag})
                            raise("OnDragEnter")
                            ' The event starts with Effect None, so All here shows that the
                            ' DragEnter handler accepted the file drop.
                            Assert.Equal(DragDropEffects.All, drag.Effect)
                            raise("OnDragDrop")
                            Assert.Equal(path, conv.TbInputFile.Text)
                            conv.BtnConvert.PerformClick()
                        End Sub)
        Dim row = IO.File.ReadAllLines(IO.Path.Combine(folder, "dropped_output.csv"))(1).Split(","c)
        Assert.Equal(-33.8749873169, CDbl(row(1)), 0.00000001)
        Assert.Equal({"GDA2020", "GDA94"}, row.Skip(8))
        ' Ten fields mean no value was written with a decimal comma. A comma there would split a
        ' number into more fields.
        Assert.Equal(10, row.Length)
    End Sub

    <Fact>
    Public Sub ConvertFileErrors()
        ' The file exists when it is picked and is deleted before Convert, so the form reaches its
        ' not-found message.
        Dim gone = Csv("gone.csv", "P1,-33.875,151.2093,50")
        Dim shortFile = Csv("short.csv", "P1,-33.875,151.2093,50", "P2,-33.875,151.2093")
        Dim good = Csv("good.csv", "P1,-33.875,151.2093,50")
        WithConvertFile("GDA94",
                        Sub(conv)
                            ' With no header lines, the first line is read as data.
                            conv.UdHeaderLines.Value = 0
                            Browse(conv, gone)
                            IO.File.Delete(gone)
                            Ui.WhileModal(Sub() conv.BtnConvert.PerformClick(),
                                          Sub(dlg)
                                              Assert.Equal("File not found", dlg.Text)
                                              Assert.Equal("File not found " & gone, Ui.MessageText(dlg))
                                          End Sub)

                            Browse(conv, shortFile)
                            conv.BtnConvert.PerformClick()
                            Assert.Equal({"Line 2 only have 3 fields.", "Critical Error"}, conv.LbOutput.Items.Cast(Of String))
                            Assert.Equal(2, IO.File.ReadAllLines(IO.Path.Combine(folder, "short_output.csv")).Length)

                            ' Cleared so that Items(0) below is the WGS84 message and not an entry
                            ' from the previous run.
                            conv.LbOutput.Items.Clear()
                            Browse(conv, good)
                            ' WGS84 is set as typed text. Both the message box and the first list
                            ' entry name it.
                            conv.CbDatum.Text = "WGS84"
                            Ui.WhileModal(Sub() conv.BtnConvert.PerformClick(),
                                          Sub(dlg) Assert.Contains("WGS84", Ui.MessageText(dlg)))
                            Assert.Contains("WGS84", CStr(conv.LbOutput.Items(0)))
                        End Sub)
    End Sub

    <Fact>
    Public Sub CartesianToLatLongFillsEveryBox()
        Ui.RunProgram(Sub(frm)
                          frm.BtnCart.PerformClick()
                          ' The Cart button shows the default FrmCart instance, which My.Forms
                          ' returns here. The Visible check confirms it is the window that opened.
                          Dim cart = _2GDA.My.MyProject.Forms.FrmCart
                          Assert.True(cart.Visible)
                          ' These are the X, Y and Z of -33.875, 151.2093 at 50 m on GRS80.
                          Ui.Type(cart.Tbx, "-4645751.749129")
                          Ui.Type(cart.Tby, "2553041.741397")
                          Ui.Type(cart.Tbz, "-3534971.248156")
                          cart.BntProcess.PerformClick()
                          Assert.Equal("-33.87500000", cart.Tblat.Text)
                          Assert.Equal("151.20930000", cart.Tblon.Text)
                          Assert.Equal("50.000", cart.Tbelev.Text)
                          Assert.Equal({"-33", "52", "30.00000"}, {cart.Tblat1.Text, cart.Tblat2.Text, cart.Tblat3.Text})
                          Assert.Equal({"151", "12", "33.48000"}, {cart.Tblon1.Text, cart.Tblon2.Text, cart.Tblon3.Text})
                          Assert.Equal(334380.614, CDbl(cart.Tbeast.Text), 0.01)
                          Assert.Equal(6250260.788, CDbl(cart.Tbnorth.Text), 0.01)
                          ' Int((151.2093 + 180) / 6) + 1 = Int(55.2) + 1 = 56.
                          Assert.Equal("56", cart.Tbzone.Text)
                          ' Under a decimal comma the UTM boxes are worked from the whole degrees shown.
                          Dim easting = CDbl(cart.Tbeast.Text)
                          Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                          cart.BntProcess.PerformClick()
                          ' Format uses the current culture, so the expected text has a decimal
                          ' comma while the value equals the easting read before the switch.
                          Assert.Equal(Format(easting, "#.000"), cart.Tbeast.Text)
                          ' Closing leaves the form not visible.
                          cart.BntClose.PerformClick()
                          Assert.False(cart.Visible)
                      End Sub)
    End Sub
End Class
