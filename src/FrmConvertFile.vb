Public Class FrmConvertFile
    ''' <summary>
    ''' Set only by Update_Label and written into the NEW_DATUM column of every output row, so it
    ''' always follows the current CbDatum selection.
    ''' </summary>
    Private Output_Horz_Datum As String
    Private Sub BtnFileOpen_Click(sender As Object, e As EventArgs) Handles BtnFileOpen.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TbInputFile.Text = OpenFileDialog1.FileName
        End If
    End Sub
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Expected input columns are station, latitude, longitude, ellipsoid height and an optional
    ''' date. Each data row is converted from the selected datum, given a UTM zone and coordinates,
    ''' and written as one CSV row.
    ''' </summary>
    Private Sub BtnConvert_Click(sender As Object, e As EventArgs) Handles BtnConvert.Click

        Dim sr As IO.StreamReader = Nothing
        Dim sw As IO.StreamWriter = Nothing
        ' Counts every physical line, blank ones included, so the header-line limit is compared
        ' against raw line numbers.
        Dim Line_Number As Integer = 0
        Dim Data_Line As String = ""
        Dim SplitString As String()
        Dim p1 As Positional_Data
        Dim p2 As Positional_Data
        Dim zone As Integer
        Dim Easting As Double
        Dim Northing As Double
        Try
            If Not My.Computer.FileSystem.FileExists(TbInputFile.Text) Then
                MsgBox("File not found " & TbInputFile.Text, MsgBoxStyle.Critical, "File not found")
                Exit Sub
            End If

            sr = My.Computer.FileSystem.OpenTextFileReader(TbInputFile.Text)
            ' The output path swaps the file's extension for "_output.csv" (e.g. "pts.CSV" becomes
            ' "pts_output.csv"), and False overwrites any existing file of that name.
            sw = My.Computer.FileSystem.OpenTextFileWriter(IO.Path.ChangeExtension(TbInputFile.Text, Nothing) & "_output.csv", False)
            sw.WriteLine("STATION,LATITUDE,LONGITUDE,ELLIPSHTM,ZONE,EASTING,NORTHING,EPOCH_DATE,NEW_DATUM,ORIGINAL_DATUM")

            Do Until sr.EndOfStream
                Data_Line = sr.ReadLine
                Line_Number += 1

                SplitString = Data_Line.Split(",")
                ' Blank lines are skipped without any message but have already been counted by
                ' Line_Number.
                If Data_Line = "" Then
                Else
                    If Line_Number > UdHeaderLines.Value Then
                        'Count number of seperators ","
                        If SplitString.Length < 4 Then
                            LbOutput.Items.Add("Line " & Line_Number & " only have " & SplitString.Length & " fields.")
                            LbOutput.Items.Add("Critical Error")
                            sr.Close()
                            sw.Close()
                            Exit Sub
                        End If

                        ' Val yields 0 for text with no leading number, so a malformed coordinate
                        ' becomes 0 instead of raising an error.
                        p1.Latitude = Val(SplitString(1))
                        p1.Longitude = Val(SplitString(2))
                        p1.EllipsHT = Val(SplitString(3))

                        Dim dt As DateTime
                        ' "MM" needs two month digits, so "5/03/2020" parses but "5/3/2020" does
                        ' not. A missing or unparsable date falls back to the date picker's value.
                        If SplitString.Length > 4 Then
                            If DateTime.TryParseExact(SplitString(4),
                                  "d/MM/yyyy",
                                  Globalization.CultureInfo.InvariantCulture,
                                  Globalization.DateTimeStyles.None,
                                  dt) Then
                                p1.ReadingDateTime = dt
                            Else
                                p1.ReadingDateTime = DtpDate.Value
                            End If
                        Else
                            p1.ReadingDateTime = DtpDate.Value
                        End If

                        ' Enum.Parse throws if the combo text is not a Datum name; the Catch below
                        ' then reports the error and closes both streams.
                        p2 = Convert_Point([Enum].Parse(GetType(Datum), CbDatum.Text), p1, False)
                        ' Zones are 6 degrees wide from -180. For longitude 151.2, (151.2 + 180) /
                        ' 6 = 55.2, which floors to 55, giving zone 56.
                        zone = Math.Floor((p2.Longitude + 180) / 6) + 1
                        ConvertLatLongtoUTM(p2.Latitude, p2.Longitude, Northing, Easting, zone)
                        ' A conversion error is only logged; the row is still written below with
                        ' whatever values are present.
                        If _Error_Message <> "" Then
                            LbOutput.Items.Add(_Error_Message)
                        End If

                        ' Invariant culture keeps the decimal separator a period so numbers never
                        ' add extra commas to the row. Format pads the zone to two digits, so 7
                        ' becomes "07".
                        sw.WriteLine(SplitString(0) & "," & p2.Latitude.ToString("#0.00000000", Globalization.CultureInfo.InvariantCulture) & "," & p2.Longitude.ToString("#0.00000000", Globalization.CultureInfo.InvariantCulture) & "," & p2.EllipsHT.ToString("#0.000", Globalization.CultureInfo.InvariantCulture) & "," & Format(zone, "00") & "," & Easting.ToString("#0.000", Globalization.CultureInfo.InvariantCulture) & "," & Northing.ToString("#0.000", Globalization.CultureInfo.InvariantCulture) & "," & p2.ReadingDateTime.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "," & Output_Horz_Datum & "," & CbDatum.Text)

                    Else
                        LbOutput.Items.Add("Skipping Line" & Line_Number)
                    End If
                End If
            Loop

            ' The streams are closed here only on success; the Catch closes them on the failure
            ' path.
            sr.Close()
            sw.Close()
            LbOutput.Items.Add("Conversion Completed")

        Catch ex As Exception
            MsgBox(ex.Message)
            LbOutput.Items.Add(ex.Message)
            If sr IsNot Nothing Then
                sr.Close()
            End If
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
    End Sub

    Private Sub Cbdatum_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbDatum.SelectedIndexChanged
        Update_Label()
    End Sub

    Private Sub FrmConvertFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CbDatum.Text = FrmMain.Cbdatum.Text
        Update_Label()
    End Sub

    Private Sub Update_Label()
        ' ITRF2014 or GDA94 input yields GDA2020 output, and any other datum yields GDA94. The
        ' label is edited by text replacement, so it must already contain one of the two names to
        ' change.
        If CbDatum.Text = "ITRF2014" Or CbDatum.Text = "GDA94" Then
            LblOutput.Text = LblOutput.Text.Replace("GDA94", "GDA2020")
            Output_Horz_Datum = "GDA2020"
        Else
            LblOutput.Text = LblOutput.Text.Replace("GDA2020", "GDA94")
            Output_Horz_Datum = "GDA94"
        End If
    End Sub

    '  allow incoming files to be dragged and dropped directly into the text box
    Private Sub TbInputFile_DragEnter(sender As Object, e As DragEventArgs) Handles TbInputFile.DragEnter
        ' Only file-drop data gets a drop effect; anything else leaves the effect unset, so the
        ' drop is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub
    Private Sub TbInputFile_DragDrop(sender As Object, e As DragEventArgs) Handles TbInputFile.DragDrop
        ' Handle FileDrop data.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Assign the file names to a string array, in 
            ' case the user has selected multiple files.
            Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' Only the first dropped path is used, and only if it is an existing file; a dropped
            ' folder fails File.Exists and is ignored.
            If System.IO.File.Exists(files(0)) Then
                TbInputFile.Text = files(0)
            End If
        End If
    End Sub
End Class
