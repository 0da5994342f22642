''' <summary>
''' The map link of the input point (J8) through the main window, with real pointer events from
''' xdotool. A left click goes through Mono's Process.Start, stubs/url-opener and xdg-open to a
''' $BROWSER that records what it gets; xdg-open is kept from the desktop's handlers. The test
''' host needs the stand-in in LD_PRELOAD, as the README's test command gives it.
''' </summary>
Public Class MapLinkTests
    Private Const Address As String = "https://www.google.com/maps/place/-33.875,151.2093"

    ''' <summary>Runs xdotool, then lets the window handle events until done says so.</summary>
    Private Shared Function Pointer(args As String, done As Func(Of Boolean)) As Boolean
        Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdotool", args) With {.UseShellExecute = False}).WaitForExit()
        Dim until = Now.AddSeconds(10)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return done()
    End Function

    <Fact>
    Public Sub MapButtonShowsOpensAndCopiesTheAddress()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        Dim opened = IO.Path.Combine(folder, "opened")
        Dim browser = IO.Path.Combine(folder, "browser")
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(browser, "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > " & opened & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & browser).WaitForExit()
        Try
            Ui.RunProgram(Sub(frm)
                              Ui.Type(frm.Tblat, "-33.875")
                              Ui.Type(frm.Tblon, "151.2093")
                              Ui.Leave(frm.Tbelev)
                              Dim centre = frm.BtnGM.PointToScreen(New Drawing.Point(frm.BtnGM.Width \ 2, frm.BtnGM.Height \ 2))
                              Assert.True(Pointer($"mousemove {centre.X} {centre.Y}", Function() frm.lblGMURL.Visible), "no hover")
                              Assert.Equal(Address, frm.lblGMURL.Text)
                              ' Mono draws no line of text in a label too low to hold it.
                              Assert.True(frm.lblGMURL.ClientSize.Height >= frm.lblGMURL.Font.Height, "address not drawn")
                              Dim names = {"BROWSER", "XDG_DATA_HOME", "XDG_DATA_DIRS"}
                              Dim saved = names.Select(AddressOf Environment.GetEnvironmentVariable).ToArray
                              For Each n In names
                                  Environment.SetEnvironmentVariable(n, If(n = "BROWSER", browser, folder))
                              Next
                              Try
                                  Assert.True(Pointer("click 1", Function() IO.File.Exists(opened)), "nothing opened")
                              Finally
                                  For i = 0 To names.Length - 1
                                      Environment.SetEnvironmentVariable(names(i), saved(i))
                                  Next
                              End Try
                              Assert.True(Pointer("click 3", Function() frm.lblGMURL.Text = "Copied to clipboard"))
                              Assert.Equal(Address, Clipboard.GetText)
                              Assert.True(Pointer("mousemove 0 0", Function() Not frm.lblGMURL.Visible))
                          End Sub)
            Threading.Thread.Sleep(200)
            Assert.Equal(Address, IO.File.ReadAllText(opened))
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class
