Imports System.Drawing.Printing

''' <summary>
''' Tests render one laid-out page through save, print and preview, and compare pixels or paper
''' sizes with the template.
''' </summary>
Public Class PageTests
    Inherits AlbumTest

    ''' <summary>
    ''' An A4 page at scale 4 (2 pixels a millimetre) with a masked frame holding a green photo, a
    ''' left-aligned red caption and a right-aligned navy one, on a blue tiled background.
    ''' </summary>
    Private Shared Function Page() As Album
        ' Mask 2 and one blue background must exist before the layout and the tile double-click
        ' use them.
        WriteImage(Path.Combine(TempDir, "109masks", "2.png"), 80, 80, Color.White, True)
        WriteImage(Path.Combine(TempDir, "109backgrounds", "blue.png"), 64, 64, Color.Blue)
        Dim album = LaidOut("page=2,4,3", "image=10,10,90,60,2", "textbox=10,80,190,15,Arial,8,0,0,40,15", "textbox=10,100,190,15,Arial,8,0,1,40,3")
        ' blue.png is the only background tile, so double-clicking it puts blue tiles on the page.
        Raise(album.bkgPanel.Controls(0), "OnDoubleClick")
        Drop(album.Panel1, ImagePath("green.png", 300, 200, Color.Lime))
        album.TextBox1.Text = "Hello"
        album.TextBox2.Text = "World"
        Return album
    End Function

    ''' <summary>Where the colour stands in a box of the page: its leftmost and rightmost x, or -1.</summary>
    Private Shared Function Span(page As Bitmap, box As RectangleF, colour As Color) As Integer()
        ' Scans each column left to right and every second row. The first matching pixel records
        ' that x and ends the column, so xs holds each column where the colour appears.
        Dim xs As New List(Of Integer)
        For x = CInt(box.Left) To CInt(box.Right) - 1
            For y = CInt(box.Top) To CInt(box.Bottom) - 1 Step 2
                Dim p = page.GetPixel(x, y)
                ' A pixel matches when its summed channel differences stay under 60, which
                ' tolerates near colours. For example, (240,10,10) against red sums to
                ' 15+10+10=35.
                If Math.Abs(CInt(p.R) - colour.R) + Math.Abs(CInt(p.G) - colour.G) + Math.Abs(CInt(p.B) - colour.B) < 60 Then xs.Add(x) : Exit For
            Next
        Next
        ' No match gives {-1,-1}, which callers compare with -1.
        Return If(xs.Count = 0, {-1, -1}, {xs.Min(), xs.Max()})
    End Function

    ''' <summary>Checks a page image whose scale is pixels a screen pixel of the page.</summary>
    Private Shared Sub AssertPage(page As Bitmap, scale As Double)
        ' Coordinates are screen pixels of the 420×594 page, scaled into the image; at scale 2,
        ' (110,80) is read at (220,160).
        Dim at = Function(x As Double, y As Double) page.GetPixel(CInt(x * scale), CInt(y * scale)).ToArgb()
        ' (110,80) is mid-frame in the 20..200 by 20..140 frame, so it shows the photo. (24,24)
        ' lies inside the frame near its corner yet must show background, so the mask hides the
        ' photo there. (300,500) is open page.
        Assert.Equal(Color.Lime.ToArgb(), at(110, 80))
        Assert.Equal(Color.Blue.ToArgb(), at(24, 24))
        Assert.Equal(Color.Blue.ToArgb(), at(300, 500))
        ' Each caption box starts at x=20, is 380 wide and 30 high, which is the textboxes' 190×15
        ' mm doubled.
        Dim caption = Function(top As Integer, colour As Color) Span(page, New RectangleF(CSng(20 * scale), CSng(top * scale), CSng(380 * scale), CSng(30 * scale)), colour)
        Dim red = caption(160, Color.Red), navy = caption(200, Color.Navy)
        ' The left-aligned red caption must start within 40 pixels of the box's left edge and end
        ' before its middle. The right-aligned navy caption must start past the middle and end in
        ' the last 60 pixels.
        Assert.InRange(red(0), CInt(20 * scale), CInt(60 * scale))
        Assert.InRange(red(1), CInt(20 * scale), CInt(200 * scale))
        Assert.InRange(navy(0), CInt(210 * scale), CInt(400 * scale))
        Assert.InRange(navy(1), CInt(340 * scale), CInt(400 * scale))
    End Sub

    <Fact>
    Public Sub SaveAsWritesThePageAtItsScale()
        Dim album = Page()
        ' Saving ends with a message box, which is closed so the test can go on.
        Assert.Equal("MessageBoxForm", Answer(Sub() Raise(album.bSaveAs, "OnClick"), Sub(box) box.Close()))
        Dim saved = Directory.GetFiles(CapturesDir, "*.png").Single()
        Using png As New Bitmap(saved)
            ' 840×1188 is the 420×594 page at twice its screen size, hence scale 2 for AssertPage.
            Assert.Equal(New Size(840, 1188), png.Size)
            AssertPage(png, 2)
        End Using
    End Sub

    <Fact>
    Public Sub PrintedPageShowsWhatTheScreenShows()
        Dim album = Page()
        ' The preview controller renders pages to images in memory, so nothing goes to a printer.
        Dim preview As New PreviewPrintController
        album.PrintDocument1.PrintController = preview
        album.PrintDocument1.Print()
        Using printed As New Bitmap(preview.GetPreviewPageInfo()(0).Image)
            ' Page units are hundredths of an inch: the page is 827 wide, 100 / 25.4 / 2 a pixel.
            AssertPage(printed, printed.Width / 827 * 100 / 25.4 / 2)
        End Using
        ' A page that cannot be drawn, here for a mask gone since the layout, is not passed off as printed.
        IO.File.Delete(Path.Combine(TempDir, "109masks", "2.png"))
        ' A fresh controller keeps the failed run apart from the page captured above.
        album.PrintDocument1.PrintController = New PreviewPrintController
        Assert.Equal("MessageBoxForm", Answer(Sub() album.PrintDocument1.Print(), Sub(box) box.Close()))
    End Sub

    ''' <summary>PREVIEW, as the user sees it: the preview control's picture once it has drawn.</summary>
    Private Shared Function Preview(album As Album) As Bitmap
        ' Pump(1500) gives the preview control time to render before its picture is copied. The
        ' window is then closed so the click handler returns.
        Dim shown As Bitmap = Nothing
        Assert.Equal("PreviewWindow", Answer(Sub() Raise(album.bPrintP, "OnClick"), Sub(window)
                                                                                          Pump(1500)
                                                                                          Dim control = CType(window, PreviewWindow).PrintPreviewControl1
                                                                                          shown = New Bitmap(control.Width, control.Height)
                                                                                          control.DrawToBitmap(shown, control.ClientRectangle)
                                                                                          window.Close()
                                                                                      End Sub))
        Return shown
    End Function

    <Fact>
    Public Sub PreviewRendersTheTemplatePaper()
        Dim album = Page()
        Dim pages As New List(Of Rectangle)
        ' The handler records each page's bounds in hundredths of an inch; 826×1169 is A4, the
        ' template's paper.
        AddHandler album.PrintDocument1.PrintPage, Sub(sender, e) pages.Add(e.PageBounds)
        Preview(album)
        Assert.Equal(New Size(826, 1169), pages.First().Size)
    End Sub

    <Fact>
    Public Sub PreviewThenPrintLeavesAPdfAndTheNextPreviewShowsTheChange()
        Dim album = Page()
        Dim first = Preview(album)
        ' The first preview must show the green photo somewhere.
        Assert.NotEqual(-1, Span(first, New RectangleF(0, 0, first.Width, first.Height), Color.Lime)(0))
        ' The home folder is the sixth field of the current user's passwd entry, and the printed
        ' PDF is looked for in its PDF subfolder.
        Dim home = IO.File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5)
        Dim folder = Path.Combine(home, "PDF")
        ' One second of slack lets a PDF stamped in the same second as the click still count as
        ' new.
        Dim started = Date.Now.AddSeconds(-1)
        ' Printing opens a print dialog, whose default button is pressed.
        Assert.Equal("DialogForm", Answer(Sub() Raise(album.bPrint, "OnClick"), Sub(dialog) dialog.AcceptButton.PerformClick()))
        Dim pdf As String = Nothing
        ' Polls every half second for up to a minute for a PDF newer than started.
        For i = 1 To 120
            If Directory.Exists(folder) Then pdf = Directory.GetFiles(folder, "*.pdf").FirstOrDefault(Function(f) IO.File.GetLastWriteTime(f) > started)
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(pdf)
        ' Waits another second so the file is complete before it is read.
        Threading.Thread.Sleep(1000)
        ' A4 in PostScript points is about 595×842, and the MediaBox must match this whatever its
        ' decimals.
        Assert.Matches("/MediaBox \[0 0 59[45]\.?\d* 84[12]\.?\d*\]", IO.File.ReadAllText(pdf))
        ' The page's pictures are on it; Mono's PostScript output drops text drawn in a layout box.
        Assert.Contains("/Subtype/Image", IO.File.ReadAllText(pdf).Replace(" ", ""))
        ' A new photo in the same frame must appear in the next preview, so an earlier preview is
        ' not reused.
        Drop(album.Panel1, ImagePath("magenta.png", 300, 200, Color.Magenta))
        Dim second = Preview(album)
        Assert.NotEqual(-1, Span(second, New RectangleF(0, 0, second.Width, second.Height), Color.Magenta)(0))
    End Sub

    <Fact>
    Public Sub BackgroundTileAndModeListSetAndClearThePageBackground()
        WriteImage(Path.Combine(TempDir, "109backgrounds", "blue.png"), 64, 64, Color.Blue)
        Dim album = LaidOut("page=2,4,3", "image=10,10,90,60,0")
        Dim tile = CType(album.bkgPanel.Controls(0), PictureBox)
        Raise(tile, "OnDoubleClick")
        ' The 64×64 tile is drawn on the page at 32×32 and tiled.
        Assert.Equal(New Size(32, 32), album.printPage.BackgroundImage.Size)
        Assert.Equal(ImageLayout.Tile, album.printPage.BackgroundImageLayout)
        Assert.NotNull(tile.Image)
        ' Index 4 switches to Zoom. Index 5 clears both the page and LabelBackIma, and a later
        ' tile double-click leaves the page bare.
        album.bkgMode.SelectedIndex = 4
        Assert.Equal(ImageLayout.Zoom, album.printPage.BackgroundImageLayout)
        album.bkgMode.SelectedIndex = 5
        Assert.Null(album.printPage.BackgroundImage)
        Assert.Null(album.LabelBackIma.Image)
        Raise(tile, "OnDoubleClick")
        Assert.Null(album.printPage.BackgroundImage)
    End Sub

    <Fact>
    Public Sub BkgButtonScalesTheChosenImageAndPicksStretch()
        Dim album = LaidOut("page=2,4,3", "image=10,10,90,60,0")
        Dim chosen = ImagePath("big.png", 600, 400, Color.Blue)
        ' The chosen 600×400 image goes on the page at 304×203 with mode 3 (Strech) selected,
        ' while LabelBackIma keeps the full-size image.
        Assert.Equal("DialogForm", Answer(Sub() Raise(album.bBkg, "OnClick"), ChooseFile(chosen)))
        Assert.Equal(New Size(304, 203), album.printPage.BackgroundImage.Size)
        Assert.Equal(3, album.bkgMode.SelectedIndex)
        Assert.Equal(New Size(600, 400), album.LabelBackIma.Image.Size)
    End Sub

    <Fact>
    Public Sub SaveAsDrawsEachBackgroundMode()
        Dim album = LaidOut("page=2,4,3", "image=10,10,90,60,0")
        Dim chosen = ImagePath("red.png", 200, 100, Color.Red)
        Answer(Sub() Raise(album.bBkg, "OnClick"), ChooseFile(chosen))
        ' Selects a mode, saves, reads three pixels of the only capture, then deletes it so the
        ' next call again finds a single file.
        Dim saved = Function(mode As Integer) As String
                        album.bkgMode.SelectedIndex = mode
                        Answer(Sub() Raise(album.bSaveAs, "OnClick"), Sub(box) box.Close())
                        Dim folder = CapturesDir
                        Dim file = Directory.GetFiles(folder).Single()
                        Dim corners As String
                        Using png As New Bitmap(file)
                            ' Samples (5,5), (420,594) and (835,1180) of the 840×1188 capture. G
                            ' above 200 means white page; otherwise R above 200 means the red
                            ' image.
                            corners = String.Concat({png.GetPixel(5, 5), png.GetPixel(420, 594), png.GetPixel(835, 1180)}.Select(Function(c) If(c.G > 200, "W", If(c.R > 200, "R", "?"))))
                        End Using
                        IO.File.Delete(file)
                        Return corners
                    End Function
        ' Top-left corner, centre and bottom-right corner of the page: red or white.
        Assert.Equal({"RWW", "RRR", "WRW", "RRR", "WRW"}, {saved(0), saved(1), saved(2), saved(3), saved(4)})
    End Sub

    ''' <summary>The stand-in printer's driver lists US Letter first, A4 and A5 further down.</summary>
    <Theory>
    <InlineData("0", "850x1100", False, 432, 558)>
    <InlineData("1", "850x1100", True, 558, 432)>
    <InlineData("3", "826x1169", True, 594, 420)>
    <InlineData("4", "583x826", False, 296, 420)>
    <InlineData("6", "826x1169", False, 420, 420)>
    Public Sub EachPaperCodePicksItsPaperAndOrientation(code As String, paper As String, landscape As Boolean, width As Integer, height As Integer)
        ' Only the paper code changes, and it sets the paper size, the orientation and the screen
        ' page size together. For example, code 3 gives A4 landscape at 594×420.
        Dim album = LaidOut("page=" & code & ",4,3", "image=10,10,90,60,0")
        Dim chosen = album.PrintDocument1.DefaultPageSettings.PaperSize
        Assert.Equal(paper, chosen.Width & "x" & chosen.Height)
        Assert.Equal(landscape, album.PrintDocument1.DefaultPageSettings.Landscape)
        Assert.Equal(New Size(width, height), album.printPage.Size)
    End Sub

End Class
