' Prints the album's current on-screen layout by reading the form's controls directly while the
' page is being drawn. printPage and LabelBackIma supply the background. Ten PictureBox and Panel
' pairs supply framed photos, each with an optional mask loaded from a temp folder, and ten
' TextBoxes supply captions. Every screen position and size is converted with the ratio
' printUnitsPerMm / pixelsPerMm, read from class fields that this code never sets. The layers are
' painted in a fixed order, so later frames cover earlier ones and captions sit above every frame.
' Once the error jump is set, a run-time error in any layer cancels the whole print job.
Partial Public Class Album

    ''' <summary>
    ''' Draws a single page in three layers: the background, then up to ten framed photos, then up
    ''' to ten captions. Screen pixel positions become page units by multiplying by printUnitsPerMm
    ''' / pixelsPerMm. HasMorePages is never set, so printing stops after this page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Each caption or frame block reassigns MyBrush, MyFont and g and disposes them at its
        ' end, so no drawing object is carried from one block into the next.
        Dim MyBrush As SolidBrush, MyFont As Font, g As Graphics
        ' One StringFormat serves all ten captions. Each caption sets Alignment before it draws,
        ' so it never inherits the previous caption's alignment. LineAlignment keeps its default,
        ' which places text at the top of its rectangle.
        Dim sf As New System.Drawing.StringFormat()
        ' b and g are reused the same way: each frame block creates a fresh Bitmap and its
        ' Graphics, then disposes both once the frame has been drawn onto the page.
        Dim b As Bitmap, frameScale As Integer


        ' frameScale is an Integer, so the quotient is rounded to a whole number: pixelsPerMm 3
        ' gives 28 / 3 = 9.33, stored as 9. Each frame is rebuilt at frameScale times its on-screen
        ' pixel size before it is scaled onto the page. If pixelsPerMm is above 56, frameScale
        ' becomes 0, the first frame's Bitmap cannot be created, and the error jump ends the page.
        frameScale = 28 / pixelsPerMm

        ' Only e.Graphics gets this setting; the Graphics objects created for each frame bitmap
        ' keep their defaults.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' Any run-time error from here on, such as a missing mask file or an empty LabelBackIma
        ' image, jumps to print_failed, which cancels the print and tells the user.
        On Error GoTo print_failed
        ' No background is drawn unless printPage has a background image. Each test below compares
        ' the same layout value to a different constant, so at most one branch runs. A layout such
        ' as Center matches none of them, and the page background stays blank.
        If printPage.BackgroundImage IsNot Nothing Then
            If printPage.BackgroundImageLayout = ImageLayout.None Then
                ' The check is on printPage.BackgroundImage, but the picture drawn is
                ' LabelBackIma.Image, so both must be set together. Unlike the other layouts, this
                ' one uses the image's own pixel width and height without multiplying by
                ' printUnitsPerMm / pixelsPerMm.
                e.Graphics.DrawImage(LabelBackIma.Image, 0, 0, LabelBackIma.Image.Width, LabelBackIma.Image.Height)
            End If
            ' Stretch fills the whole page area, printUnitsPerMm / pixelsPerMm times printPage's
            ' size, and ignores the image's aspect ratio.
            If printPage.BackgroundImageLayout = ImageLayout.Stretch Then e.Graphics.DrawImage(LabelBackIma.Image, 0, 0, printUnitsPerMm / pixelsPerMm * printPage.Width, printUnitsPerMm / pixelsPerMm * printPage.Height)
            ' Tile fills the same scaled page area as Stretch, repeating the image from the page
            ' origin. The brush is needed only for this one fill, so it is disposed straight
            ' after.
            If printPage.BackgroundImageLayout = ImageLayout.Tile Then
                Dim textureBrush As Brush = New TextureBrush(LabelBackIma.Image)
                e.Graphics.FillRectangle(textureBrush, 0, 0, printUnitsPerMm / pixelsPerMm * printPage.Width, printUnitsPerMm / pixelsPerMm * printPage.Height)
                textureBrush.Dispose()
            End If

            ' Zoom keeps the image's aspect ratio. It fits the image inside the scaled page area,
            ' then centres it along whichever axis has spare room.
            If printPage.BackgroundImageLayout = ImageLayout.Zoom Then
                ' mwidth, mheight and ratio are Decimal, so the results of the divisions below are
                ' converted to Decimal when stored. The two offsets are Integer.
                Dim mwidth As Decimal
                Dim mheight As Decimal
                Dim offsetX As Integer, offsetY As Integer
                Dim ratio As Decimal
                ' Dividing by pixelsPerMm first and then multiplying gives, up to rounding, the
                ' same page-unit size that the Stretch and Tile branches compute with the ratio
                ' form.
                mwidth = (printPage.Width / pixelsPerMm) * printUnitsPerMm
                mheight = (printPage.Height / pixelsPerMm) * printUnitsPerMm
                ' ratio is the image's width over its height; for example, a 400 x 200 image gives
                ' 2.
                ratio = LabelBackIma.Image.Width / LabelBackIma.Image.Height
                ' Both offsets are Integers, so the halves are rounded. For example, a 1000 x 500
                ' area and a 400 x 400 image give ratio 1, which is not above 2, so the image is
                ' drawn 500 x 500 at x = (1000 - 500) / 2 = 250.
                offsetX = (mwidth - (mheight * ratio)) / 2
                ' offsetY is the vertical margin left when the image is fitted to the full width.
                ' Both offsets are computed before the branch, but only the one on the centred
                ' axis is used. The other one may be negative and is then ignored.
                offsetY = (mheight - (mwidth / ratio)) / 2
                ' When the image is relatively wider than the area, width decides. For example, a
                ' 1000 x 500 area and an 800 x 200 image give ratio 4, which is above 2. The image
                ' is then drawn 1000 x 250 at y = (500 - 250) / 2 = 125.
                If ratio > (mwidth / mheight) Then
                    ' Int truncates the fitted height, so the drawn image can fall short of the
                    ' exact fit by less than one unit.
                    e.Graphics.DrawImage(LabelBackIma.Image, 0, offsetY, mwidth, Int(mwidth / ratio))
                Else
                    ' Otherwise height decides, the fitted width is truncated the same way, and
                    ' offsetX centres the image horizontally.
                    e.Graphics.DrawImage(LabelBackIma.Image, offsetX, 0, Int(mheight * ratio), mheight)
                End If
            End If
        End If

        ' A frame is printed only when its photo, held as the PictureBox's BackgroundImage, is
        ' present. Its panel supplies the frame's position and size on the page.
        If PictureBox1.BackgroundImage IsNot Nothing Then


            ' The frame bitmap is frameScale times the panel's size: a 200 x 150 panel with
            ' frameScale 9 gives 1800 x 1350 pixels.
            b = New Bitmap(Panel1.Width * frameScale, Panel1.Height * frameScale)
            ' g draws into the off-screen frame bitmap, not onto the page. Combining the photo and
            ' mask here first means the mask and the transparency step affect this frame alone.
            g = Graphics.FromImage(b)

            ' The photo is placed at its Left and Top offset, scaled by frameScale. Any part beyond
            ' the bitmap's edges is cut off, so the print keeps the crop seen on screen.
            g.DrawImage(PictureBox1.BackgroundImage, PictureBox1.Left * frameScale, PictureBox1.Top * frameScale, PictureBox1.Width * frameScale, PictureBox1.Height * frameScale)
            ' A non-empty Image on the PictureBox marks that a mask is in use, but that Image
            ' object is never drawn. The mask actually drawn is read from disk: the file named by
            ' the PictureBox's Tag in the 109masks folder under the temp directory.
            If PictureBox1.Image IsNot Nothing Then
                ' If that file is missing or unreadable, FromFile raises an error, and the error
                ' jump cancels the whole page rather than just this frame.
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox1.Tag)
                ' The mask is drawn after the photo, so it lies on top of it, and it is stretched
                ' over the whole frame bitmap whatever the mask file's own size.
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                ' Disposing the mask releases the file, which Image.FromFile keeps open for as
                ' long as the image exists.
                mask.Dispose()
                ' Every pure white pixel becomes transparent, whether it came from the mask or
                ' from the photo, so the background shows through. This step must follow the mask
                ' draw to include the mask's white. A frame without a mask keeps its white pixels
                ' opaque.
                b.MakeTransparent(Color.White)
            End If
            ' The finished frame is drawn into the panel's place on the page, with each coordinate
            ' multiplied by printUnitsPerMm / pixelsPerMm and truncated by Int.
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel1.Left), Int(printUnitsPerMm / pixelsPerMm * Panel1.Top), Int(printUnitsPerMm / pixelsPerMm * Panel1.Width), Int(printUnitsPerMm / pixelsPerMm * Panel1.Height))
            ' The Graphics is disposed before the bitmap it draws into; the next frame block
            ' creates both again.
            g.Dispose() : b.Dispose()

        End If
        '---------------------------------------------
        If PictureBox2.BackgroundImage IsNot Nothing Then


            ' The second frame repeats the first frame's steps. Panel2 gives the page rectangle,
            ' and PictureBox2 gives the photo, its offset and its mask name.
            b = New Bitmap(Panel2.Width * frameScale, Panel2.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox2.BackgroundImage, PictureBox2.Left * frameScale, PictureBox2.Top * frameScale, PictureBox2.Width * frameScale, PictureBox2.Height * frameScale)
            If PictureBox2.Image IsNot Nothing Then
                ' Each frame reads its own Tag, so two frames can share one mask file or use
                ' different ones.
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox2.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            ' Frames are drawn in number order. Where Panel2 overlaps Panel1 on the page, frame 2
            ' covers frame 1, except where frame 2's white pixels were made transparent.
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel2.Left), Int(printUnitsPerMm / pixelsPerMm * Panel2.Top), Int(printUnitsPerMm / pixelsPerMm * Panel2.Width), Int(printUnitsPerMm / pixelsPerMm * Panel2.Height))
            g.Dispose() : b.Dispose()

        End If
        '-----------------------------------------------------------------
        If PictureBox3.BackgroundImage IsNot Nothing Then


            ' Each frame block stands alone: a missing photo skips only that block, and the
            ' remaining frames still print.
            b = New Bitmap(Panel3.Width * frameScale, Panel3.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox3.BackgroundImage, PictureBox3.Left * frameScale, PictureBox3.Top * frameScale, PictureBox3.Width * frameScale, PictureBox3.Height * frameScale)
            If PictureBox3.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox3.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel3.Left), Int(printUnitsPerMm / pixelsPerMm * Panel3.Top), Int(printUnitsPerMm / pixelsPerMm * Panel3.Width), Int(printUnitsPerMm / pixelsPerMm * Panel3.Height))
            g.Dispose() : b.Dispose()

        End If
        '--------------------------------------------------
        If PictureBox4.BackgroundImage IsNot Nothing Then


            b = New Bitmap(Panel4.Width * frameScale, Panel4.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox4.BackgroundImage, PictureBox4.Left * frameScale, PictureBox4.Top * frameScale, PictureBox4.Width * frameScale, PictureBox4.Height * frameScale)
            If PictureBox4.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox4.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel4.Left), Int(printUnitsPerMm / pixelsPerMm * Panel4.Top), Int(printUnitsPerMm / pixelsPerMm * Panel4.Width), Int(printUnitsPerMm / pixelsPerMm * Panel4.Height))
            g.Dispose() : b.Dispose()

        End If
        '---------------------------------------------------------------------------
        If PictureBox5.BackgroundImage IsNot Nothing Then


            ' Frames 5 to 10 repeat the same sequence, so any change to the frame logic has to be
            ' made in every block for all frames to print alike.
            b = New Bitmap(Panel5.Width * frameScale, Panel5.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox5.BackgroundImage, PictureBox5.Left * frameScale, PictureBox5.Top * frameScale, PictureBox5.Width * frameScale, PictureBox5.Height * frameScale)
            If PictureBox5.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox5.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel5.Left), Int(printUnitsPerMm / pixelsPerMm * Panel5.Top), Int(printUnitsPerMm / pixelsPerMm * Panel5.Width), Int(printUnitsPerMm / pixelsPerMm * Panel5.Height))
            g.Dispose() : b.Dispose()

        End If
        '---------------------------------------------------------------------------
        If PictureBox6.BackgroundImage IsNot Nothing Then


            b = New Bitmap(Panel6.Width * frameScale, Panel6.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox6.BackgroundImage, PictureBox6.Left * frameScale, PictureBox6.Top * frameScale, PictureBox6.Width * frameScale, PictureBox6.Height * frameScale)
            If PictureBox6.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox6.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel6.Left), Int(printUnitsPerMm / pixelsPerMm * Panel6.Top), Int(printUnitsPerMm / pixelsPerMm * Panel6.Width), Int(printUnitsPerMm / pixelsPerMm * Panel6.Height))
            g.Dispose() : b.Dispose()

        End If
        '---------------------------------------------------------------------------
        If PictureBox7.BackgroundImage IsNot Nothing Then


            ' Left and Top can be negative, which pushes the photo up or left past the bitmap
            ' edge. With frameScale 9, Left = -10 becomes -90 pixels.
            b = New Bitmap(Panel7.Width * frameScale, Panel7.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox7.BackgroundImage, PictureBox7.Left * frameScale, PictureBox7.Top * frameScale, PictureBox7.Width * frameScale, PictureBox7.Height * frameScale)
            If PictureBox7.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox7.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel7.Left), Int(printUnitsPerMm / pixelsPerMm * Panel7.Top), Int(printUnitsPerMm / pixelsPerMm * Panel7.Width), Int(printUnitsPerMm / pixelsPerMm * Panel7.Height))
            g.Dispose() : b.Dispose()

        End If
        '---------------------------------------------------------------------------
        If PictureBox8.BackgroundImage IsNot Nothing Then


            b = New Bitmap(Panel8.Width * frameScale, Panel8.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox8.BackgroundImage, PictureBox8.Left * frameScale, PictureBox8.Top * frameScale, PictureBox8.Width * frameScale, PictureBox8.Height * frameScale)
            If PictureBox8.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox8.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel8.Left), Int(printUnitsPerMm / pixelsPerMm * Panel8.Top), Int(printUnitsPerMm / pixelsPerMm * Panel8.Width), Int(printUnitsPerMm / pixelsPerMm * Panel8.Height))
            g.Dispose() : b.Dispose()

        End If


        If PictureBox9.BackgroundImage IsNot Nothing Then


            b = New Bitmap(Panel9.Width * frameScale, Panel9.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox9.BackgroundImage, PictureBox9.Left * frameScale, PictureBox9.Top * frameScale, PictureBox9.Width * frameScale, PictureBox9.Height * frameScale)
            If PictureBox9.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox9.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel9.Left), Int(printUnitsPerMm / pixelsPerMm * Panel9.Top), Int(printUnitsPerMm / pixelsPerMm * Panel9.Width), Int(printUnitsPerMm / pixelsPerMm * Panel9.Height))
            g.Dispose() : b.Dispose()

        End If

        ' Frame 10 is the last image layer; everything after it is text drawn on top of all
        ' frames.
        If PictureBox10.BackgroundImage IsNot Nothing Then


            b = New Bitmap(Panel10.Width * frameScale, Panel10.Height * frameScale)
            g = Graphics.FromImage(b)

            g.DrawImage(PictureBox10.BackgroundImage, PictureBox10.Left * frameScale, PictureBox10.Top * frameScale, PictureBox10.Width * frameScale, PictureBox10.Height * frameScale)
            If PictureBox10.Image IsNot Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & PictureBox10.Tag)
                g.DrawImage(mask, 0, 0, b.Width, b.Height)
                mask.Dispose()
                b.MakeTransparent(Color.White)
            End If
            ' Panel10 is mapped like the other panels. With printUnitsPerMm / pixelsPerMm = 2.5
            ' and Panel10.Left = 41, the frame starts at Int(102.5) = 102.
            e.Graphics.DrawImage(b, Int(printUnitsPerMm / pixelsPerMm * Panel10.Left), Int(printUnitsPerMm / pixelsPerMm * Panel10.Top), Int(printUnitsPerMm / pixelsPerMm * Panel10.Width), Int(printUnitsPerMm / pixelsPerMm * Panel10.Height))
            g.Dispose() : b.Dispose()

        End If


        ' A caption is skipped only when its text is empty. Text made of spaces still goes through
        ' and prints nothing visible.
        If TextBox1.Text <> "" Then
            ' The brush takes the TextBox's ForeColor. BackColor is not printed, so captions sit
            ' directly on the frames and background.
            MyBrush = New SolidBrush(TextBox1.ForeColor)
            ' HorizontalAlignment has only Left, Center and Right, so exactly one of these three
            ' lines sets sf.Alignment for each caption.
            If TextBox1.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox1.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox1.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            ' The size is in points, scaled by printUnitsPerMm / pixelsPerMm and truncated. With
            ' printUnitsPerMm / pixelsPerMm = 2.5, a 12 pt font prints at 30 pt, and 10.5 pt gives
            ' Int(26.25) = 26 pt. A result below 1 truncates to 0, which Font rejects, and the error
            ' jump ends the page.
            MyFont = New Font(TextBox1.Font.FontFamily, Int(TextBox1.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox1.Font.Style, GraphicsUnit.Point)
            ' The layout rectangle is the TextBox's bounds, converted to page units and truncated.
            ' DrawString wraps the text at the rectangle's width and, with this StringFormat,
            ' clips whatever does not fit its height.
            e.Graphics.DrawString(TextBox1.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox1.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox1.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox1.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox1.Height / pixelsPerMm))), sf)
            ' Font and brush are disposed after each caption, because each caption can differ in
            ' family, size, style and colour.
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '-----------------------------------------------------------------------
        If TextBox2.Text <> "" Then
            MyBrush = New SolidBrush(TextBox2.ForeColor)
            If TextBox2.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox2.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox2.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            ' The size is read as SizeInPoints, so a font set in another unit is converted to
            ' points before scaling. The scaled value is always passed to Font as points.
            MyFont = New Font(TextBox2.Font.FontFamily, Int(TextBox2.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox2.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox2.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox2.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox2.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox2.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox2.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '-----------------------------------------------------------------------
        If TextBox3.Text <> "" Then
            MyBrush = New SolidBrush(TextBox3.ForeColor)
            If TextBox3.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox3.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox3.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox3.Font.FontFamily, Int(TextBox3.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox3.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox3.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox3.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox3.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox3.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox3.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '---------------------------------------------------------------------------
        If TextBox4.Text <> "" Then
            MyBrush = New SolidBrush(TextBox4.ForeColor)
            If TextBox4.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox4.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox4.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox4.Font.FontFamily, Int(TextBox4.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox4.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox4.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox4.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox4.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox4.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox4.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '---------------------------------------------------------------------------
        If TextBox5.Text <> "" Then
            MyBrush = New SolidBrush(TextBox5.ForeColor)
            If TextBox5.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox5.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox5.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox5.Font.FontFamily, Int(TextBox5.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox5.Font.Style, GraphicsUnit.Point)
            ' With printUnitsPerMm / pixelsPerMm = 2.5, a TextBox at Left 15 with Width 101 gives
            ' a rectangle starting at Int(37.5) = 37 and Int(252.5) = 252 units wide.
            e.Graphics.DrawString(TextBox5.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox5.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox5.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox5.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox5.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '---------------------------------------------------------------------------
        If TextBox6.Text <> "" Then
            MyBrush = New SolidBrush(TextBox6.ForeColor)
            If TextBox6.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox6.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox6.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox6.Font.FontFamily, Int(TextBox6.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox6.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox6.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox6.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox6.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox6.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox6.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '-----------------------------------------------------------------------
        If TextBox7.Text <> "" Then
            MyBrush = New SolidBrush(TextBox7.ForeColor)
            If TextBox7.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox7.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox7.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox7.Font.FontFamily, Int(TextBox7.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox7.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox7.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox7.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox7.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox7.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox7.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '-----------------------------------------------------------------------
        If TextBox8.Text <> "" Then
            MyBrush = New SolidBrush(TextBox8.ForeColor)
            If TextBox8.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox8.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox8.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox8.Font.FontFamily, Int(TextBox8.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox8.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox8.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox8.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox8.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox8.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox8.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '---------------------------------------------------------------------------
        If TextBox9.Text <> "" Then
            MyBrush = New SolidBrush(TextBox9.ForeColor)
            If TextBox9.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox9.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox9.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox9.Font.FontFamily, Int(TextBox9.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox9.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox9.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox9.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox9.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox9.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox9.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        '---------------------------------------------------------------------------
        If TextBox10.Text <> "" Then
            MyBrush = New SolidBrush(TextBox10.ForeColor)
            If TextBox10.TextAlign = HorizontalAlignment.Left Then sf.Alignment = System.Drawing.StringAlignment.Near
            If TextBox10.TextAlign = HorizontalAlignment.Center Then sf.Alignment = System.Drawing.StringAlignment.Center
            If TextBox10.TextAlign = HorizontalAlignment.Right Then sf.Alignment = System.Drawing.StringAlignment.Far
            MyFont = New Font(TextBox10.Font.FontFamily, Int(TextBox10.Font.SizeInPoints / pixelsPerMm * printUnitsPerMm), TextBox10.Font.Style, GraphicsUnit.Point)
            e.Graphics.DrawString(TextBox10.Text, MyFont, MyBrush, New RectangleF(Int(printUnitsPerMm * (TextBox10.Left / pixelsPerMm)), Int(printUnitsPerMm * (TextBox10.Top / pixelsPerMm)), Int(printUnitsPerMm * (TextBox10.Width / pixelsPerMm)), Int(printUnitsPerMm * (TextBox10.Height / pixelsPerMm))), sf)
            MyFont.Dispose() : MyBrush.Dispose()

        End If
        ' Exit Sub stops a successful page from running on into print_failed below.
        Exit Sub
print_failed:
        ' Setting Cancel stops the print job instead of letting it continue.
        e.Cancel = True
        ' The message box is shown after cancelling and blocks until the user dismisses it.
        MsgBox("Sorry! For some unknown error it was not possible to print the page...")
    End Sub

End Class
