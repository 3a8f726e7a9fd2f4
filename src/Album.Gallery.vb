' Keeps a local cache of gallery files and builds the background picker for the Album form. The
' three download routines read a remote FTP directory listing, keep only plain file names with the
' right extensions, and fetch each file not yet in its temp folder over HTTP; only new templates
' get a thumbnail at once. get_bkgs turns bkg_list into 64×64 tiles whose Tag is the file's index.
' The double-click and hover handlers share selectedTile with clear_bkg_tiles to draw the selected
' and hover overlays. The remaining helpers reset the ten page slots and turn text box input into
' numbers.
Imports System.IO
Imports System.Net

Partial Public Class Album

    ''' <summary>
    ''' Late-bound fields: get_templates enumerates files_list as strings, bkg_list must support
    ''' IndexOf and Item, and selectedTile holds the Tag of the chosen background tile or 9999 after
    ''' clear_bkg_tiles.
    ''' </summary>
    Private files_list, bkg_list, selectedTile As Object

    ''' <summary>
    ''' Only an exception from GetResponse yields False, including an HTTP error status. A malformed
    ''' url string throws from the Uri constructor before the Try, so that error reaches the
    ''' caller.
    ''' </summary>
    Public Function IsConnectionAvailable(ByVal url As String) As Boolean
        ' Lets pending form messages run before the blocking GetResponse call below.
        Application.DoEvents()
        Dim uriObj As New System.Uri(url)
        Dim request As WebRequest = WebRequest.Create(uriObj)
        Dim response As WebResponse
        Try
            response = request.GetResponse
            ' Closing the response releases the connection; only reaching this line counts as
            ' available.
            response.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Syncs the template folder and reports the result in status1; each new template is drawn with
    ''' draw_thumb as soon as it lands.
    ''' </summary>
    Private Sub download_templates()
        On Error GoTo oops
        Dim ftpfiles As Array

        Dim downloaded As Integer = 0
        Dim entry As String

        Dim request As FtpWebRequest = DirectCast(WebRequest.Create("ftp://ftp.albumvendor.example/myphotoalbum/405template/"), FtpWebRequest)

        request.Method = WebRequestMethods.Ftp.ListDirectory

        request.Credentials = New NetworkCredential("FTP_USER", "FTP_PASSWORD")
        ' specify the host, filename, username and password


        Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)

        Dim responseStream As IO.Stream = response.GetResponseStream()
        ' retrieve the response stream
        Dim reader As IO.StreamReader = New IO.StreamReader(responseStream)
        ' create a reader to read the stream

        Dim delimiters As Char() = New Char(1) {ControlChars.Cr, ControlChars.Lf}

        ' ListDirectory sends one name per line; splitting on both CR and LF with empty entries
        ' removed copes with CRLF and LF endings alike.
        ftpfiles = (reader.ReadToEnd().Split(delimiters, _
       StringSplitOptions.RemoveEmptyEntries))

        For Each entry In ftpfiles
            ' The name is the text after the last space, or the whole entry when there is none,
            ' since LastIndexOf gives -1 and +1 makes it 0; "x y.ini" gives "y.ini". The extension
            ' test is case-sensitive, so ".INI" is skipped. IsPlainFileName keeps the name from
            ' reaching outside the temp folder.
            If entry.EndsWith(".ini") AndAlso IsPlainFileName(entry.Substring(entry.LastIndexOf(" ") + 1)) Then
                ' A file already present is neither downloaded nor counted, so a rerun fetches
                ' only names that are new, and downloaded counts just those.
                If Not System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109templates" & "/" & entry.Substring(entry.LastIndexOf(" ") + 1)) Then
                    downloaded += 1
                    My.Computer.Network.DownloadFile( _
                        "http://www.albumvendor.example/myphotoalbum/405template/" _
                         & entry.Substring(entry.LastIndexOf(" ") + 1), _
                        My.Computer.FileSystem.SpecialDirectories.Temp & "/109templates" & "/" & _
                         entry.Substring(entry.LastIndexOf(" ") + 1))
                    draw_thumb(My.Computer.FileSystem.SpecialDirectories.Temp & "/109templates" & "/" & entry.Substring(entry.LastIndexOf(" ") + 1))
                    status1.Text = "Downloading templates... please wait... ["
                    ' Two assignments build e.g. "Downloading templates... please wait... [3]";
                    ' DoEvents then repaints the label during the loop.
                    status1.Text += downloaded & "]"
                    Application.DoEvents()
                End If
            End If
        Next
        ' Zero new files means every listed template was already cached, or the listing had no
        ' .ini names.
        If (downloaded = 0) Then
            status1.Text = "Your gallery is up to date!"
        Else
            status1.Text = "Successfuly downloaded " & downloaded & " new template(s)!"
        End If
        response.Close()
        responseStream.Close()
        reader.Close()
        Exit Sub
' Any runtime error above jumps here and the sub returns with no message, so status1 keeps
' whatever it last showed.
oops:
    End Sub

    ''' <summary>
    ''' Same listing, filtering and caching steps as download_templates, for mask images into the
    ''' masks temp folder, with no count, status text or thumbnails.
    ''' </summary>
    Private Sub download_masks()
        On Error GoTo oops
        Dim ftpfiles As Array

        Dim entry As String

        Dim request As FtpWebRequest = DirectCast(WebRequest.Create("ftp://ftp.albumvendor.example/myphotoalbum/405mask/"), FtpWebRequest)

        request.Method = WebRequestMethods.Ftp.ListDirectory

        request.Credentials = New NetworkCredential("FTP_USER", "FTP_PASSWORD")
        ' specify the host, filename, username and password


        Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)

        Dim responseStream As IO.Stream = response.GetResponseStream()
        ' retrieve the response stream
        Dim reader As IO.StreamReader = New IO.StreamReader(responseStream)
        ' create a reader to read the stream

        Dim delimiters As Char() = New Char(1) {ControlChars.Cr, ControlChars.Lf}

        ftpfiles = (reader.ReadToEnd().Split(delimiters, _
       StringSplitOptions.RemoveEmptyEntries))

        For Each entry In ftpfiles
            ' Both extension tests run because Or does not short-circuit; either match lets the
            ' name through to IsPlainFileName.
            If (entry.EndsWith(".png") Or entry.EndsWith(".gif")) AndAlso IsPlainFileName(entry.Substring(entry.LastIndexOf(" ") + 1)) Then
                If Not System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks" & "/" & entry.Substring(entry.LastIndexOf(" ") + 1)) Then
                    My.Computer.Network.DownloadFile( _
                        "http://www.albumvendor.example/myphotoalbum/405mask/" _
                         & entry.Substring(entry.LastIndexOf(" ") + 1), _
                        My.Computer.FileSystem.SpecialDirectories.Temp & "/109masks" & "/" & _
                         entry.Substring(entry.LastIndexOf(" ") + 1))
                End If
            End If
        Next
        response.Close()
        responseStream.Close()
        reader.Close()
        Exit Sub
oops:
    End Sub

    ''' <summary>
    ''' Same steps as download_masks, for background images into the backgrounds temp folder;
    ''' get_bkgs later shows the files listed in bkg_list.
    ''' </summary>
    Private Sub download_backgrounds()
        On Error GoTo oops
        Dim ftpfiles As Array

        Dim entry As String

            Dim request As FtpWebRequest = DirectCast(WebRequest.Create("ftp://ftp.albumvendor.example/myphotoalbum/405backg/"), FtpWebRequest)

            request.Method = WebRequestMethods.Ftp.ListDirectory

            request.Credentials = New NetworkCredential("FTP_USER", "FTP_PASSWORD")
            ' specify the host, filename, username and password


            Dim response As FtpWebResponse = DirectCast(request.GetResponse(), FtpWebResponse)

            Dim responseStream As IO.Stream = response.GetResponseStream()
            ' retrieve the response stream
            Dim reader As IO.StreamReader = New IO.StreamReader(responseStream)
            ' create a reader to read the stream

            Dim delimiters As Char() = New Char(1) {ControlChars.Cr, ControlChars.Lf}

        ftpfiles = (reader.ReadToEnd().Split(delimiters, _
       StringSplitOptions.RemoveEmptyEntries))

        For Each entry In ftpfiles
            If (entry.EndsWith(".png") Or entry.EndsWith(".gif")) AndAlso IsPlainFileName(entry.Substring(entry.LastIndexOf(" ") + 1)) Then
                ' Existing files are skipped, so a background already cached is never refreshed
                ' from the server.
                If Not System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Temp & "/109backgrounds" & "/" & entry.Substring(entry.LastIndexOf(" ") + 1)) Then
                    My.Computer.Network.DownloadFile( _
                        "http://www.albumvendor.example/myphotoalbum/405backg/" _
                         & entry.Substring(entry.LastIndexOf(" ") + 1), _
                        My.Computer.FileSystem.SpecialDirectories.Temp & "/109backgrounds" & "/" & _
                         entry.Substring(entry.LastIndexOf(" ") + 1))
                End If
            End If
        Next
        response.Close()
        responseStream.Close()
        reader.Close()
        Exit Sub
oops:
    End Sub

    ''' <summary>
    ''' Rejects empty, "." and "..", and any name holding a character from GetInvalidFileNameChars,
    ''' which include the directory separator, so the name stays a single entry inside the target
    ''' folder.
    ''' </summary>
    Private Shared Function IsPlainFileName(ByVal name As String) As Boolean
        Return name.Length > 0 AndAlso name <> "." AndAlso name <> ".." AndAlso _
            name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function

    ''' <summary>
    ''' Returns all ten slots to an empty, hidden, disabled state and clears the page background and
    ''' LabelBackIma. Each slot gets the same steps: panel off, picture images and padding cleared,
    ''' text box emptied and hidden, zoom text set to 1, zoom label hidden and plus/minus buttons
    ''' disabled.
    ''' </summary>
    Private Sub hide_all()
        Panel1.Enabled = False
        Panel1.Visible = False
        printPage.BackgroundImage = Nothing
        LabelBackIma.Image = Nothing

        PictureBox1.BackgroundImage = Nothing
        PictureBox1.Image = Nothing
        PictureBox1.Padding = New Padding(0, 0, 0, 0)


        TextBox1.Enabled = False
        TextBox1.Visible = False
        TextBox1.Text = ""

        ' The integer 1 is converted implicitly, so the text becomes "1".
        zoom1.Text = 1
        zoom1.Visible = False
        Label1.Visible = False
        bPlus1.Enabled = False
        bMinus1.Enabled = False

        Panel2.Enabled = False
        Panel2.Visible = False

        PictureBox2.BackgroundImage = Nothing
        PictureBox2.Image = Nothing
        PictureBox2.Padding = New Padding(0, 0, 0, 0)

        TextBox2.Enabled = False
        TextBox2.Visible = False
        TextBox2.Text = ""
        zoom2.Text = 1
        zoom2.Visible = False
        Label2.Visible = False
        bPlus2.Enabled = False
        bMinus2.Enabled = False


        Panel3.Enabled = False
        Panel3.Visible = False
        PictureBox3.BackgroundImage = Nothing
        PictureBox3.Image = Nothing
        PictureBox3.Padding = New Padding(0, 0, 0, 0)

        TextBox3.Enabled = False
        TextBox3.Visible = False
        zoom3.Text = 1
        zoom3.Visible = False
        Label3.Visible = False
        bPlus3.Enabled = False
        bMinus3.Enabled = False
        TextBox3.Text = ""

        Panel4.Enabled = False
        Panel4.Visible = False

        PictureBox4.BackgroundImage = Nothing
        PictureBox4.Image = Nothing
        PictureBox4.Padding = New Padding(0, 0, 0, 0)

        TextBox4.Enabled = False
        TextBox4.Visible = False
        TextBox4.Text = ""
        zoom4.Text = 1
        zoom4.Visible = False
        Label4.Visible = False
        bPlus4.Enabled = False
        bMinus4.Enabled = False

        Panel5.Enabled = False
        Panel5.Visible = False
        PictureBox5.BackgroundImage = Nothing
        PictureBox5.Image = Nothing
        PictureBox5.Padding = New Padding(0, 0, 0, 0)

        TextBox5.Enabled = False
        TextBox5.Visible = False
        TextBox5.Text = ""
        zoom5.Text = 1
        zoom5.Visible = False
        Label5.Visible = False
        bPlus5.Enabled = False
        bMinus5.Enabled = False

        Panel6.Enabled = False
        Panel6.Visible = False
        PictureBox6.BackgroundImage = Nothing
        PictureBox6.Image = Nothing
        PictureBox6.Padding = New Padding(0, 0, 0, 0)

        TextBox6.Enabled = False
        TextBox6.Visible = False
        TextBox6.Text = ""
        zoom6.Text = 1
        zoom6.Visible = False
        Label6.Visible = False
        bPlus6.Enabled = False
        bMinus6.Enabled = False

        Panel7.Enabled = False
        Panel7.Visible = False
        PictureBox7.BackgroundImage = Nothing
        PictureBox7.Image = Nothing
        PictureBox7.Padding = New Padding(0, 0, 0, 0)

        TextBox7.Enabled = False
        TextBox7.Visible = False
        TextBox7.Text = ""
        zoom7.Text = 1
        zoom7.Visible = False
        Label7.Visible = False
        bPlus7.Enabled = False
        bMinus7.Enabled = False

        Panel8.Enabled = False
        Panel8.Visible = False
        PictureBox8.BackgroundImage = Nothing
        PictureBox8.Image = Nothing
        PictureBox8.Padding = New Padding(0, 0, 0, 0)

        TextBox8.Enabled = False
        TextBox8.Visible = False
        TextBox8.Text = ""
        zoom8.Text = 1
        zoom8.Visible = False
        Label8.Visible = False
        bPlus8.Enabled = False
        bMinus8.Enabled = False

        Panel9.Enabled = False
        Panel9.Visible = False
        PictureBox9.BackgroundImage = Nothing
        PictureBox9.Image = Nothing
        PictureBox9.Padding = New Padding(0, 0, 0, 0)

        TextBox9.Enabled = False
        TextBox9.Visible = False
        TextBox9.Text = ""
        zoom9.Text = 1
        zoom9.Visible = False
        Label9.Visible = False
        bPlus9.Enabled = False
        bMinus9.Enabled = False

        Panel10.Enabled = False
        Panel10.Visible = False
        PictureBox10.BackgroundImage = Nothing
        PictureBox10.Image = Nothing
        PictureBox10.Padding = New Padding(0, 0, 0, 0)

        TextBox10.Enabled = False
        TextBox10.Visible = False
        TextBox10.Text = ""
        zoom10.Text = 1
        zoom10.Visible = False
        Label10.Visible = False
        bPlus10.Enabled = False
        bMinus10.Enabled = False
    End Sub

    ''' <summary>
    ''' Always returns the negated Left: Left -5 gives 5, Left 7 gives -7, Left 0 gives 0. Both
    ''' branches reach the same value as Result * -1.
    ''' </summary>
    Private Function padding_left_of(ByVal box)
        Dim Result As Integer
        Result = box.Left
        If Result < 0 Then
            Result = System.Math.Abs(Result)
        Else
            Result = Result * -1
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Same rule as padding_left_of, applied to Top.
    ''' </summary>
    Private Function padding_top_of(ByVal box)
        Dim Result As Integer
        Result = box.Top
        If Result < 0 Then
            Result = System.Math.Abs(Result)
        Else
            Result = Result * -1
        End If
        Return Result
    End Function

    ''' <summary>
    ''' tempind is a field, so the cap of 120 and the first-six rule count across calls. Only
    ''' entries that pass is_valid_template advance it.
    ''' </summary>
    Public Sub get_templates()
        For Each f As String In files_list
            If tempind >= 120 Then Exit For
            If is_valid_template(f) Then
                ' The first six valid templates always go through draw_thumb.
                If tempind < 6 Then
                    draw_thumb(f)
                Else
                    ' Beyond the sixth, regok = 1 still uses draw_thumb and any other value uses
                    ' draw_thumb2.
                    If Me.regok = 1 Then
                        draw_thumb(f)
                    Else
                        draw_thumb2(f)
                    End If
                End If
                tempind += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one tile per image in bkg_list to bkgPanel. xpos counts tiles added and names them,
    ''' ypos drives the vertical position.
    ''' </summary>
    Private Sub get_bkgs()
        Dim xpos As Integer = 0
        Dim ypos As Integer = 6
        Dim randomNumber As Integer
        Dim bwBrush As New TextureBrush(My.Resources.bw)
        Dim thumb As Bitmap
        Dim tGraph As Graphics

        For Each bkgFile As String In bkg_list
            ' A failing file jumps to skip_file before its control is added or xpos moves on, so
            ' that file is skipped; On Error GoTo -1 there ends that error, so the next file's can
            ' be caught too.
            On Error GoTo skip_file
            If bkgFile.EndsWith(".png") Or bkgFile.EndsWith(".gif") Or bkgFile.EndsWith(".jpg") Then
                Dim tile = New PictureBox
                Randomize()
                ' Rnd is in [0, 1), so the value is 1 to 6 and a tile's x is 7 to 12; Randomize
                ' reseeds on each pass.
                randomNumber = Int((6 * Rnd()) + 1)

                With tile
                    .BackgroundImageLayout = ImageLayout.Stretch
                    .BorderStyle = BorderStyle.None
                    ' ypos starts at 6 and grows by 62 per tile, so ypos \ 62 is 0, 1, 2 and the y
                    ' values are 12, 68, 124, a step of 56 for tiles 64 high.
                    .Location = New Point(6 + randomNumber, 6 + 6 + 56 * (ypos \ 62))
                    ' Names follow tiles added, BkgBox0, BkgBox1 and so on, and can differ from
                    ' Tag when files were skipped.
                    .Name = "BkgBox" & xpos
                    .Size = New Size(64, 64)
                    .SizeMode = PictureBoxSizeMode.CenterImage

                End With

                ' The thumbnail goes into BackgroundImage, so Image stays free for the hover and
                ' selection overlays.
                thumb = New Bitmap(64, 64)
                tGraph = Graphics.FromImage(thumb)
                ' The bw texture tiles under the picture and shows through transparent parts of
                ' png or gif files; the gray border is drawn at 0..63 to stay inside the bitmap.
                tGraph.FillRectangle(bwBrush, 0, 0, thumb.Width, thumb.Height)

                Dim bkgImage As Image = Image.FromFile(bkgFile)
                tGraph.DrawImage(bkgImage, 0, 0, thumb.Width, thumb.Height)
                tGraph.DrawRectangle(Pens.Gray, 0, 0, thumb.Width - 1, thumb.Height - 1)
                bkgImage.Dispose() : tGraph.Dispose()

                tile.BackgroundImage = thumb

                ' Bkg_doubleclick uses this tag as an index into bkg_list, so it is the file's own
                ' position there, whatever entries before it were skipped.
                tile.Tag = bkg_list.IndexOf(bkgFile)

                AddHandler tile.DoubleClick, AddressOf Me.Bkg_doubleclick
                AddHandler tile.MouseEnter, AddressOf Me.Bkg_mouseEnter
                AddHandler tile.MouseLeave, AddressOf Me.Bkg_mouseLeave
                Me.bkgPanel.Controls.Add(tile)
                ypos += 62
                xpos += 1
            End If
skip_file:
            On Error GoTo -1
        Next
    End Sub

    ''' <summary>
    ''' Removes every overlay by setting Image to Nothing on exactly typed PictureBox controls;
    ''' thumbnails sit in BackgroundImage and remain.
    ''' </summary>
    Private Sub clear_bkg_tiles()
        Dim c As Object
        ' 9999 matches no tile's index, so after this call the hover handlers treat every tile as
        ' unselected.
        selectedTile = 9999
        For Each c In bkgPanel.Controls
            If c.GetType Is GetType(PictureBox) Then c.image = Nothing
        Next
    End Sub

    Private Sub Bkg_doubleclick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Nothing happens while bkgMode is on item 5 or the page is hidden.
        If bkgMode.SelectedIndex = 5 OrElse printPage.Visible = False Then Exit Sub

        Dim xpos As Integer
        Dim ypos As Integer
        Dim bmp As Bitmap
        Dim tGraph As Graphics
        ' clear_bkg_tiles resets selectedTile, so it has to run before selectedTile takes the new
        ' tag below.
        clear_bkg_tiles()
        ' The selection overlay goes in Image above the thumbnail; the mouse handlers leave it
        ' alone because this tile's tag now equals selectedTile.
        sender.image = My.Resources.sel
        selectedTile = sender.tag
        ' The image is shrunk by printUnitsPerMm / pixelsPerMm. Width 1000 with printUnitsPerMm 10
        ' and pixelsPerMm 2 gives 200. That ratio must be nonzero, and the result at least 1 pixel,
        ' or the division or the Bitmap constructor throws. The file is loaded once; LabelBackIma
        ' keeps it below.
        Dim bkgImage As Image = Image.FromFile(bkg_list.item(selectedTile))
        xpos = Convert.ToInt32(Int(bkgImage.Width / (printUnitsPerMm / pixelsPerMm)))
        ypos = Convert.ToInt32(Int(bkgImage.Height / (printUnitsPerMm / pixelsPerMm)))
        bmp = New Bitmap(xpos, ypos)
        tGraph = Graphics.FromImage(bmp)
        tGraph.DrawImage(bkgImage, 0, 0, bmp.Width, bmp.Height)
        tGraph.Dispose()
        ' A scaled width under 256 selects item 1 of bkgMode, anything wider item 3. In the
        ' example above, 200 selects item 1.
        If bmp.Width < 256 Then bkgMode.SelectedIndex = 1 Else bkgMode.SelectedIndex = 3
        printPage.BackgroundImage = bmp
        LabelBackIma.Image = bkgImage
    End Sub

    ''' <summary>
    ''' Shows the hover overlay only on tiles that are not selected, so the selection mark is not
    ''' replaced.
    ''' </summary>
    Private Sub Bkg_mouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender.tag = selectedTile Then
            sender.image = My.Resources.hover
        End If
    End Sub

    ''' <summary>
    ''' Removes the overlay on leave except on the selected tile, which keeps its selection mark.
    ''' </summary>
    Private Sub Bkg_mouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not sender.tag = selectedTile Then
            sender.image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Spaces are stripped first, so "1 2" reads as 12, and with pixelsPerMm 2 the result is 24.
    ''' Non-numeric text gives -1, which is not scaled.
    ''' </summary>
    Private Function get_pixels(ByVal x As String)
        ' The result is held as a Decimal and returned late-bound.
        Dim ret As Decimal = 0.0
        If IsNumeric(x.Replace(" ", "")) Then
            ret = pixelsPerMm * CDbl(x.Replace(" ", ""))
        Else : ret = -1
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Same parsing as get_pixels without scaling; CInt rounds halves to even, so "2.5" gives 2 and
    ''' "3.5" gives 4, and input "-1" returns the same -1 as non-numeric text.
    ''' </summary>
    Private Function get_integer(ByVal x As String)
        Dim ret As Integer = 0
        If IsNumeric(x.Replace(" ", "")) Then
            ret = CInt(x.Replace(" ", ""))
        Else : ret = -1
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Returns a late-bound Double: the text is parsed, rounded into an Integer, then divided by
    ''' 2.3125.
    ''' </summary>
    Private Function get_thumb_pixels(ByVal x As String)
        Dim ret As Integer = 0
        If IsNumeric(x.Replace(" ", "")) Then
            ' Adding 0.5 before the Integer assignment, which rounds halves to even, gives "10" →
            ' 10.5 → 10 and "11" → 11.5 → 12.
            ret = 0.5 + CDbl(x.Replace(" ", ""))
        Else : ret = -1
        End If
        ' Continuing the example, 12 gives 12 / 2.3125 ≈ 5.19; non-numeric text gives -1 / 2.3125
        ' ≈ -0.43 rather than -1.
        Return ret / 2.3125
    End Function
End Class
