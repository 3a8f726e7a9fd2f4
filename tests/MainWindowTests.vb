Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test opens the album window afresh or lays out a template, then checks controls, registry
''' values or files. Tests run one at a time because they share the GGALLERY registry key, the temp
''' folders and the My.Forms default instances.
''' </summary>
Public Class MainWindowTests
    Inherits AlbumTest

    <Fact>
    Public Sub MainWindowOpensWithItsToolbar()
        Dim album = OpenAlbum()
        Assert.True(album.Visible)
        Assert.Equal({"PRINT", "PREVIEW", "SAVE AS", "UPDATE", "BKG"}, {album.bPrint.Text, album.bPrintP.Text, album.bSaveAs.Text, album.bUpdate.Text, album.bBkg.Text})
        ' The list's indexes are what other tests set: 3 is Strech, 4 is Zoom and 5 is No
        ' Background.
        Assert.Equal({"Normal", "Title", "Center", "Strech", "Zoom", "No Background"}, album.bkgMode.Items.Cast(Of String)())
        Assert.NotNull(album.Icon)
    End Sub

    <Fact>
    Public Sub PreviewAndTermsWindowsAndOverlaysLoadTheirResources()
        ' Both windows are disposed at the end of the block; only their icon and the terms text
        ' are checked.
        Using preview As New PreviewWindow, terms As New AboutBox1
            Assert.NotNull(preview.Icon)
            Assert.Contains("Terms", terms.TextBoxDescription.Text)
        End Using
        ' One valid template is enough to give listPanel a thumbnail for the hover check.
        WriteTemplate("a.ini", "page=2,4,3", "image=10,10,90,60,0")
        Dim thumb = OpenAlbum().listPanel.Controls(0)
        ' Hovering puts a picture on the thumbnail, and leaving sets it back to Nothing.
        Raise(thumb, "OnMouseEnter")
        Assert.NotNull(CType(thumb, PictureBox).Image)
        Raise(thumb, "OnMouseLeave")
        Assert.Null(CType(thumb, PictureBox).Image)
    End Sub

    <Fact>
    Public Sub LoadListsValidTemplatesAndAcceptedBackgrounds()
        ' Of these four files only a.ini and b.ini count. bad.ini has paper code 9, and notes.txt
        ' has valid content but is not an .ini file, which the status count of 2 confirms.
        WriteTemplate("a.ini", "page=2,4,3", "image=10,10,90,60,0")
        WriteTemplate("b.ini", "page=0,4,3", "textbox=10,80,190,15,Arial,6,1,2,40,3")
        WriteTemplate("bad.ini", "page=9,4,3", "image=10,10,90,60,0")
        WriteTemplate("notes.txt", "page=2,4,3")
        Dim names = {"one.png", "two.gif", "three.jpg", "four.bmp"}, colours = {Color.Blue, Color.Red, Color.Lime, Color.Blue}
        For i = 0 To 3
            WriteImage(Path.Combine(TempDir, "109backgrounds", names(i)), 64, 64, colours(i))
        Next
        ' Files that fail to load are skipped, however many.
        IO.File.WriteAllText(Path.Combine(TempDir, "109backgrounds", "broken.png"), "no image")
        IO.File.WriteAllText(Path.Combine(TempDir, "109backgrounds", "broken.gif"), "no image")
        Dim album = OpenAlbum()
        ' Two templates become thumbnails, and three of the background files become tiles.
        Assert.Equal(2, album.listPanel.Controls.Count)
        Assert.Equal(3, album.bkgPanel.Controls.OfType(Of PictureBox)().Count())
        ' Only the start of the status is fixed, so any text after the count is allowed.
        Assert.StartsWith("Successfuly loaded 2 templates!", album.status1.Text)
        ' Each tile lays out its own file, whatever files before it were skipped.
        Raise(album.listPanel.Controls(0), "OnDoubleClick")
        ' Sorts a pixel into red when R is above 150, else lime when G is above 150, else blue.
        ' For example, Color.Red (255,0,0) gives red.
        Dim colour = Function(c As Color) If(c.R > 150, "red", If(c.G > 150, "lime", "blue"))
        For Each tile In album.bkgPanel.Controls.OfType(Of PictureBox)()
            Raise(tile, "OnDoubleClick")
            ' The tile's centre pixel (32,32 of a 64×64 image) must match the page background's
            ' top-left pixel, so each double-click applies that tile's own file.
            Assert.Equal(colour(CType(tile.BackgroundImage, Bitmap).GetPixel(32, 32)), colour(CType(album.printPage.BackgroundImage, Bitmap).GetPixel(0, 0)))
        Next
    End Sub

    <Fact>
    Public Sub TemplateRulesRejectMalformedLines()
        Dim album = OpenAlbum()
        ' Writes the |-separated lines as t.ini and passes its path to the private
        ' is_valid_template. Each call overwrites the same file.
        Dim valid = Function(lines As String) CBool(Invoke(album, "is_valid_template", WriteTemplate("t.ini", lines.Split("|"c))))
        Assert.True(valid("page=6,8|image=0,0,90,60,0|textbox=10,80,190,15,Arial,6,3,2,40,15"))
        ' A file that does not exist counts as valid, not as an error.
        Assert.True(CBool(Invoke(album, "is_valid_template", Path.Combine(TempDir, "missing.ini"))))
        ' The rejections below cover paper code 7, a second page field of 2, a missing page field,
        ' and an image line one field short. They also cover a non-numeric or negative mask, a
        ' textbox one field short, font name A, style 4, alignment 3, a negative left, and a
        ' non-numeric size and style.
        Assert.False(valid("page=7,4"))
        Assert.False(valid("page=2,2"))
        Assert.False(valid("page=2"))
        Assert.False(valid("page=2,4|image=10,10,90,60"))
        Assert.False(valid("page=2,4|image=10,x,90,60,0"))
        Assert.False(valid("page=2,4|image=10,10,90,60,-1"))
        Assert.False(valid("page=2,4|image=10,10,90,60,x"))
        Assert.False(valid("page=2,4|textbox=10,80,190,15,Arial,6,1,2,40"))
        Assert.False(valid("page=2,4|textbox=10,80,190,15,A,6,1,2,40,3"))
        Assert.False(valid("page=2,4|textbox=10,80,190,15,Arial,6,4,2,40,3"))
        Assert.False(valid("page=2,4|textbox=10,80,190,15,Arial,6,1,3,40,3"))
        Assert.False(valid("page=2,4|textbox=-10,80,190,15,Arial,6,1,2,40,3"))
        Assert.False(valid("page=2,4|textbox=10,80,190,15,Arial,big,bold,2,40,3"))
    End Sub

    <Fact>
    Public Sub DoubleClickLaysOutFramesAndCaptions()
        ' Expected pixels are twice the template's millimetres: 210×297 gives the 420×594 page,
        ' and image=10,10,90,60 gives (20,20,180,120).
        Dim album = LaidOut("page=2,4,3", "image=10,10,90,60,0", "image=110,10,90,60,0", "textbox=10,80,190,15,Arial,6,1,2,40,3")
        Assert.Equal(New Size(420, 594), album.printPage.Size)
        Assert.Equal("MiteZo - A4", album.Text)
        Assert.Equal(New Rectangle(20, 20, 180, 120), album.Panel1.Bounds)
        Assert.Equal(New Rectangle(220, 20, 180, 120), album.Panel2.Bounds)
        ' Frames alternate violet shades. Panel3 and TextBox2 stay hidden because the template has
        ' only two image lines and one textbox line.
        Assert.Equal({Color.Violet, Color.DarkViolet}, {album.Panel1.BackColor, album.Panel2.BackColor})
        Assert.True(album.Panel2.Visible)
        Assert.False(album.Panel3.Visible)
        Assert.True(album.TextBox1.Visible)
        ' textbox=10,80,190,15 doubles to (20,160) with width 380. Style 1 is bold, alignment 2 is
        ' centre, 40 is the max length and colour 3 is navy.
        Assert.Equal(New Point(20, 160), album.TextBox1.Location)
        Assert.Equal(380, album.TextBox1.Width)
        Assert.Equal(FontStyle.Bold, album.TextBox1.Font.Style)
        Assert.Equal(GraphicsUnit.Millimeter, album.TextBox1.Font.Unit)
        ' The font size 6 doubles to 12 and is held in millimetres as 12 hundredths of an inch,
        ' 3.048 mm.
        Assert.Equal(12 * 25.4 / 100, album.TextBox1.Font.Size, 3)
        Assert.Equal(HorizontalAlignment.Center, album.TextBox1.TextAlign)
        Assert.Equal(40, album.TextBox1.MaxLength)
        Assert.Equal(Color.Navy, album.TextBox1.ForeColor)
        Assert.False(album.TextBox2.Visible)
    End Sub

    <Fact>
    Public Sub MaskedTemplateGivesAThumbnailAndFramesCarryTheirMasks()
        ' Masks 1, 2 and 3 exist. The image lines pick masks 2 and 3 by number, and 0 means no
        ' mask.
        For Each mask In {"1.png", "2.png", "3.gif"}
            WriteImage(Path.Combine(TempDir, "109masks", mask), 80, 80, Color.White, True)
        Next
        Dim album = LaidOut("page=2,4,3,1", "image=10,10,90,60,2", "image=110,10,90,60,3", "image=10,80,90,60,0")
        Assert.Equal(1, album.listPanel.Controls.Count)
        ' Each frame keeps its mask's file name in its PictureBox Tag, with the mask image sized
        ' to the frame, while the unmasked third frame has no image.
        Assert.Equal({"2.png", "3.gif"}, {album.PictureBox1.Tag, album.PictureBox2.Tag})
        Assert.Equal(album.Panel1.Size, album.PictureBox1.Image.Size)
        Assert.NotNull(album.PictureBox2.Image)
        Assert.Null(album.PictureBox3.Image)
        ' With the fourth page field present, the page ends up with a 40×40 background and mode 3
        ' (Strech) selected.
        Assert.Equal(New Size(40, 40), album.printPage.BackgroundImage.Size)
        Assert.Equal(3, album.bkgMode.SelectedIndex)
    End Sub

    <Fact>
    Public Sub BoundsSavedOnCloseComeBackOnTheNextLoad()
        Dim album = OpenAlbum()
        ' Closing writes x,y,width,height with a trailing comma to HKCU\GGALLERY\Show.
        album.Bounds = New Rectangle(30, 40, 700, 650)
        album.Close()
        Assert.Equal("30,40,700,650,", Registry.GetValue("HKEY_CURRENT_USER\GGALLERY", "Show", ""))
        ' Clearing the My.Forms instance makes the next OpenAlbum build a new window, which reads
        ' Show again.
        Global.MiteZo.My.MyProject.Forms.Album = Nothing
        Assert.Equal(New Rectangle(30, 40, 700, 650), OpenAlbum().Bounds)
    End Sub

    <Fact>
    Public Sub OutOfRangeOrMalformedBoundsFallBack()
        ' An x of 99999 and a height of 99999 are out of range, so the window falls back to
        ' (0,0,720,720).
        Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "Show", "99999,-5,100,99999,")
        Assert.Equal(New Rectangle(0, 0, 720, 720), OpenAlbum().Bounds)
        Global.MiteZo.My.MyProject.Forms.Album = Nothing
        ' A value with only three fields is malformed and gives a different default,
        ' (20,20,740,720).
        Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "Show", "1,2,3")
        Assert.Equal(New Rectangle(20, 20, 740, 720), OpenAlbum().Bounds)
    End Sub

End Class
