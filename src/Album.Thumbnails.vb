' Builds small coloured previews of page template files and stacks them down listPanel.
' is_valid_template reads the file's key=value lines and rejects bad page, textbox or image lines,
' and draw_thumb reads the file again only after that check passes. In draw_thumb a page line
' creates the pic bitmap and the thumbMask overlay, which are shared fields, and each later image
' line paints one coloured box onto them. The finished pic becomes a PictureBox placed at
' next_thumb_top, and next_thumb_top then moves down by the preview's height so the next call
' stacks below it.
Imports System.Drawing.Drawing2D

Partial Public Class Album

#Region " Private Function "


    ''' <summary>
    ''' Returns False at the first malformed page, textbox or image line, and for a file with no
    ''' page line before its image lines or none at all, which draw_thumb needs. A missing file
    ''' leaves the result True.
    ''' </summary>
    Private Function is_valid_template(ByVal templateFile As String) As Boolean
        is_valid_template = True
        If My.Computer.FileSystem.FileExists(templateFile) Then
            Dim content As String = My.Computer.FileSystem.ReadAllText(templateFile)
            Dim lines As System.Array = content.Split(vbNewLine)
            Dim fields As System.Array
            Dim paged As Boolean = False
            For Each entry As String In lines
                ' Lines of six or fewer characters are skipped, so blank lines and short stray
                ' text never fail the check.
                If entry.Length > 6 Then
                    Dim keyValue As System.Array = entry.Split("=")
                    ' The key's first character is dropped before the case-insensitive comparison,
                    ' so "xpage" matches while a bare "page" becomes "age" and is ignored.
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "page" Then
                        fields = keyValue.GetValue(1).split(",")
                        paged = True
                        ' A page line needs at least two fields: field 0 is the layout number 0 to
                        ' 6 that draw_thumb turns into a preview size, and field 1 must be 3 to 8.
                        ' Further fields, such as the mask number draw_thumb reads from field 3,
                        ' are not checked.
                        If fields.Length > 1 Then
                            If get_integer(fields.GetValue(0)) < 0 Or get_integer(fields.GetValue(0)) > 6 Then is_valid_template = False : Exit Function
                            If get_integer(fields.GetValue(1)) < 3 Or get_integer(fields.GetValue(1)) > 8 Then is_valid_template = False : Exit Function
                        Else
                            is_valid_template = False : Exit Function
                        End If
                    End If
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "textbox" Then
                        fields = keyValue.GetValue(1).split(",")
                        ' A textbox line needs exactly ten fields. Field 4 must have at least two
                        ' characters, fields 6 and 7 are limited to 0-3 and 0-2, and fields 5 to 9
                        ' are read as draw_template reads them, so text that is no number gives -1.
                        If fields.Length = 10 Then
                            If get_pixels(fields.GetValue(0)) < 0 Then is_valid_template = False : Exit Function
                            If get_pixels(fields.GetValue(1)) < 0 Then is_valid_template = False : Exit Function
                            If get_pixels(fields.GetValue(2)) < 0 Then is_valid_template = False : Exit Function
                            If get_pixels(fields.GetValue(3)) < 0 Then is_valid_template = False : Exit Function
                            ' Field 4 is only checked for length, never read as a number.
                            If fields.GetValue(4).length < 2 Then is_valid_template = False : Exit Function
                            If get_pixels(fields.GetValue(5)) < 0 Then is_valid_template = False : Exit Function
                            If get_integer(fields.GetValue(6)) < 0 Or get_integer(fields.GetValue(6)) > 3 Then is_valid_template = False : Exit Function
                            If get_integer(fields.GetValue(7)) < 0 Or get_integer(fields.GetValue(7)) > 2 Then is_valid_template = False : Exit Function
                            If get_integer(fields.GetValue(8)) < 0 Then is_valid_template = False : Exit Function
                            If get_integer(fields.GetValue(9)) < 0 Then is_valid_template = False : Exit Function
                        Else
                            is_valid_template = False : Exit Function
                        End If
                    End If
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "image" Then
                        fields = keyValue.GetValue(1).split(",")
                        ' An image line needs a page line before it, and exactly five fields: four
                        ' box values, then a mask number.
                        If Not paged Then is_valid_template = False : Exit Function
                        If fields.Length = 5 Then
                            If get_pixels(fields.GetValue(0)) < 0 Then is_valid_template = False : Exit Function
                            If get_pixels(fields.GetValue(1)) < 0 Then is_valid_template = False : Exit Function
                            If get_pixels(fields.GetValue(2)) < 0 Then is_valid_template = False : Exit Function
                            If get_pixels(fields.GetValue(3)) < 0 Then is_valid_template = False : Exit Function
                            ' A mask number of 0 passes here, and draw_thumb draws a box mask only
                            ' when this field is above 0.
                            If get_integer(fields.GetValue(4)) < 0 Then is_valid_template = False : Exit Function
                        Else
                            is_valid_template = False : Exit Function
                        End If
                    End If
                End If
            Next
            If Not paged Then is_valid_template = False
        End If
    End Function
    ''' <summary>
    ''' Adds one preview of the template in templateFile to listPanel, below the previous preview.
    ''' </summary>
    Private Sub draw_thumb(ByVal templateFile As String)
        ' validTemplate becomes 1 only when the file exists and passes is_valid_template. The
        ' existence test is needed because is_valid_template returns True for a missing file,
        ' which would otherwise let ReadAllText run on it.
        Dim validTemplate As Integer
        validTemplate = 0
        ' Invalid or missing templates add nothing, and next_thumb_top stays the same.
        If My.Computer.FileSystem.FileExists(templateFile) AndAlso is_valid_template(templateFile) Then validTemplate = 1
        If validTemplate = 1 Then
            Dim content As String = My.Computer.FileSystem.ReadAllText(templateFile)
            ' Lines are split and keys matched exactly as in is_valid_template, so the lines that
            ' were validated are the same lines drawn here.
            Dim lines As System.Array = content.Split(vbNewLine)
            Dim fields As System.Array
            Dim G As Graphics
            Dim G2 As Graphics
            Dim fnt As New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point)
            Dim fmt As New StringFormat()
            ' The A4 default never shows for a valid file, since each page line sets paperLabel in
            ' its layout branch.
            Dim paperLabel As String = "A4"
            Dim colourIndex As Integer = 0
            Dim boxColours(15) As Brush
            boxColours(0) = Brushes.Violet
            boxColours(1) = Brushes.DarkViolet
            boxColours(2) = Brushes.Indigo
            boxColours(3) = Brushes.Navy
            boxColours(4) = Brushes.Blue
            boxColours(5) = Brushes.DodgerBlue
            boxColours(6) = Brushes.LightSeaGreen
            boxColours(7) = Brushes.SeaGreen
            boxColours(8) = Brushes.ForestGreen
            boxColours(9) = Brushes.OliveDrab
            boxColours(10) = Brushes.YellowGreen
            boxColours(11) = Brushes.Goldenrod
            boxColours(12) = Brushes.Orange
            boxColours(13) = Brushes.Chocolate
            boxColours(14) = Brushes.Tomato
            boxColours(15) = Brushes.Red
            fmt.Alignment = StringAlignment.Near

            For Each entry As String In lines
                If entry.Length > 6 Then
                    Dim keyValue As System.Array = entry.Split("=")
#Region "Page"
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "page" Then
                        fields = keyValue.GetValue(1).split(",")
                        ' Field 0 picks the preview size and label: 0 and 1 give Letter at 93x120
                        ' and 120x93, 2 and 3 give A4 at 91x128 and 128x91, 4 and 5 give A5 at
                        ' 46x128 and 128x46, and 6 gives SQ at 91x91. Each branch starts a new
                        ' white pic, so any boxes drawn after an earlier page line are dropped.
                        If get_integer(fields.GetValue(0)) = 0 Then
                            pic = New Bitmap(93, 120)
                            G = Graphics.FromImage(pic)
                            G.FillRectangle(Brushes.White, New RectangleF(0, 0, 93, 120))
                            paperLabel = "Letter"
                        End If
                        If get_integer(fields.GetValue(0)) = 1 Then
                            pic = New Bitmap(120, 93)
                            G = Graphics.FromImage(pic)
                            G.FillRectangle(Brushes.White, New RectangleF(0, 0, 120, 93))
                            paperLabel = "Letter"
                        End If
                        If get_integer(fields.GetValue(0)) = 2 Then
                            pic = New Bitmap(91, 128)
                            G = Graphics.FromImage(pic)
                            G.FillRectangle(Brushes.White, New RectangleF(0, 0, 91, 128))
                            paperLabel = "A4"
                        End If
                        If get_integer(fields.GetValue(0)) = 3 Then
                            pic = New Bitmap(128, 91)
                            G = Graphics.FromImage(pic)
                            G.FillRectangle(Brushes.White, New RectangleF(0, 0, 128, 91))
                            paperLabel = "A4"
                        End If
                        If get_integer(fields.GetValue(0)) = 4 Then
                            pic = New Bitmap(46, 128)
                            G = Graphics.FromImage(pic)
                            G.FillRectangle(Brushes.White, New RectangleF(0, 0, 46, 128))
                            paperLabel = "A5"
                        End If
                        If get_integer(fields.GetValue(0)) = 5 Then
                            pic = New Bitmap(128, 46)
                            G = Graphics.FromImage(pic)
                            G.FillRectangle(Brushes.White, New RectangleF(0, 0, 128, 46))
                            paperLabel = "A5"
                        End If
                        If get_integer(fields.GetValue(0)) = 6 Then
                            pic = New Bitmap(91, 91)
                            G = Graphics.FromImage(pic)
                            G.FillRectangle(Brushes.White, New RectangleF(0, 0, 91, 91))
                            paperLabel = "SQ"
                        End If
                        ' Validation limits field 0 to 0-6, so one of the branches above has set G
                        ' before it is disposed.
                        G.Dispose()
                        ' thumbMask is a new 32-bit ARGB bitmap the size of pic and stays fully
                        ' transparent until a mask is drawn onto it. When no mask file is found,
                        ' drawing it under each box changes nothing.
                        thumbMask = New Drawing.Bitmap(pic.Width, pic.Height, Imaging.PixelFormat.Format32bppArgb)
                        G2 = Graphics.FromImage(thumbMask)

                        ' A fourth page field names a mask in the temp folder's 109masks
                        ' directory. The .png is tried before the .gif, the mask is stretched over
                        ' the whole preview, and Using releases the file after drawing.
                        If fields.Length > 3 Then
                            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".png") Then
                                Using mask As Image = Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".png")
                                    G2.DrawImage(mask, New RectangleF(0, 0, pic.Width, pic.Height))
                                End Using
                            ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".gif") Then
                                Using mask As Image = Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".gif")
                                    G2.DrawImage(mask, New RectangleF(0, 0, pic.Width, pic.Height))
                                End Using
                            End If
                        End If
                        G2.Dispose()

                    End If
#End Region

                    ' Image lines draw on pic and thumbMask from the most recent page line, so a
                    ' page line must come first.
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "image" Then
                        fields = keyValue.GetValue(1).split(",")
                        ' Before its box is filled, each image line draws thumbMask over pic, so
                        ' the box lies on top of the page mask. The box's four values are read
                        ' with get_thumb_pixels, not the get_pixels that validation used.
                        G = Graphics.FromImage(pic)
                        G.SmoothingMode = SmoothingMode.HighQuality
                        G.DrawImage(thumbMask, 0, 0, pic.Width, pic.Height)
                        G.FillRectangle(boxColours.GetValue(colourIndex), New RectangleF(get_thumb_pixels(fields.GetValue(0)), get_thumb_pixels(fields.GetValue(1)), get_thumb_pixels(fields.GetValue(2)), get_thumb_pixels(fields.GetValue(3))))
                        ' A box mask is drawn only when field 4 is above 0. Like the page mask it
                        ' is tried as .png then .gif, and it is drawn one unit wider and taller
                        ' than the filled box.
                        If get_pixels(fields.GetValue(4)) > 0 Then
                            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") Then
                                Using mask As Image = Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                    G.DrawImage(mask, New RectangleF(get_thumb_pixels(fields.GetValue(0)), get_thumb_pixels(fields.GetValue(1)), get_thumb_pixels(fields.GetValue(2)) + 1, get_thumb_pixels(fields.GetValue(3)) + 1))
                                End Using
                            ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") Then
                                Using mask As Image = Drawing.Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                    G.DrawImage(mask, New RectangleF(get_thumb_pixels(fields.GetValue(0)), get_thumb_pixels(fields.GetValue(1)), get_thumb_pixels(fields.GetValue(2)) + 1, get_thumb_pixels(fields.GetValue(3)) + 1))
                                End Using
                            End If
                        End If
                        ' The border and paper label are redrawn after every box so they stay
                        ' above all boxes. A page with no image lines gets neither.
                        G.DrawRectangle(Pens.SlateGray, New Rectangle(0, 0, pic.Width - 1, pic.Height - 1))
                        G.DrawString(paperLabel, fnt, Brushes.Maroon, New RectangleF(1, 1, pic.Width - 1, pic.Height - 1), fmt)
                        G.Dispose()
                        ' colourIndex wraps at 12, so boxes use boxColours(0) to boxColours(11) in
                        ' turn, and the thirteenth image line uses boxColours(0) again.
                        colourIndex = colourIndex + 1
                        If colourIndex >= 12 Then colourIndex = 0
                    End If

                End If
            Next
            fnt.Dispose() : fmt.Dispose()
            Randomize()
            ' Rnd returns at least 0 and less than 1, so randomNumber is 1 to 6 and the preview's
            ' left edge falls between 5 and 10.
            Dim randomNumber As Integer = Int((6 * Rnd()) + 1)
            Dim thumb As PictureBox
            thumb = New PictureBox
            thumb.BackgroundImageLayout = ImageLayout.Stretch
            thumb.Location = New Point(4 + randomNumber, next_thumb_top)
            thumb.Name = "Thumb" & tempind
            ' The control is exactly the size of pic, so the stretch settings leave the image at
            ' its own scale.
            thumb.Size = New Size(pic.Width, pic.Height)
            thumb.SizeMode = PictureBoxSizeMode.StretchImage
            ' Each page line assigns a new Bitmap to pic, so this control keeps its own image when
            ' a later call draws the next template.
            thumb.BackgroundImage = pic
            ' The template path stays with the control in Tag, alongside the double-click and
            ' mouse handlers attached below.
            thumb.Tag = templateFile
            AddHandler thumb.DoubleClick, AddressOf Thumb_doubleclick
            AddHandler thumb.MouseEnter, AddressOf Thumb_mouseEnter
            AddHandler thumb.MouseLeave, AddressOf Thumb_mouseLeave
            listPanel.Controls.Add(thumb)
            ' The next preview starts three pixels below this one, so an A4 portrait preview 128
            ' high moves next_thumb_top down by 131.
            next_thumb_top = next_thumb_top + 3 + pic.Height
        End If
    End Sub
#End Region
End Class
