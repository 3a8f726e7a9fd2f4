' Builds a small preview bitmap of a page template and adds it to listPanel as a clickable
' PictureBox. draw_thumb2 reads the template text line by line. A page line creates the white page
' bitmap in the shared pic field and a mask layer in thumbMask. Each later image line paints a
' coloured slot, an optional slot mask, the border, the paper label and the stop icon onto pic.
' Masks are looked up by number in a 109masks folder under the system temp directory, PNG first
' and GIF second. When the loop ends, pic becomes the thumbnail's background and next_thumb_top
' moves down so the next thumbnail stacks below it.
Imports System.Drawing.Drawing2D

Partial Public Class Album

    ''' <summary>
    ''' Reads templateFile, draws its thumbnail into pic and appends it to listPanel, using
    ''' next_thumb_top for the vertical position and tempind for the control name.
    ''' </summary>
    Private Sub draw_thumb2(ByVal templateFile As String)

        Dim validTemplate As Integer
        ' If the file is missing or fails is_valid_template, no thumbnail is added and
        ' next_thumb_top is left unchanged.
        If My.Computer.FileSystem.FileExists(templateFile) = True AndAlso is_valid_template(templateFile) = True Then
            validTemplate = 1
        Else : validTemplate = 0
        End If

        If validTemplate = 1 Then

            ' Splitting only on carriage return leaves a line feed at the start of every line
            ' after the first, which is why the key checks below drop the first character with
            ' Substring(1).
            Dim lines As Array = My.Computer.FileSystem.ReadAllText(templateFile).Split(Global.Microsoft.VisualBasic.ChrW(13)) 'One line, faster way

            Dim keyValue As Array
            Dim fields As Array

            'One bitmap for proper ratio
            Dim fnt As Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point)
            ' Near alignment with the label rectangle starting at (1,1) puts the paper label in
            ' the top-left corner.
            Dim Layout As StringFormat = New StringFormat
            Layout.Alignment = StringAlignment.Near
            Dim paperLabel As String = "A4"
            Dim colourIndex As Integer = 0
            ' The list holds sixteen brushes, but colourIndex wraps at 12, so only Violet through
            ' Goldenrod are ever used.
            Dim ColorList As System.Drawing.Brush() = {Brushes.Violet, Brushes.DarkViolet, Brushes.Indigo, Brushes.Navy, Brushes.Blue, Brushes.DodgerBlue, Brushes.LightSeaGreen, Brushes.SeaGreen, Brushes.ForestGreen, Brushes.OliveDrab, Brushes.YellowGreen, Brushes.Goldenrod, Brushes.Orange, Brushes.Chocolate, Brushes.Tomato, Brushes.Red}


            For Each Line As String In lines
                ' Lines of six characters or fewer are skipped; keyValue holds the text before and
                ' after each '='.
                If Line.Length > 6 Then
                    keyValue = Line.Split("=")

                    ' Link
                    '--------------------
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "page" Then 'page #,separated($colums lines except images), Image $filename with extension
                        ' fields(0) picks the paper shape, 0 to 6, and fields(3), when present, is
                        ' the number of a full-page mask image.
                        fields = keyValue.GetValue(1).split(",")
                        ' Sizes are in thumbnail pixels: 93x120 follows the 8.5 by 11 inch Letter
                        ' ratio and 91x128 is close to A4's 210 by 297 mm; each landscape code
                        ' swaps width and height.
                        If get_integer(fields.GetValue(0)) = 0 Then 'Letter portrait
                            pic = New Bitmap(93, 120)
                            Dim gpic As Graphics = Graphics.FromImage(pic)
                            gpic.FillRectangle(Brushes.White, New RectangleF(0, 0, 93, 120))
                            gpic.Dispose()
                            paperLabel = "Letter"
                        End If
                        If get_integer(fields.GetValue(0)) = 1 Then 'Letter landscape
                            pic = New Bitmap(120, 93)
                            Dim gpic As Graphics = Graphics.FromImage(pic)
                            gpic.FillRectangle(Brushes.White, New RectangleF(0, 0, 120, 93))
                            gpic.Dispose()
                            paperLabel = "Letter"
                        End If
                        If get_integer(fields.GetValue(0)) = 2 Then 'A4 portrait
                            pic = New Bitmap(91, 128)
                            Dim gpic As Graphics = Graphics.FromImage(pic)
                            gpic.FillRectangle(Brushes.White, New RectangleF(0, 0, 91, 128))
                            gpic.Dispose()
                            paperLabel = "A4"
                        End If
                        If get_integer(fields.GetValue(0)) = 3 Then 'A4 landscape
                            pic = New Bitmap(128, 91)
                            Dim gpic As Graphics = Graphics.FromImage(pic)
                            gpic.FillRectangle(Brushes.White, New RectangleF(0, 0, 128, 91))
                            gpic.Dispose()
                            paperLabel = "A4"
                        End If
                        If get_integer(fields.GetValue(0)) = 4 Then 'A5 portrait
                            pic = New Bitmap(46, 128)
                            Dim gpic As Graphics = Graphics.FromImage(pic)
                            gpic.FillRectangle(Brushes.White, New RectangleF(0, 0, 46, 128))
                            gpic.Dispose()
                            paperLabel = "A5"
                        End If
                        If get_integer(fields.GetValue(0)) = 5 Then 'A5 landscape
                            pic = New Bitmap(128, 46)
                            Dim gpic As Graphics = Graphics.FromImage(pic)
                            gpic.FillRectangle(Brushes.White, New RectangleF(0, 0, 128, 46))
                            gpic.Dispose()
                            paperLabel = "A5"
                        End If
                        If get_integer(fields.GetValue(0)) = 6 Then 'square
                            pic = New Bitmap(91, 91)
                            Dim gpic As Graphics = Graphics.FromImage(pic)
                            gpic.FillRectangle(Brushes.White, New RectangleF(0, 0, 91, 91))
                            gpic.Dispose()

                            paperLabel = "SQ"
                        End If

                        ' thumbMask is a transparent layer the size of pic. It holds only the page
                        ' mask and is painted under each slot later.
                        thumbMask = New Bitmap(pic.Width, pic.Height, Imaging.PixelFormat.Format32bppArgb)
                        Dim gpx As Graphics = Graphics.FromImage(thumbMask)
                        If fields.Length > 3 Then
                            ' The mask is stretched over the whole page; if neither the .png nor
                            ' the .gif exists, thumbMask stays fully transparent.
                            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".png") Then
                                Using mask As Image = System.Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".png")
                                    gpx.DrawImage(mask, New RectangleF(0, 0, pic.Width, pic.Height))
                                End Using

                            ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".gif") Then
                                Using mask As Image = System.Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".gif")
                                    gpx.DrawImage(mask, New RectangleF(0, 0, pic.Width, pic.Height))
                                End Using

                            End If

                        End If
                        ' Disposing gpx only releases the drawing surface; thumbMask keeps what
                        ' was drawn on it.
                        gpx.Dispose()
                    End If
                    ' Image
                    '---------------------------
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "image" Then
                        ' Image lines draw onto pic and thumbMask, so they only work after a page
                        ' line has created them.
                        fields = keyValue.GetValue(1).split(",")

                        Dim g As Graphics = Graphics.FromImage(pic)

                        g.SmoothingMode = SmoothingMode.HighQuality
                        ' The page mask is painted again before each slot, so the new slot's fill
                        ' always lies above it.
                        g.DrawImage(thumbMask, 0, 0, pic.Width, pic.Height)

                        ' fields(0) to fields(3) are the slot's left, top, width and height,
                        ' converted by get_thumb_pixels; the first image line fills with Violet,
                        ' the second with DarkViolet.
                        g.FillRectangle(ColorList.GetValue(colourIndex), New RectangleF(get_thumb_pixels(fields.GetValue(0)), get_thumb_pixels(fields.GetValue(1)), get_thumb_pixels(fields.GetValue(2)), get_thumb_pixels(fields.GetValue(3))))
                        ' fields(4) is an optional slot mask number, and a value that get_pixels
                        ' reads as zero or less means no mask; the mask is drawn one pixel wider
                        ' and taller than the fill.
                        If get_pixels(fields.GetValue(4)) > 0 Then
                            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") Then
                                Using mask As Image = System.Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                    g.DrawImage(mask, New RectangleF(get_thumb_pixels(fields.GetValue(0)), get_thumb_pixels(fields.GetValue(1)), get_thumb_pixels(fields.GetValue(2)) + 1, get_thumb_pixels(fields.GetValue(3)) + 1))
                                End Using

                            ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") Then
                                Using mask As Image = System.Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                    g.DrawImage(mask, New RectangleF(get_thumb_pixels(fields.GetValue(0)), get_thumb_pixels(fields.GetValue(1)), get_thumb_pixels(fields.GetValue(2)) + 1, get_thumb_pixels(fields.GetValue(3)) + 1))
                                End Using

                            End If
                        End If
                        ' Using width and height minus one keeps the one-pixel border inside the
                        ' bitmap on the right and bottom edges.
                        g.DrawRectangle(System.Drawing.Pens.SlateGray, New Rectangle(0, 0, pic.Width - 1, pic.Height - 1))

                        ' Border, label and icon are redrawn after every slot, so they stay above
                        ' all the fills.
                        g.DrawString(paperLabel, fnt, Brushes.Maroon, New RectangleF(1, 1, pic.Width - 1, pic.Height - 1), Layout)

                        ' The icon is a fixed 64x64, so on short pages such as A5 landscape (46
                        ' pixels high) it is cut off at the bottom edge.
                        g.DrawImage(My.Resources._stop, 1, 1, 64, 64)
                        g.Dispose()

                        colourIndex = colourIndex + 1
                        ' After twelve slots the colours repeat: the 13th image line gets index 0,
                        ' Violet, again.
                        If colourIndex >= 12 Then colourIndex = 0
                    End If
                End If

            Next Line
            fnt.Dispose() : Layout.Dispose()
            Randomize()
            ' Int(6 * Rnd() + 1) yields 1 to 6, so the thumbnail's left edge lands between 5 and
            ' 10 pixels, staggering stacked thumbnails slightly.
            Dim randomNumber As Integer = Int((6 * Rnd()) + 1)


            'Add control to listpanel
            'Just Thumbnail
            Dim thumb As New PictureBox
            thumb.BackgroundImageLayout = ImageLayout.Stretch
            thumb.Location = New Point(CInt(4 + randomNumber), next_thumb_top)
            thumb.Name = "Thumb" & CStr(tempind)
            ' The box is the same size as the bitmap, so the stretch settings show it at its own
            ' scale.
            thumb.Size = New Size(pic.Width, pic.Height)
            thumb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage

            thumb.BackgroundImage = pic
            ' The template path goes with the control in Tag, where the double-click and mouse
            ' handlers can reach it.
            thumb.Tag = templateFile
            AddHandler thumb.DoubleClick, AddressOf Thumb2_doubleclick
            AddHandler thumb.MouseEnter, AddressOf Thumb2_mouseEnter
            AddHandler thumb.MouseLeave, AddressOf Thumb2_mouseLeave
            Me.listPanel.Controls.Add(thumb)

            ' For example, an A4 portrait thumbnail placed at top 10 moves next_thumb_top to 141,
            ' which leaves a 3-pixel gap before the next one.
            next_thumb_top = next_thumb_top + 3 + pic.Height
        End If
    End Sub

End Class
