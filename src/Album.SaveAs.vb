' Renders the on-screen album page into a bitmap scaled by pixelsPerMm and saves it as a PNG in a
' MyPhotoCaptures folder on the desktop when the save button is clicked. Everything is drawn in
' layers onto one Graphics, so later layers cover earlier ones: a white fill, the page background
' in its current layout, each photo panel that has a photo (1 to 10), then each caption that has
' text (1 to 10). Each photo is first combined with its mask on a separate, oversampled scratch
' bitmap, and only then resampled onto the page. The form fields pixelsPerMm and printUnitsPerMm,
' along with the printPage and LabelBackIma controls, set the geometry. Run-time errors after the
' On Error statement all end in one failure message.
Partial Public Class Album

    Private Sub bSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSaveAs.Click

        Dim newFont As Font
        Dim newBrush As SolidBrush
        Dim gr, frameGraphics As Graphics
        Dim picname As String
        Dim bm, frameBitmap As Bitmap
        Dim frameScale As Integer

        ' One StringFormat serves all ten captions. Each caption overwrites its Alignment from its
        ' own TextAlign, and because HorizontalAlignment has only Left, Center and Right, one of
        ' the three Ifs always fires. LineAlignment is never set, so text starts at the top of its
        ' box.
        Dim sf As StringFormat = New StringFormat

        ' frameScale is the oversampling factor for masked photos. Convert.ToInt32 rounds halves to
        ' even, so 28/4 gives 7 and 28/8 (3.5) gives 4. Above a pixelsPerMm of 56 it rounds to 0,
        ' and creating a zero-sized panel bitmap then goes to the error handler. A zero pixelsPerMm
        ' gives infinity, which cannot convert to an integer.
        frameScale = Convert.ToInt32(28 / pixelsPerMm)

        ' The output is the on-screen page scaled by pixelsPerMm. A 600x400 page with pixelsPerMm 4
        ' gives 2400x1600.
        bm = New Bitmap(CInt(printPage.Width * pixelsPerMm), CInt(printPage.Height * pixelsPerMm), Imaging.PixelFormat.Format32bppArgb)
        ' Every later drawing step goes through gr, so the layers land on the page in the order
        ' they are drawn.
        gr = Graphics.FromImage(bm)
        ' The white fill puts opaque pixels under everything. The new 32-bit ARGB bitmap would
        ' otherwise start transparent, so bare areas and areas cleared by a mask would save as
        ' transparent in the PNG.
        gr.FillRectangle(Brushes.White, 0, 0, CSng(pixelsPerMm * printPage.Width), CSng(pixelsPerMm * printPage.Height))
        ' From here on, any run-time error jumps to save_failed. Errors in the frameScale or
        ' page-bitmap lines above are not covered by it and leave the Sub as ordinary exceptions.
        On Error GoTo save_failed
        ' The test is on printPage.BackgroundImage, but every layout below draws
        ' LabelBackIma.Image; if that is Nothing, the draw fails into save_failed. The layouts are
        ' checked by separate Ifs, and a layout that matches none of them draws no background.
        If Not printPage.BackgroundImage Is Nothing Then
            ' With no layout, the image is drawn at its own pixel size and is not scaled by
            ' pixelsPerMm.
            If printPage.BackgroundImageLayout = ImageLayout.None Then gr.DrawImage(LabelBackIma.Image, 0, 0, LabelBackIma.Image.Width, LabelBackIma.Image.Height)
            ' Stretch fills the whole output and ignores the image's aspect ratio.
            If printPage.BackgroundImageLayout = ImageLayout.Stretch Then gr.DrawImage(LabelBackIma.Image, 0, 0, CSng(pixelsPerMm * printPage.Width), CSng(pixelsPerMm * printPage.Height))
            If printPage.BackgroundImageLayout = ImageLayout.Tile Then
                Dim TileWidth, TileHeight As Integer
                Dim TileBitmap As Bitmap
                Dim TileGraphic As Graphics
                Dim TileBrush As Brush
                ' This works out to image width times pixelsPerMm squared over printUnitsPerMm. For
                ' example, width 300, pixelsPerMm 4 and printUnitsPerMm 8 give 300 / 2 * 4 = 600. A
                ' result of 0 makes the tile bitmap fail and jumps to the error handler.
                TileWidth = CInt((LabelBackIma.Image.Width / (printUnitsPerMm / pixelsPerMm)) * pixelsPerMm)
                TileHeight = CInt((LabelBackIma.Image.Height / (printUnitsPerMm / pixelsPerMm)) * pixelsPerMm)
                TileBitmap = New Bitmap(TileWidth, TileHeight)
                TileGraphic = Graphics.FromImage(TileBitmap)
                ' The whole image is squeezed or stretched into a single tile of the size computed
                ' above.
                TileGraphic.DrawImage(LabelBackIma.Image, 0, 0, TileWidth, TileHeight)
                TileGraphic.Dispose()
                ' A TextureBrush tiles from the Graphics origin, so the first tile starts at the
                ' page's top-left corner and repeats right and down. Partial tiles are cut off at
                ' the page edges.
                TileBrush = New TextureBrush(TileBitmap)
                gr.FillRectangle(TileBrush, 0, 0, CSng(pixelsPerMm * printPage.Width), CSng(pixelsPerMm * printPage.Height))
                ' The brush and tile bitmap are released here; nothing later uses them.
                TileBrush.Dispose() : TileBitmap.Dispose()
            End If
            ' Center draws the image at its pixel size, as None does, but centred on the output.
            ' On a 2400-wide page, a 1000-wide image starts at x 700. An image wider than the page
            ' gets a negative offset and is cut off on both sides.
            If printPage.BackgroundImageLayout = ImageLayout.Center Then
                Dim imageWidth, imageHeight As Integer
                imageWidth = LabelBackIma.Image.Width
                imageHeight = LabelBackIma.Image.Height
                ' Int floors the offsets, so an odd difference drops half a pixel: 2400 minus 999
                ' gives 700, not 700.5.
                gr.DrawImage(LabelBackIma.Image, Int(((pixelsPerMm * printPage.Width) - imageWidth) / 2), Int(((pixelsPerMm * printPage.Height) - imageHeight) / 2), imageWidth, imageHeight)
            End If
            If printPage.BackgroundImageLayout = ImageLayout.Zoom Then
                Dim pageWidth, pageHeight, ratio As Decimal
                Dim offsetX, offsetY As Integer
                ' Page size in output pixels; for the 600x400 page at pixelsPerMm 4, these are
                ' 2400 and 1600.
                pageWidth = printPage.Width * pixelsPerMm
                pageHeight = printPage.Height * pixelsPerMm
                ' ratio is width over height, so a 3000x1500 image gives 2 and a square image
                ' gives 1.
                ratio = CDec(LabelBackIma.Image.Width / LabelBackIma.Image.Height)
                ' offsetX and offsetY are both computed, but only the one the branch below uses
                ' matters; the other can be negative.
                offsetX = CInt((pageWidth - (pageHeight * ratio)) / 2)
                offsetY = CInt((pageHeight - (pageWidth / ratio)) / 2)
                ' An image wider in ratio than the page fills the width and is centred vertically.
                ' On a 2400x1600 page, a ratio of 2 gives height 1200 and offsetY 200.
                If ratio > pageWidth / pageHeight Then
                    gr.DrawImage(LabelBackIma.Image, 0, offsetY, CSng(pageWidth), CSng(Int(pageWidth / ratio)))
                Else
                    ' Otherwise the image fills the height and is centred horizontally. Equal
                    ' ratios land here with offsetX 0. On the 2400x1600 page, a ratio of 1 gives
                    ' width 1600 and offsetX 400.
                    gr.DrawImage(LabelBackIma.Image, offsetX, 0, CSng(Int(pageHeight * ratio)), CSng(pageHeight))
                End If
            End If
        End If
        ' Each photo is composited off-page first: its panel is rendered at frameScale times size,
        ' the photo goes at its offset inside the panel, and the mask is stretched over the whole
        ' panel. Panels 2 to 10 below repeat this, and later panels cover earlier ones where they
        ' overlap.
        If Not PictureBox1.BackgroundImage Is Nothing Then
            ' The scratch bitmap is the panel's size times frameScale, so a 100x80 panel with
            ' frameScale 7 gives 700x560. Its pixels outside the photo stay transparent.
            frameBitmap = New Bitmap(Panel1.Width * frameScale, Panel1.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            ' The photo is the picture box's BackgroundImage, placed and sized by its Left, Top,
            ' Width and Height times frameScale. Parts beyond the scratch bitmap are clipped, and
            ' a negative Left or Top crops the photo's left or top edge.
            frameGraphics.DrawImage(PictureBox1.BackgroundImage, PictureBox1.Left * frameScale, PictureBox1.Top * frameScale, PictureBox1.Width * frameScale, PictureBox1.Height * frameScale)
            ' PictureBox1.Image only acts as the switch for masking; its content is not drawn. The
            ' mask is read from the 109masks folder under the user's temp directory, using the
            ' picture box's Tag as the file name. A missing file or an empty Tag makes FromFile
            ' fail into save_failed.
            If Not PictureBox1.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox1.Tag)
                ' The mask is stretched over the full scratch bitmap, so it lines up with the
                ' whole panel rather than with the photo.
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                ' Image.FromFile keeps the file open until the image is disposed, so disposing
                ' here releases the mask file at once.
                mask.Dispose()
                ' This runs after the mask is drawn, so every pure white pixel turns transparent
                ' and the background shows through the mask's white areas on the final draw. Pure
                ' white pixels in the photo that the mask leaves visible turn transparent too.
                ' Without a mask, nothing is made transparent.
                frameBitmap.MakeTransparent(Color.White)
            End If
            ' The panel-sized bitmap built at frameScale is resampled to pixelsPerMm size here. For
            ' example, a panel 100 wide with frameScale 7 and pixelsPerMm 4 goes from 700 to 400
            ' pixels.
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel1.Left), Int(pixelsPerMm * Panel1.Top), Int(pixelsPerMm * Panel1.Width), Int(pixelsPerMm * Panel1.Height))
            ' Both scratch objects are released at the end of each panel; the next block creates
            ' new ones in the same variables.
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        ' A change to the compositing steps has to be made in each of the ten blocks, since they
        ' share no helper and differ only in which panel and picture box they read.
        If Not PictureBox2.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel2.Width * frameScale, Panel2.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox2.BackgroundImage, PictureBox2.Left * frameScale, PictureBox2.Top * frameScale, PictureBox2.Width * frameScale, PictureBox2.Height * frameScale)
            If Not PictureBox2.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox2.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel2.Left), Int(pixelsPerMm * Panel2.Top), Int(pixelsPerMm * Panel2.Width), Int(pixelsPerMm * Panel2.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        If Not PictureBox3.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel3.Width * frameScale, Panel3.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox3.BackgroundImage, PictureBox3.Left * frameScale, PictureBox3.Top * frameScale, PictureBox3.Width * frameScale, PictureBox3.Height * frameScale)
            If Not PictureBox3.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox3.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel3.Left), Int(pixelsPerMm * Panel3.Top), Int(pixelsPerMm * Panel3.Width), Int(pixelsPerMm * Panel3.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        If Not PictureBox4.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel4.Width * frameScale, Panel4.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox4.BackgroundImage, PictureBox4.Left * frameScale, PictureBox4.Top * frameScale, PictureBox4.Width * frameScale, PictureBox4.Height * frameScale)
            If Not PictureBox4.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox4.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel4.Left), Int(pixelsPerMm * Panel4.Top), Int(pixelsPerMm * Panel4.Width), Int(pixelsPerMm * Panel4.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        If Not PictureBox5.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel5.Width * frameScale, Panel5.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox5.BackgroundImage, PictureBox5.Left * frameScale, PictureBox5.Top * frameScale, PictureBox5.Width * frameScale, PictureBox5.Height * frameScale)
            If Not PictureBox5.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox5.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel5.Left), Int(pixelsPerMm * Panel5.Top), Int(pixelsPerMm * Panel5.Width), Int(pixelsPerMm * Panel5.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        If Not PictureBox6.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel6.Width * frameScale, Panel6.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox6.BackgroundImage, PictureBox6.Left * frameScale, PictureBox6.Top * frameScale, PictureBox6.Width * frameScale, PictureBox6.Height * frameScale)
            If Not PictureBox6.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox6.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel6.Left), Int(pixelsPerMm * Panel6.Top), Int(pixelsPerMm * Panel6.Width), Int(pixelsPerMm * Panel6.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        If Not PictureBox7.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel7.Width * frameScale, Panel7.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox7.BackgroundImage, PictureBox7.Left * frameScale, PictureBox7.Top * frameScale, PictureBox7.Width * frameScale, PictureBox7.Height * frameScale)
            If Not PictureBox7.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox7.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel7.Left), Int(pixelsPerMm * Panel7.Top), Int(pixelsPerMm * Panel7.Width), Int(pixelsPerMm * Panel7.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If

        If Not PictureBox8.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel8.Width * frameScale, Panel8.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox8.BackgroundImage, PictureBox8.Left * frameScale, PictureBox8.Top * frameScale, PictureBox8.Width * frameScale, PictureBox8.Height * frameScale)
            If Not PictureBox8.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox8.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel8.Left), Int(pixelsPerMm * Panel8.Top), Int(pixelsPerMm * Panel8.Width), Int(pixelsPerMm * Panel8.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        If Not PictureBox9.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel9.Width * frameScale, Panel9.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox9.BackgroundImage, PictureBox9.Left * frameScale, PictureBox9.Top * frameScale, PictureBox9.Width * frameScale, PictureBox9.Height * frameScale)
            If Not PictureBox9.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox9.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel9.Left), Int(pixelsPerMm * Panel9.Top), Int(pixelsPerMm * Panel9.Width), Int(pixelsPerMm * Panel9.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        ' Panel 10 is the last image layer, so every caption drawn after it lies on top of all
        ' photos.
        If Not PictureBox10.BackgroundImage Is Nothing Then
            frameBitmap = New Bitmap(Panel10.Width * frameScale, Panel10.Height * frameScale)
            frameGraphics = Graphics.FromImage(frameBitmap)
            frameGraphics.DrawImage(PictureBox10.BackgroundImage, PictureBox10.Left * frameScale, PictureBox10.Top * frameScale, PictureBox10.Width * frameScale, PictureBox10.Height * frameScale)
            If Not PictureBox10.Image Is Nothing Then
                Dim mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & ("/109masks/") & PictureBox10.Tag)
                frameGraphics.DrawImage(mask, 0, 0, frameBitmap.Width, frameBitmap.Height)
                mask.Dispose()
                frameBitmap.MakeTransparent(Color.White)
            End If
            gr.DrawImage(frameBitmap, Int(pixelsPerMm * Panel10.Left), Int(pixelsPerMm * Panel10.Top), Int(pixelsPerMm * Panel10.Width), Int(pixelsPerMm * Panel10.Height))
            frameGraphics.Dispose() : frameBitmap.Dispose()
        End If
        ' Only captions with text are drawn. Each one builds a fresh brush from the box's
        ' ForeColor and a font scaled from the box's size, and frees both once the string is
        ' drawn.
        If TextBox1.Text <> "" Then
            newBrush = New SolidBrush(TextBox1.ForeColor)
            ' These Ifs map TextAlign onto the shared StringFormat; Near and Far mean left and
            ' right for left-to-right text.
            If TextBox1.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox1.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox1.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            ' Int truncates the scaled size, so 8.25 pt at pixelsPerMm 3 gives 24, not 24.75. A
            ' product below 1 gives size 0, and the Font constructor then fails into the error
            ' handler.
            newFont = New Font(TextBox1.Font.FontFamily, Int(TextBox1.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox1.Font.Style, GraphicsUnit.Point)
            ' The text is laid out inside the caption box scaled by pixelsPerMm and wraps within
            ' that width.
            gr.DrawString(TextBox1.Text, newFont, newBrush, New RectangleF(Int(TextBox1.Left * pixelsPerMm), Int(TextBox1.Top * pixelsPerMm), Int(TextBox1.Width * pixelsPerMm), Int(TextBox1.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If
        ' Captions 2 to 10 repeat caption 1's steps with their own box, and a later caption covers
        ' an earlier one where boxes overlap.
        If TextBox2.Text <> "" Then
            newBrush = New SolidBrush(TextBox2.ForeColor)
            If TextBox2.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox2.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox2.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox2.Font.FontFamily, Int(TextBox2.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox2.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox2.Text, newFont, newBrush, New RectangleF(Int(TextBox2.Left * pixelsPerMm), Int(TextBox2.Top * pixelsPerMm), Int(TextBox2.Width * pixelsPerMm), Int(TextBox2.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If
        If TextBox3.Text <> "" Then
            newBrush = New SolidBrush(TextBox3.ForeColor)
            If TextBox3.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox3.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox3.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox3.Font.FontFamily, Int(TextBox3.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox3.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox3.Text, newFont, newBrush, New RectangleF(Int(TextBox3.Left * pixelsPerMm), Int(TextBox3.Top * pixelsPerMm), Int(TextBox3.Width * pixelsPerMm), Int(TextBox3.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If
        If TextBox4.Text <> "" Then
            newBrush = New SolidBrush(TextBox4.ForeColor)
            If TextBox4.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox4.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox4.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox4.Font.FontFamily, Int(TextBox4.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox4.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox4.Text, newFont, newBrush, New RectangleF(Int(TextBox4.Left * pixelsPerMm), Int(TextBox4.Top * pixelsPerMm), Int(TextBox4.Width * pixelsPerMm), Int(TextBox4.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If
        If TextBox5.Text <> "" Then
            newBrush = New SolidBrush(TextBox5.ForeColor)
            If TextBox5.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox5.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox5.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox5.Font.FontFamily, Int(TextBox5.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox5.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox5.Text, newFont, newBrush, New RectangleF(Int(TextBox5.Left * pixelsPerMm), Int(TextBox5.Top * pixelsPerMm), Int(TextBox5.Width * pixelsPerMm), Int(TextBox5.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If
        If TextBox6.Text <> "" Then
            newBrush = New SolidBrush(TextBox6.ForeColor)
            If TextBox6.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox6.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox6.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox6.Font.FontFamily, Int(TextBox6.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox6.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox6.Text, newFont, newBrush, New RectangleF(Int(TextBox6.Left * pixelsPerMm), Int(TextBox6.Top * pixelsPerMm), Int(TextBox6.Width * pixelsPerMm), Int(TextBox6.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If
        If TextBox7.Text <> "" Then
            newBrush = New SolidBrush(TextBox7.ForeColor)
            If TextBox7.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox7.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox7.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox7.Font.FontFamily, Int(TextBox7.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox7.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox7.Text, newFont, newBrush, New RectangleF(Int(TextBox7.Left * pixelsPerMm), Int(TextBox7.Top * pixelsPerMm), Int(TextBox7.Width * pixelsPerMm), Int(TextBox7.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If
        If TextBox8.Text <> "" Then
            newBrush = New SolidBrush(TextBox8.ForeColor)
            If TextBox8.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox8.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox8.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox8.Font.FontFamily, Int(TextBox8.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox8.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox8.Text, newFont, newBrush, New RectangleF(Int(TextBox8.Left * pixelsPerMm), Int(TextBox8.Top * pixelsPerMm), Int(TextBox8.Width * pixelsPerMm), Int(TextBox8.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If

        If TextBox9.Text <> "" Then
            newBrush = New SolidBrush(TextBox9.ForeColor)
            If TextBox9.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox9.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox9.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox9.Font.FontFamily, Int(TextBox9.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox9.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox9.Text, newFont, newBrush, New RectangleF(Int(TextBox9.Left * pixelsPerMm), Int(TextBox9.Top * pixelsPerMm), Int(TextBox9.Width * pixelsPerMm), Int(TextBox9.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If

        ' Caption 10 is the last drawing step, so it lies above every photo and every other
        ' caption.
        If TextBox10.Text <> "" Then
            newBrush = New SolidBrush(TextBox10.ForeColor)
            If TextBox10.TextAlign = HorizontalAlignment.Left Then sf.Alignment = StringAlignment.Near
            If TextBox10.TextAlign = HorizontalAlignment.Center Then sf.Alignment = StringAlignment.Center
            If TextBox10.TextAlign = HorizontalAlignment.Right Then sf.Alignment = StringAlignment.Far
            newFont = New Font(TextBox10.Font.FontFamily, Int(TextBox10.Font.SizeInPoints * Convert.ToSingle(pixelsPerMm)), TextBox10.Font.Style, GraphicsUnit.Point)
            gr.DrawString(TextBox10.Text, newFont, newBrush, New RectangleF(Int(TextBox10.Left * pixelsPerMm), Int(TextBox10.Top * pixelsPerMm), Int(TextBox10.Width * pixelsPerMm), Int(TextBox10.Height * pixelsPerMm)), sf)
            newFont.Dispose() : newBrush.Dispose()
        End If

        gr.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' The output folder is created on the desktop when it is missing, because the Save below
        ' needs it to exist.
        If Not My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.Desktop & "/MyPhotoCaptures") Then
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Desktop & "/MyPhotoCaptures")
        End If
        ' The name is the four-digit year, then two-digit month, day, 24-hour hour, minute and
        ' second, followed by .png. Two saves within the same second produce the same name.
        picname = "/MyPhotoCaptures/" & Date.Today.Year & Date.Today.Month.ToString("00") & Date.Today.Day.ToString("00") & Date.Now.Hour.ToString("00") & Date.Now.Minute.ToString("00") & Date.Now.Second.ToString("00") & ".png"
        ' The PNG keeps the full scaled size. Because the white fill sits under every layer, the
        ' saved image comes out fully opaque.
        bm.Save(My.Computer.FileSystem.SpecialDirectories.Desktop & picname, System.Drawing.Imaging.ImageFormat.Png)
        ' The page graphics and bitmap are freed here, on the success path only.
        gr.Dispose() : bm.Dispose()
        ' The message shows the path below the desktop folder, using the same picname that was
        ' just saved.
        MsgBox("Successfuly saved to: ...\Desktop" & picname)

        ' Exit Sub keeps the success path from falling through into the failure message below.
        Exit Sub
' Reached from any run-time error after On Error, such as a zero-sized bitmap, a missing mask file
' or a font size of 0. The message gives no cause, and the Sub ends here with no file written.
save_failed:
        MsgBox("Sorry! For some unknown error it was not possible to save the image...")


    End Sub

End Class
