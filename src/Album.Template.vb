Imports System.Drawing.Printing

Partial Public Class Album

#Region "Templates"
#Region "Draw templates"
    ''' <summary>
    ''' Reads a template file and lays out the page. A page entry sets the paper and the screen
    ''' scale. Each image entry fills the next of ten photo frames, and each textbox entry fills the
    ''' next of ten text boxes. Frames and text boxes the file does not name keep their prior state,
    ''' because nothing is reset here. Does nothing if the file is missing or is_valid_template
    ''' rejects it.
    ''' </summary>
    Private Sub draw_template(ByVal templateFile As String)
        ' The value comes from a single test: the file must exist and pass is_valid_template.
        ' Because AndAlso stops at the first false operand, is_valid_template is never called for
        ' a path that does not exist.
        Dim validTemplate As Integer
        ' validTemplate is 1 or 0 and is tested as a Boolean below, where nonzero counts as true.
        If My.Computer.FileSystem.FileExists(templateFile) AndAlso is_valid_template(templateFile) Then validTemplate = 1 Else validTemplate = 0
        ' Everything below runs only for an accepted template. A missing or rejected file leaves
        ' the form exactly as it was, including whether printPage is visible.
        If validTemplate Then
            ' The page is shown before any entry is read. This method has no error handler, so an
            ' entry that throws later leaves the page shown with only the earlier entries applied.
            ' The exception then goes back to the caller.
            printPage.Visible = True
            ' PrinterResolutions is the current printer's own list. This takes its third entry, or
            ' its last when it reports fewer.
            Dim resolutions As PrinterSettings.PrinterResolutionCollection = PrintDocument1.PrinterSettings.PrinterResolutions
            ' With one reported resolution, Math.Min picks index 0; with five, it picks index 2.
            ' An empty list leaves the printer resolution as it was.
            If resolutions.Count > 0 Then PrintDocument1.DefaultPageSettings.PrinterResolution = resolutions(Math.Min(2, resolutions.Count - 1))
            ' doc is the untyped Array that Split returns, so each element is read back through
            ' the String loop variable below.
            Dim doc As Array
            ' Splitting on carriage return only leaves the line feed of a CRLF file at the start
            ' of every line after the first. The Substring(1) key checks below rely on that one
            ' leading character.
            doc = My.Computer.FileSystem.ReadAllText(templateFile).Split(Chr(13))
            ' Both arrays are untyped, so calls such as GetValue(1).split are resolved at run
            ' time. A matching key with no "=" after it leaves keyValue with one element, and
            ' GetValue(1) then throws. A space before the "=" stays part of the key and stops it
            ' from matching.
            Dim keyValue As Array, fields As Array
            ' The frame colour index starts at 0, and both slot counters start at 1, so the first
            ' image entry fills frame 1 and the first textbox entry fills TextBox1. All three are
            ' locals, so every call starts again from the first slots.
            Dim colourIndex As Integer = 0, textbox_no As Integer = 1, picture_no As Integer = 1
            ' Apart from the first, each line still carries its leading line feed and any trailing
            ' spaces, and both count toward the length test below.
            Dim line As String
            ' Slots are handed out in file order, so the order of entries in the file decides
            ' which frame and which text box each one fills.
            For Each line In doc
                ' Lines of six characters or fewer are skipped, including blank lines that hold
                ' only a line feed.
                If line.Length > 6 Then
                    ' Only the text before the first "=" and the part right after it are used.
                    ' Anything after a second "=" is dropped.
                    keyValue = line.Split("=")
                    ' Keys are matched case-insensitively after dropping their first character, so
                    ' the first line of the file only matches if it also begins with one extra
                    ' character. A line that starts with "=" has an empty key, and Substring(1)
                    ' throws on it.
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "page" Then
                        ' Page fields are 0 paper code, 1 scale, 2 bkgMode index and 3
                        ' background mask number. At least two fields are needed, and the mask
                        ' step only runs with four or more.
                        fields = keyValue.GetValue(1).split(",")
                        ' pixelsPerMm turns millimetres into on-screen pixels at half of field 1. If
                        ' get_integer returns 4, pixelsPerMm is 2 and Letter shows as 432 x 558
                        ' pixels.
                        pixelsPerMm = CDec(get_integer(fields.GetValue(1)) / 2)
                        ' Codes 0 to 6 pick the paper. Any other code leaves the page size,
                        ' printer paper and titles as they were. The tests are separate Ifs, but
                        ' at most one code can match.
                        If get_integer(fields.GetValue(0)) = 0 Then
                            ' CInt rounds the pixel size. At pixelsPerMm 1.25, 279 mm becomes 348.75
                            ' and then 349 pixels.
                            printPage.Width = CInt(216 * pixelsPerMm) : printPage.Height = CInt(279 * pixelsPerMm)
                            ' paper_of finds Letter, A4 or A5 in the current printer's own list,
                            ' wherever its driver puts it.
                            PrintDocument1.DefaultPageSettings.PaperSize = paper_of(PaperKind.Letter)
                            ' Landscape is also set explicitly for portrait codes, because
                            ' DefaultPageSettings keeps its values between templates. A landscape
                            ' page line read earlier would otherwise leave the flag True.
                            PrintDocument1.DefaultPageSettings.Landscape = False
                            ' The window title, pageLabel and status1 change together with the
                            ' paper, so all three describe the last page line whose code matched.
                            Me.Text = "MiteZo - Letter"
                            ' pageLabel takes the short name of the paper. Square pages use "SQ"
                            ' further down.
                            pageLabel.Text = "Letter"
                            ' The status text repeats the millimetre sizes used in the CInt calls
                            ' above, so the two must be changed together.
                            status1.Text = "Paper size: Letter (216 x 279 mm); TIP: Drag & drop photo(s) into rectangle(s)!"
                        End If
                        ' Code 1 uses the same 216 and 279 mm as code 0 with the sides swapped, so
                        ' at pixelsPerMm 2 it gives 558 x 432 pixels instead of 432 x 558.
                        If get_integer(fields.GetValue(0)) = 1 Then
                            printPage.Width = CInt(279 * pixelsPerMm) : printPage.Height = CInt(216 * pixelsPerMm)
                            PrintDocument1.DefaultPageSettings.PaperSize = paper_of(PaperKind.Letter)
                            ' The printer paper stays the same as for portrait and the Landscape
                            ' flag turns the print. The on-screen page swaps width and height by
                            ' itself.
                            PrintDocument1.DefaultPageSettings.Landscape = True

                            ' The title and the label say only "Letter" for both orientations;
                            ' status1 is the only place that names the landscape form.
                            Me.Text = "MiteZo - Letter"
                            pageLabel.Text = "Letter"
                            status1.Text = "Paper size: Letter (Landscape - 279 x 216 mm); TIP: Drag & drop photo(s) into rectangle(s)!"
                        End If
                        ' Code 2 is A4 portrait at 210 x 297 mm. At pixelsPerMm 2 that is a 420 x
                        ' 594 pixel page.
                        If get_integer(fields.GetValue(0)) = 2 Then
                            printPage.Width = CInt(210 * pixelsPerMm) : printPage.Height = CInt(297 * pixelsPerMm)
                            ' A4 is looked up in the same way as Letter. When the printer lists no
                            ' A4 by kind or by name, the paper already set stays in place.
                            PrintDocument1.DefaultPageSettings.PaperSize = paper_of(PaperKind.A4)
                            PrintDocument1.DefaultPageSettings.Landscape = False
                            Me.Text = "MiteZo - A4"
                            pageLabel.Text = "A4"
                            status1.Text = "Paper size: A4 (210 x 297 mm); TIP: Drag & drop photo(s) into rectangle(s)!"
                        End If
                        ' Code 3 swaps the A4 sides to 297 x 210 mm, or 594 x 420 pixels at
                        ' pixelsPerMm 2, and prints on the A4 paper turned by the Landscape flag.
                        If get_integer(fields.GetValue(0)) = 3 Then
                            printPage.Width = CInt(297 * pixelsPerMm) : printPage.Height = CInt(210 * pixelsPerMm)
                            PrintDocument1.DefaultPageSettings.PaperSize = paper_of(PaperKind.A4)
                            PrintDocument1.DefaultPageSettings.Landscape = True

                            ' As with Letter, the title and the label do not mention the
                            ' orientation.
                            Me.Text = "MiteZo - A4"
                            pageLabel.Text = "A4"
                            status1.Text = "Paper size: A4 (Landscape 297 x 210 mm); TIP: Drag & drop photo(s) into rectangle(s)!"
                        End If
                        ' Code 4 is A5 portrait at 148 x 210 mm. At pixelsPerMm 1.25, 148 mm gives
                        ' exactly 185 pixels, and 210 mm gives 262.5, which CInt rounds to the
                        ' even 262.
                        If get_integer(fields.GetValue(0)) = 4 Then
                            printPage.Width = CInt(148 * pixelsPerMm) : printPage.Height = CInt(210 * pixelsPerMm)
                            ' When the printer lists no paper of kind A5 and none named "A5", the
                            ' paper chosen by an earlier page line or by the printer remains.
                            PrintDocument1.DefaultPageSettings.PaperSize = paper_of(PaperKind.A5)
                            PrintDocument1.DefaultPageSettings.Landscape = False
                            Me.Text = "MiteZo - A5"
                            pageLabel.Text = "A5"
                            status1.Text = "Paper size: A5 (148 x 210 mm); TIP: Drag & drop photo(s) into rectangle(s)!"
                        End If
                        ' Code 5 is A5 landscape, 210 x 148 mm, which is 420 x 296 pixels at
                        ' pixelsPerMm 2.
                        If get_integer(fields.GetValue(0)) = 5 Then
                            printPage.Width = CInt(210 * pixelsPerMm) : printPage.Height = CInt(148 * pixelsPerMm)
                            PrintDocument1.DefaultPageSettings.PaperSize = paper_of(PaperKind.A5)
                            PrintDocument1.DefaultPageSettings.Landscape = True

                            Me.Text = "MiteZo - A5"
                            pageLabel.Text = "A5"
                            ' Every status message ends with the same drag-and-drop tip, so only
                            ' the text before the semicolon differs from paper to paper.
                            status1.Text = "Paper size: A5 (Landscape 210 x 148 mm); TIP: Drag & drop photo(s) into rectangle(s)!"
                        End If
                        ' The seven codes are tested one after another, so get_integer runs on
                        ' field 0 seven times for each page line.
                        If get_integer(fields.GetValue(0)) = 6 Then
                            ' Square prints on the same printer paper as A4 portrait. Only the
                            ' on-screen page is cut to 210 x 210.
                            printPage.Width = CInt(210 * pixelsPerMm) : printPage.Height = CInt(210 * pixelsPerMm)
                            PrintDocument1.DefaultPageSettings.PaperSize = paper_of(PaperKind.A4)
                            PrintDocument1.DefaultPageSettings.Landscape = False
                            ' The title and the label say Square and SQ, although the paper
                            ' selected for the printer is A4.
                            Me.Text = "MiteZo - Square"
                            pageLabel.Text = "SQ"
                            status1.Text = "Paper size: Square from A4 (210 x 210 mm); TIP: Drag & drop photo(s) into rectangle(s)!"
                        End If
                        ' The background mask is optional. A page line with three or fewer fields
                        ' keeps the previous background and bkgMode selection.
                        If fields.Length > 3 Then
                            ' Masks are looked up by number as <n>.png, then <n>.gif, in the
                            ' 109masks folder under the temp directory. PNG wins when both exist,
                            ' and when neither exists nothing here changes.
                            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".png") = True Then
                                ' The mask is scaled by printUnitsPerMm / pixelsPerMm and truncated
                                ' by Int. With that ratio at 2, a 1000 x 1400 image becomes 500 x
                                ' 700. A ratio larger than a side gives 0, and the Bitmap
                                ' constructor then throws.
                                Dim pageMask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".png")
                                ' Int truncates rather than rounds, so a 1001-pixel-wide image at
                                ' a ratio of 2 gives 500, not 501. The ratio uses the pixelsPerMm
                                ' just set from field 1 of this same page line.
                                Dim w As Integer = Int(pageMask.Width / (printUnitsPerMm / pixelsPerMm))
                                Dim h As Integer = Int(pageMask.Height / (printUnitsPerMm / pixelsPerMm))
                                ' bm holds the copy at screen scale for printPage. The full-size
                                ' pageMask goes to LabelBackIma, which the save routine draws
                                ' from, so printed and saved backgrounds are not built from this
                                ' reduced copy.
                                Dim bm As New Bitmap(w, h) : Dim g As Graphics = Graphics.FromImage(bm)
                                ' g is needed for this one draw only. bm and pageMask are not
                                ' disposed, because they are handed to printPage and LabelBackIma
                                ' below.
                                g.DrawImage(pageMask, 0, 0, bm.Width, bm.Height) : g.Dispose()
                                ' bkgMode is only set when a mask file is found, and an index
                                ' outside its item list throws. printPage gets the scaled copy,
                                ' while LabelBackIma gets the file at its own size.
                                bkgMode.SelectedIndex = CInt(get_integer(fields.GetValue(2))) : printPage.BackgroundImage = bm : LabelBackIma.Image = pageMask
                            ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".gif") = True Then
                                ' The GIF branch repeats the PNG branch step for step; only the
                                ' extension differs, and it is only reached when no PNG with that
                                ' number exists.
                                Dim pageMask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(3)) & ".gif")
                                Dim w As Integer = Int(pageMask.Width / (printUnitsPerMm / pixelsPerMm))
                                Dim h As Integer = Int(pageMask.Height / (printUnitsPerMm / pixelsPerMm))
                                Dim bm As New Bitmap(w, h) : Dim g As Graphics = Graphics.FromImage(bm)
                                g.DrawImage(pageMask, 0, 0, bm.Width, bm.Height) : g.Dispose()
                                ' As in the PNG branch, bkgMode is set first, so an index outside
                                ' its item list throws before printPage or LabelBackIma change.
                                bkgMode.SelectedIndex = CInt(get_integer(fields.GetValue(2))) : printPage.BackgroundImage = bm : LabelBackIma.Image = pageMask
                            End If
                        End If
                    End If
                    ' Image fields are 0 to 3 left, top, width and height, and 4 mask number,
                    ' where 0 means none. Fewer than five fields throws. Entries after the tenth
                    ' are read but place nothing.
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "image" Then
                        ' fields is rebuilt from the comma list after the "=", replacing whatever
                        ' an earlier page, image or textbox line left in it. Positions and sizes
                        ' go through get_pixels, while the tooltip and the mask number go through
                        ' get_integer, so fields 2 and 3 are each read both ways.
                        fields = keyValue.GetValue(1).split(",")


                        ' Only the block whose number equals picture_no runs, so each image line
                        ' lays out at most one frame.
                        If picture_no = 1 Then
                            ' Panel and PictureBox get the same width and height so that the
                            ' stretched mask fills the whole frame.
                            Panel1.Enabled = True : Panel1.Visible = True : Panel1.Left = get_pixels(fields.GetValue(0)) : Panel1.Top = get_pixels(fields.GetValue(1)) : Panel1.Width = get_pixels(fields.GetValue(2)) : Panel1.Height = get_pixels(fields.GetValue(3))

                            ' PictureBox1's Left and Top are not set here, so the picture box
                            ' keeps its offset inside the panel. The save routine uses that
                            ' offset, multiplied by frameScale, when it composites the frame.
                            PictureBox1.Width = get_pixels(fields.GetValue(2)) : PictureBox1.Height = get_pixels(fields.GetValue(3))
                            ' Frame n takes mycolors(n - 1), so only indexes 0 to 9 are read here
                            ' and the wrap of colourIndex never reaches a visible frame. Each frame
                            ' and text box is brought to front as it is read, so a later entry in
                            ' the file overlaps an earlier one.
                            Panel1.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel1.BringToFront()
                            ' The plus and minus buttons of this frame are reset to white each
                            ' time the frame is laid out. Only their colour changes; they are not
                            ' shown or enabled here.
                            bPlus1.BackColor = Color.White : bMinus1.BackColor = Color.White
                            ' The tooltip shows get_integer of the width and height fields divided
                            ' by 10. Values 900 and 600 give "90x60".
                            ToolTip1.SetToolTip(PictureBox1, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            ' A mask number of 0 or less leaves PictureBox1's Image and Tag as an
                            ' earlier template left them. The same happens when neither mask file
                            ' exists.
                            If get_integer(fields.GetValue(4)) > 0 Then
                                ' The mask is stretched to the panel's size and does not keep its
                                ' own aspect ratio.
                                Dim maskBitmap As New Bitmap(Panel1.Width, Panel1.Height)
                                ' The PNG is tried before the GIF, so a mask number with both
                                ' files present always uses the PNG.
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    ' Using releases the mask image as soon as it has been drawn,
                                    ' so Image.FromFile does not keep the file open while the
                                    ' frame is on screen. Only the drawn copy in maskBitmap is
                                    ' kept.
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel1.Width, Panel1.Height)
                                    End Using
                                    g.Dispose()
                                    ' Image holds the mask, while the photo goes in
                                    ' BackgroundImage. The save routine relies on that split: it
                                    ' tests BackgroundImage for a photo and Image for a mask.
                                    PictureBox1.Image = maskBitmap
                                    ' Tag holds the mask file name with its extension. It is only
                                    ' set when the mask was drawn.
                                    PictureBox1.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    ' Like the PNG check, this needs get_integer of field 4 to
                                    ' give the same number each time, since the path is rebuilt
                                    ' from it for each test and again for the Tag.
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel1.Width, Panel1.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox1.Image = maskBitmap
                                    ' The Tag extension matches the file that was actually found,
                                    ' so the save routine reopens that same mask from the 109masks
                                    ' folder.
                                    PictureBox1.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If
                        ' Frames 2 to 10 repeat frame 1's steps on their own Panel, PictureBox and
                        ' buttons.
                        If picture_no = 2 Then
                            ' Panel2 is enabled and shown, but no other frame is hidden. A
                            ' template with two image lines therefore shows only frames 1 and 2
                            ' only when frames 3 to 10 were already hidden.
                            Panel2.Enabled = True : Panel2.Visible = True : Panel2.Left = get_pixels(fields.GetValue(0)) : Panel2.Top = get_pixels(fields.GetValue(1)) : Panel2.Width = get_pixels(fields.GetValue(2)) : Panel2.Height = get_pixels(fields.GetValue(3))
                            PictureBox2.Width = get_pixels(fields.GetValue(2)) : PictureBox2.Height = get_pixels(fields.GetValue(3))
                            ' For the second image line colourIndex is 1, so Panel2 takes
                            ' mycolors(1), the colour that follows frame 1's.
                            Panel2.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel2.BringToFront()
                            bPlus2.BackColor = Color.White : bMinus2.BackColor = Color.White
                            ' Dividing an Integer with / gives a Double, so a width field of 905
                            ' shows as "90.5" in the tooltip rather than being cut to 90.
                            ToolTip1.SetToolTip(PictureBox2, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                Dim maskBitmap As New Bitmap(Panel2.Width, Panel2.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel2.Width, Panel2.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox2.Image = maskBitmap
                                    PictureBox2.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel2.Width, Panel2.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox2.Image = maskBitmap
                                    ' A mask number of 12 with only 12.gif present gives the Tag
                                    ' "12.gif".
                                    PictureBox2.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        ' Frame 3 is laid out from the third image line in the file, however many
                        ' textbox or page lines come between the image lines.
                        If picture_no = 3 Then
                            Panel3.Enabled = True : Panel3.Visible = True : Panel3.Left = get_pixels(fields.GetValue(0)) : Panel3.Top = get_pixels(fields.GetValue(1)) : Panel3.Width = get_pixels(fields.GetValue(2)) : Panel3.Height = get_pixels(fields.GetValue(3))
                            PictureBox3.Width = get_pixels(fields.GetValue(2)) : PictureBox3.Height = get_pixels(fields.GetValue(3))
                            ' Bringing Panel3 to the front after Panel2 puts it above Panel2 on
                            ' screen. The save routine also draws the frames in number order, so
                            ' the saved page overlaps them in the same way, provided the image
                            ' lines fill the frames in order.
                            Panel3.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel3.BringToFront()
                            bPlus3.BackColor = Color.White : bMinus3.BackColor = Color.White
                            ' SetToolTip replaces any tooltip that an earlier template gave
                            ' PictureBox3.
                            ToolTip1.SetToolTip(PictureBox3, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                Dim maskBitmap As New Bitmap(Panel3.Width, Panel3.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel3.Width, Panel3.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox3.Image = maskBitmap
                                    PictureBox3.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel3.Width, Panel3.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox3.Image = maskBitmap
                                    PictureBox3.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        If picture_no = 4 Then
                            Panel4.Enabled = True : Panel4.Visible = True : Panel4.Left = get_pixels(fields.GetValue(0)) : Panel4.Top = get_pixels(fields.GetValue(1)) : Panel4.Width = get_pixels(fields.GetValue(2)) : Panel4.Height = get_pixels(fields.GetValue(3))
                            ' Each template sets PictureBox4 back to the frame's size, whatever
                            ' size it had before.
                            PictureBox4.Width = get_pixels(fields.GetValue(2)) : PictureBox4.Height = get_pixels(fields.GetValue(3))
                            Panel4.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel4.BringToFront()
                            bPlus4.BackColor = Color.White : bMinus4.BackColor = Color.White
                            ToolTip1.SetToolTip(PictureBox4, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                Dim maskBitmap As New Bitmap(Panel4.Width, Panel4.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel4.Width, Panel4.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox4.Image = maskBitmap
                                    PictureBox4.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel4.Width, Panel4.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox4.Image = maskBitmap
                                    PictureBox4.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        If picture_no = 5 Then
                            Panel5.Enabled = True : Panel5.Visible = True : Panel5.Left = get_pixels(fields.GetValue(0)) : Panel5.Top = get_pixels(fields.GetValue(1)) : Panel5.Width = get_pixels(fields.GetValue(2)) : Panel5.Height = get_pixels(fields.GetValue(3))
                            PictureBox5.Width = get_pixels(fields.GetValue(2)) : PictureBox5.Height = get_pixels(fields.GetValue(3))
                            Panel5.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel5.BringToFront()
                            bPlus5.BackColor = Color.White : bMinus5.BackColor = Color.White
                            ToolTip1.SetToolTip(PictureBox5, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                ' maskBitmap is sized from Panel5 after the panel's new size was
                                ' set above. Moving the mask step before the layout step would
                                ' size the mask to the frame's previous dimensions.
                                Dim maskBitmap As New Bitmap(Panel5.Width, Panel5.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel5.Width, Panel5.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox5.Image = maskBitmap
                                    PictureBox5.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel5.Width, Panel5.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox5.Image = maskBitmap
                                    PictureBox5.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        If picture_no = 6 Then
                            ' The save routine multiplies these same Left, Top, Width and Height
                            ' values by pixelsPerMm to place this frame in the saved image.
                            Panel6.Enabled = True : Panel6.Visible = True : Panel6.Left = get_pixels(fields.GetValue(0)) : Panel6.Top = get_pixels(fields.GetValue(1)) : Panel6.Width = get_pixels(fields.GetValue(2)) : Panel6.Height = get_pixels(fields.GetValue(3))
                            PictureBox6.Width = get_pixels(fields.GetValue(2)) : PictureBox6.Height = get_pixels(fields.GetValue(3))
                            ' For a sixth image line colourIndex is 5, whatever number of page or
                            ' textbox lines came before it.
                            Panel6.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel6.BringToFront()
                            bPlus6.BackColor = Color.White : bMinus6.BackColor = Color.White
                            ToolTip1.SetToolTip(PictureBox6, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                Dim maskBitmap As New Bitmap(Panel6.Width, Panel6.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel6.Width, Panel6.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox6.Image = maskBitmap
                                    PictureBox6.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel6.Width, Panel6.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox6.Image = maskBitmap
                                    PictureBox6.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        If picture_no = 7 Then
                            ' Frame 7 is enabled here even if the user had left it disabled,
                            ' because Enabled is set for every frame the template names.
                            Panel7.Enabled = True : Panel7.Visible = True : Panel7.Left = get_pixels(fields.GetValue(0)) : Panel7.Top = get_pixels(fields.GetValue(1)) : Panel7.Width = get_pixels(fields.GetValue(2)) : Panel7.Height = get_pixels(fields.GetValue(3))
                            PictureBox7.Width = get_pixels(fields.GetValue(2)) : PictureBox7.Height = get_pixels(fields.GetValue(3))
                            Panel7.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel7.BringToFront()
                            bPlus7.BackColor = Color.White : bMinus7.BackColor = Color.White
                            ToolTip1.SetToolTip(PictureBox7, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                Dim maskBitmap As New Bitmap(Panel7.Width, Panel7.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel7.Width, Panel7.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox7.Image = maskBitmap
                                    PictureBox7.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel7.Width, Panel7.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox7.Image = maskBitmap
                                    PictureBox7.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        If picture_no = 8 Then
                            Panel8.Enabled = True : Panel8.Visible = True : Panel8.Left = get_pixels(fields.GetValue(0)) : Panel8.Top = get_pixels(fields.GetValue(1)) : Panel8.Width = get_pixels(fields.GetValue(2)) : Panel8.Height = get_pixels(fields.GetValue(3))
                            PictureBox8.Width = get_pixels(fields.GetValue(2)) : PictureBox8.Height = get_pixels(fields.GetValue(3))
                            Panel8.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel8.BringToFront()
                            bPlus8.BackColor = Color.White : bMinus8.BackColor = Color.White
                            ToolTip1.SetToolTip(PictureBox8, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                Dim maskBitmap As New Bitmap(Panel8.Width, Panel8.Height)
                                ' The file checks and the load run on every template load, so a
                                ' mask added to the 109masks folder between loads is picked up the
                                ' next time the template is drawn.
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel8.Width, Panel8.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox8.Image = maskBitmap
                                    PictureBox8.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel8.Width, Panel8.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox8.Image = maskBitmap
                                    PictureBox8.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        ' With nine image lines, this is the last frame filled, and Panel10 keeps
                        ' whatever it showed before.
                        If picture_no = 9 Then
                            Panel9.Enabled = True : Panel9.Visible = True : Panel9.Left = get_pixels(fields.GetValue(0)) : Panel9.Top = get_pixels(fields.GetValue(1)) : Panel9.Width = get_pixels(fields.GetValue(2)) : Panel9.Height = get_pixels(fields.GetValue(3))
                            PictureBox9.Width = get_pixels(fields.GetValue(2)) : PictureBox9.Height = get_pixels(fields.GetValue(3))
                            Panel9.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel9.BringToFront()
                            bPlus9.BackColor = Color.White : bMinus9.BackColor = Color.White
                            ToolTip1.SetToolTip(PictureBox9, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                Dim maskBitmap As New Bitmap(Panel9.Width, Panel9.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel9.Width, Panel9.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox9.Image = maskBitmap
                                    PictureBox9.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel9.Width, Panel9.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox9.Image = maskBitmap
                                    PictureBox9.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        ' Frame 10 is the last slot. After this block picture_no becomes 11, and
                        ' every later image line only advances the counters.
                        If picture_no = 10 Then
                            Panel10.Enabled = True : Panel10.Visible = True : Panel10.Left = get_pixels(fields.GetValue(0)) : Panel10.Top = get_pixels(fields.GetValue(1)) : Panel10.Width = get_pixels(fields.GetValue(2)) : Panel10.Height = get_pixels(fields.GetValue(3))
                            PictureBox10.Width = get_pixels(fields.GetValue(2)) : PictureBox10.Height = get_pixels(fields.GetValue(3))
                            Panel10.BackColor = CType(mycolors.GetValue(colourIndex), Color) : Panel10.BringToFront()
                            ' bPlus10 and bMinus10 are the tenth pair of buttons, and like the
                            ' others they only have their colour reset here.
                            bPlus10.BackColor = Color.White : bMinus10.BackColor = Color.White
                            ToolTip1.SetToolTip(PictureBox10, get_integer(fields.GetValue(2)) / 10 & "x" & get_integer(fields.GetValue(3)) / 10)
                            If get_integer(fields.GetValue(4)) > 0 Then
                                ' The mask bitmap for the last frame is built at Panel10's new
                                ' size, just as for frames 1 to 9.
                                Dim maskBitmap As New Bitmap(Panel10.Width, Panel10.Height)
                                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".png")
                                        g.DrawImage(mask, 0, 0, Panel10.Width, Panel10.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox10.Image = maskBitmap
                                    PictureBox10.Tag = get_integer(fields.GetValue(4)) & ".png"
                                ElseIf My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif") = True Then
                                    Dim g As Graphics = Graphics.FromImage(maskBitmap)
                                    Using mask As Image = Image.FromFile(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks/" & get_integer(fields.GetValue(4)) & ".gif")
                                        g.DrawImage(mask, 0, 0, Panel10.Width, Panel10.Height)
                                    End Using
                                    g.Dispose()
                                    PictureBox10.Image = maskBitmap
                                    PictureBox10.Tag = get_integer(fields.GetValue(4)) & ".gif"
                                End If
                            End If
                        End If

                        ' colourIndex advances once per image entry, including ignored ones past the
                        ' tenth, and wraps to 0 after 11.
                        colourIndex += 1 : If colourIndex >= 12 Then colourIndex = 0
                        ' picture_no keeps counting past 10, so every later image entry falls
                        ' through all ten tests.
                        picture_no += 1
                    End If
                    ' Text box fields are 0 to 3 left, top, width and height, 4 font name, 5 size,
                    ' 6 style, 7 alignment, 8 maximum length and 9 colour index into mycolors.
                    ' Fewer than ten fields throws. Entries past the tenth are counted but place
                    ' nothing.
                    If keyValue.GetValue(0).ToString.ToLower.Substring(1) = "textbox" Then
                        ' The fields are split on commas, so a font name in field 4 cannot itself
                        ' contain a comma without shifting every later field.
                        fields = keyValue.GetValue(1).split(",")
                        ' Enabling and showing TextBox1 does not clear its Text. A caption typed
                        ' under an earlier template therefore stays in place, and the save routine
                        ' draws it with the new layout.
                        If textbox_no = 1 Then
                            TextBox1.Enabled = True : TextBox1.Visible = True : TextBox1.Left = get_pixels(fields.GetValue(0)) : TextBox1.Top = get_pixels(fields.GetValue(1)) : TextBox1.Width = get_pixels(fields.GetValue(2)) : TextBox1.Height = get_pixels(fields.GetValue(3))
                            ' Collapses double spaces and drops one leading space, so a field
                            ' written after ", " gives a clean name. For example, "  Arial"
                            ' becomes " Arial" and then "Arial".
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' Size is get_pixels of field 5 divided by printUnitsPerMm, in
                            ' millimetres, so 40 with printUnitsPerMm at 4 gives a 10 mm font. Field
                            ' 6 is cast to FontStyle bits (1 bold, 2 italic, 4 underline, 8
                            ' strikeout, added together). Field 7 is cast to HorizontalAlignment (0
                            ' left, 1 right, 2 center).
                            TextBox1.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox1.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox1.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox1.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox1.BringToFront()
                        End If
                        ' Text boxes 2 to 10 repeat text box 1's steps on their own control.
                        If textbox_no = 2 Then
                            ' A text box is placed using the same get_pixels conversion of fields
                            ' 0 to 3 as a frame.
                            TextBox2.Enabled = True : TextBox2.Visible = True : TextBox2.Left = get_pixels(fields.GetValue(0)) : TextBox2.Top = get_pixels(fields.GetValue(1)) : TextBox2.Width = get_pixels(fields.GetValue(2)) : TextBox2.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' The font is set in millimetres, but the save routine reads
                            ' SizeInPoints. A 10 mm font comes back as about 28.35 pt (10 / 25.4 *
                            ' 72) before it is multiplied by pixelsPerMm and truncated.
                            TextBox2.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox2.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox2.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox2.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox2.BringToFront()
                        End If
                        If textbox_no = 3 Then
                            TextBox3.Enabled = True : TextBox3.Visible = True : TextBox3.Left = get_pixels(fields.GetValue(0)) : TextBox3.Top = get_pixels(fields.GetValue(1)) : TextBox3.Width = get_pixels(fields.GetValue(2)) : TextBox3.Height = get_pixels(fields.GetValue(3))
                            ' Replace halves runs of spaces only once, so three leading spaces end
                            ' as one: "   Arial" becomes "  Arial" and then " Arial". Doubled
                            ' spaces inside a name, as in "Times  New Roman", are collapsed too.
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' A size field that works out to 0 or less makes the Font constructor
                            ' throw, which stops the rest of the template from loading.
                            TextBox3.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox3.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox3.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox3.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox3.BringToFront()
                        End If
                        If textbox_no = 4 Then
                            TextBox4.Enabled = True : TextBox4.Visible = True : TextBox4.Left = get_pixels(fields.GetValue(0)) : TextBox4.Top = get_pixels(fields.GetValue(1)) : TextBox4.Width = get_pixels(fields.GetValue(2)) : TextBox4.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' Field 7 goes through CInt into TextAlign, so a value of 2 centres
                            ' the text on screen, and the save routine then draws it with
                            ' StringAlignment.Center.
                            TextBox4.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox4.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox4.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox4.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox4.BringToFront()
                        End If
                        If textbox_no = 5 Then
                            TextBox5.Enabled = True : TextBox5.Visible = True : TextBox5.Left = get_pixels(fields.GetValue(0)) : TextBox5.Top = get_pixels(fields.GetValue(1)) : TextBox5.Width = get_pixels(fields.GetValue(2)) : TextBox5.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' The text colour is picked directly by field 9 and does not depend on
                            ' colourIndex. An index outside mycolors throws.
                            TextBox5.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox5.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox5.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox5.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox5.BringToFront()
                        End If
                        If textbox_no = 6 Then
                            TextBox6.Enabled = True : TextBox6.Visible = True : TextBox6.Left = get_pixels(fields.GetValue(0)) : TextBox6.Top = get_pixels(fields.GetValue(1)) : TextBox6.Width = get_pixels(fields.GetValue(2)) : TextBox6.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)

                            ' On screen, a text box sits above any frame laid out before it, but a
                            ' frame from a later image line covers it. The saved page always draws
                            ' the captions above all the photos.
                            TextBox6.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox6.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox6.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox6.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox6.BringToFront()
                        End If
                        If textbox_no = 7 Then
                            TextBox7.Enabled = True : TextBox7.Visible = True : TextBox7.Left = get_pixels(fields.GetValue(0)) : TextBox7.Top = get_pixels(fields.GetValue(1)) : TextBox7.Width = get_pixels(fields.GetValue(2)) : TextBox7.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' Style bits add together, so a field 6 value of 3 gives bold italic
                            ' (1 + 2), and 0 gives regular.
                            TextBox7.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox7.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox7.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox7.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox7.BringToFront()
                        End If
                        If textbox_no = 8 Then
                            TextBox8.Enabled = True : TextBox8.Visible = True : TextBox8.Left = get_pixels(fields.GetValue(0)) : TextBox8.Top = get_pixels(fields.GetValue(1)) : TextBox8.Width = get_pixels(fields.GetValue(2)) : TextBox8.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' The font, alignment, length, colour and front order are set in that
                            ' order, so a failure at one step, such as a bad colour index, leaves
                            ' the earlier steps for this text box applied.
                            TextBox8.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox8.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox8.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox8.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox8.BringToFront()
                        End If
                        If textbox_no = 9 Then
                            TextBox9.Enabled = True : TextBox9.Visible = True : TextBox9.Left = get_pixels(fields.GetValue(0)) : TextBox9.Top = get_pixels(fields.GetValue(1)) : TextBox9.Width = get_pixels(fields.GetValue(2)) : TextBox9.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            TextBox9.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox9.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox9.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox9.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox9.BringToFront()
                        End If
                        If textbox_no = 10 Then
                            TextBox10.Enabled = True : TextBox10.Visible = True : TextBox10.Left = get_pixels(fields.GetValue(0)) : TextBox10.Top = get_pixels(fields.GetValue(1)) : TextBox10.Width = get_pixels(fields.GetValue(2)) : TextBox10.Height = get_pixels(fields.GetValue(3))
                            Dim fontName As String = fields.GetValue(4).ToString.Replace("  ", " ") : If fontName.StartsWith(" ") Then fontName = fontName.Substring(1)
                            ' The save routine reads this font's family, style and size, and this
                            ' ForeColor, when it draws the caption for TextBox10.
                            TextBox10.Font = New Font(fontName, CSng(get_pixels(fields.GetValue(5)) / printUnitsPerMm), CInt(get_integer(fields.GetValue(6))), GraphicsUnit.Millimeter, CType(0, Byte)) : TextBox10.TextAlign = CInt(get_integer(fields.GetValue(7))) : TextBox10.MaxLength = CInt(get_integer(fields.GetValue(8))) : TextBox10.ForeColor = CType(mycolors.GetValue(get_integer(fields.GetValue(9))), Color) : TextBox10.BringToFront()
                        End If
                        ' textbox_no counts textbox entries only, separately from picture_no, so
                        ' image and textbox lines may be mixed in any order.
                        textbox_no += 1
                    End If
                End If
                ' DoEvents runs once per file line so the form repaints while loading. Queued
                ' clicks and drops are also handled mid-parse, before the later frames exist.
                Application.DoEvents()
            Next
        End If
    End Sub

    ''' <summary>
    ''' The current printer's paper of that kind, found by its kind or, where the driver does not
    ''' report the kind, by its name; the paper already set when the printer has neither.
    ''' </summary>
    Private Function paper_of(ByVal kind As PaperKind) As PaperSize
        ' Papers are scanned in the order the printer driver lists them.
        For Each paper As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            ' Kind and name are tested together, so a paper reported as custom still matches when
            ' its name is exactly "Letter", "A4" or "A5", as the enum spells them. The comparison
            ' is case-sensitive, so a name with extra text such as a size does not match. The
            ' first match in the list wins.
            If paper.Kind = kind OrElse paper.PaperName = kind.ToString Then Return paper
        Next
        ' The fallback returns the paper that is already set, so the caller assigns it back
        ' unchanged and the printed paper stays as it was.
        Return PrintDocument1.DefaultPageSettings.PaperSize
    End Function
#End Region
#End Region
End Class
