''' <summary>
''' Starts the real program through Ui.RunProgram, which runs each test body on the program's own UI
''' thread once the main window is idle, then closes that window. The dialog tests nest
''' Ui.WhileModal inside that body, so the button click that opens a modal window returns only after
''' the check has run and the window is closed.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ProgramStartShowsMainWindow()
        Ui.RunProgram(Sub(frm)
                          Assert.True(frm.Visible)
                          Assert.Equal("ITRF/GDA Coordinate Converter", frm.Text)
                      End Sub)
    End Sub

    <Fact>
    Public Sub LogoBesideTheExecutableIsShown()
        ' The logo is written beside the executable before start-up, because the main window is
        ' checked for an image loaded from there.
        Dim logo = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "logo.png")
        Using bmp As New Drawing.Bitmap(4, 4)
            bmp.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Try
            Ui.RunProgram(Sub(frm) Assert.NotNull(frm.PbLogo.Image))
        Finally
            ' The file is deleted even if the check fails, so the second run below, which expects
            ' no image, sees it missing.
            IO.File.Delete(logo)
        End Try
        Ui.RunProgram(Sub(frm) Assert.Null(frm.PbLogo.Image))
    End Sub

    <Fact>
    Public Sub AboutOpensAsDialog()
        Ui.RunProgram(Sub(frm)
                          Ui.WhileModal(Sub() frm.BntAbout.PerformClick(),
                                        Sub(dlg)
                                            Assert.IsType(Of FrmAbout)(dlg)
                                            Assert.True(dlg.Modal)
                                            Assert.Equal("2GDA", CType(dlg, FrmAbout).LblTitle.Text)
                                        End Sub)
                      End Sub)
    End Sub

    <Fact>
    Public Sub ConvertFileOpensWithItsShapesDrawn()
        Ui.RunProgram(Sub(frm)
                          Ui.WhileModal(Sub() frm.BntConvert.PerformClick(),
                                        Sub(dlg)
                                            Dim conv = Assert.IsType(Of FrmConvertFile)(dlg)
                                            Dim shapes = conv.ShapeContainer1
                                            ' The bitmap matches the container's size, so the
                                            ' pixel points below are in the container's own
                                            ' coordinates.
                                            Using bmp As New Drawing.Bitmap(shapes.Width, shapes.Height)
                                                shapes.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, bmp.Width, bmp.Height))
                                                ' The rectangle's top edge and the line's start.
                                                Assert.Equal(Drawing.Color.Black.ToArgb, bmp.GetPixel(450, 30).ToArgb)
                                                Assert.Equal(Drawing.Color.Black.ToArgb, bmp.GetPixel(317, 48).ToArgb)
                                                ' This point is 20 pixels below the top edge and
                                                ' must not be black, so only the outline is drawn
                                                ' there, not a filled area.
                                                Assert.NotEqual(Drawing.Color.Black.ToArgb, bmp.GetPixel(450, 50).ToArgb)
                                            End Using
                                        End Sub)
                      End Sub)
    End Sub
End Class
