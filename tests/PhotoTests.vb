''' <summary>
''' Checks how a photo is placed in a frame. Whether chosen by a click on the frame's label or
''' dropped in, the photo is scaled to cover the 180×120 frame and centred. Panning moves it while
''' the button is down, and release clamps it so it covers the frame again. The plus and minus
''' buttons zoom it in tenths. Every test builds its frames from the same frame line, so each
''' expected number rests on that 180×120 frame.
''' </summary>
Public Class PhotoTests
    Inherits AlbumTest

    ''' <summary>
    ''' A 90×60 mm frame at (10,10), shown as a 180×120 pixel panel.
    ''' </summary>
    Private Const Frame As String = "image=10,10,90,60,0"

    <Fact>
    Public Sub PhotoChosenByItsLabelCoversTheFrameCentred()
        Dim album = LaidOut("page=2,4,3", Frame)
        Dim photo = ImagePath("wide.png", 400, 100, Color.Red)
        ' A left click on openImage1 opens a file dialog, in which the photo is chosen.
        Dim dialog = Answer(Sub() Raise(album.openImage1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)), ChooseFile(photo))
        Assert.Equal("DialogForm", dialog)
        ' A 400×100 photo must reach 120 high, so it scales by 1.2 to 480×120 and centres at
        ' (180−480)/2 = −150. The background image keeps its original size.
        Assert.Equal(New Rectangle(-150, 0, 480, 120), album.PictureBox1.Bounds)
        Assert.Equal(New Size(400, 100), album.PictureBox1.BackgroundImage.Size)
        Assert.Equal("1", album.zoom1.Text)
        Assert.True(album.bPlus1.Enabled AndAlso album.bMinus1.Enabled)
    End Sub

    <Fact>
    Public Sub DroppedPhotoCoversTheFrameAndOtherKindsAreIgnored()
        Dim album = LaidOut("page=2,4,3", Frame, Frame)
        Drop(album.Panel2, ImagePath("tall.jpg", 100, 400, Color.Green))
        ' A 100×400 photo must reach 180 wide, so ×1.8 gives 180×720 and the top is (120−720)/2 =
        ' −300.
        Assert.Equal(New Rectangle(0, -300, 180, 720), album.PictureBox2.Bounds)
        Drop(album.Panel1, ImagePath("photo.gif", 100, 400, Color.Green))
        ' A dropped .gif leaves the frame empty.
        Assert.Null(album.PictureBox1.BackgroundImage)

        Dim files As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {"x.png"}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "x.png"), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Raise(album.Panel1, "OnDragEnter", files)
        Raise(album.Panel1, "OnDragEnter", text)
        ' Drag-enter allows a file list and refuses plain text.
        Assert.Equal({DragDropEffects.All, DragDropEffects.None}, {files.Effect, text.Effect})
    End Sub

    <Fact>
    Public Sub PanMovesThePhotoAndReleaseClampsItToCoverTheFrame()
        Dim album = LaidOut("page=2,4,3", Frame)
        Drop(album.Panel1, ImagePath("wide.png", 400, 100, Color.Red))
        ' The cursor moves between press and release, and Pump's 300 ms lets the photo follow it.
        ' Release must stop Timer1.
        Dim drag = Sub(fromX As Integer, toX As Integer, expected As Integer)
                       Cursor.Position = New Point(fromX, 300)
                       Raise(album.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       Cursor.Position = New Point(toX, 300)
                       Pump(300)
                       Assert.Equal(expected, album.PictureBox1.Left)
                       Raise(album.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       Assert.False(album.Timer1.Enabled)
                   End Sub
        ' From −150, a move of +100 gives −50, which still covers the frame, so release keeps it.
        drag(300, 400, -50)
        Assert.Equal(-50, album.PictureBox1.Left)
        ' −50 + 200 = 150 leaves a gap, so release clamps it to 0.
        drag(300, 500, 150)
        Assert.Equal(0, album.PictureBox1.Left)
        ' 0 − 400 = −400 overshoots, so release clamps it to 180 − 480 = −300. The top stays 0
        ' because the height already fits.
        drag(500, 100, -400)
        Assert.Equal(-300, album.PictureBox1.Left)
        Assert.Equal(0, album.PictureBox1.Top)
    End Sub

    <Fact>
    Public Sub ZoomStepsByATenthBetweenOneAndTwo()
        ' Ten frames, so that Panel2 to Panel10 exist for the loop below.
        Dim album = LaidOut({"page=2,4,3"}.Concat(Enumerable.Repeat(Frame, 10)).ToArray())
        Drop(album.Panel1, ImagePath("wide.png", 400, 100, Color.Red))
        ' Minus at zoom 1 changes nothing, because 1 is the floor.
        Raise(album.bMinus1, "OnClick")
        Assert.Equal({"1", "480"}, {album.zoom1.Text, CStr(album.PictureBox1.Width)})
        Raise(album.bPlus1, "OnClick")
        ' A zoom of 1.1 scales the 480×120 fit to 528×132.
        Assert.Equal({"1.1", "528", "132"}, {album.zoom1.Text, CStr(album.PictureBox1.Width), CStr(album.PictureBox1.Height)})
        Raise(album.bMinus1, "OnClick")
        Assert.Equal({"1", "480", "120"}, {album.zoom1.Text, CStr(album.PictureBox1.Width), CStr(album.PictureBox1.Height)})
        ' Twelve steps up from 1 stop at 2, the ceiling.
        For i = 1 To 12
            Raise(album.bPlus1, "OnClick")
        Next
        Assert.Equal("2", album.zoom1.Text)
        ' In then out gives every frame its fitted size back, so the photo still covers it.
        For n = 2 To 10
            Dim frame = CStr(n)
            ' Controls are found by name plus the frame number, from Panel2 to Panel10.
            Dim control = Function(name As String) album.Controls.Find(name & frame, True).Single()
            Drop(control("Panel"), ImagePath("tall.png", 100, 403, Color.Green))
            Dim fitted As Size = control("PictureBox").Size
            Raise(control("bPlus"), "OnClick")
            Raise(control("bMinus"), "OnClick")
            Assert.Equal(fitted, control("PictureBox").Size)
        Next
    End Sub

End Class
