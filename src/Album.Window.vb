' Keeps the album window's placement between runs and fills photo frames with pictures. On
' closing, the window bounds are written to the current user's registry. On loading, they are read
' back and range-checked, temp folders are prepared and listed, templates and backgrounds are
' loaded, and shared hover and drag-enter handlers are wired onto ten frame panels. A frame takes
' an image from a dropped file or a file dialog and sizes its picture box so the image covers the
' whole panel. Panning shares state across three handlers: MouseDown records the start, Timer1
' moves the box while it runs, and MouseUp snaps the box back so it still covers the panel.
Partial Public Class Album

    ''' <summary>
    ''' The value is four comma-separated numbers with a trailing comma, so Split gives five parts,
    ''' the count Load checks for. A window at 20,20 sized 740 by 720 is saved as "20,20,740,720,".
    ''' </summary>
    Private Sub Album_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Normal Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "Show", Left & "," & Top & "," & Width & "," & Height & ",")
        Else
            ' Minimized or maximized: the bounds the window goes back to are the ones kept.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "Show", RestoreBounds.Left & "," & RestoreBounds.Top & "," & RestoreBounds.Width & "," & RestoreBounds.Height & ",")
        End If
    End Sub

    Private Sub Album_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Holds the five parts of the saved bounds string; the fifth is the empty piece after the
        ' trailing comma and is never read.
        Dim savedBounds As Array
        regok = 1

        ' An empty stored value is overwritten with the default before any parsing, so the Split
        ' below has text to work on.
        If String.IsNullOrEmpty(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GGALLERY", "Show", "20,20,740,720,")) Then My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "Show", "20,20,740,720,")
        ' A value that does not split into exactly five parts, such as "10,10,800", is reset to
        ' the default as a whole rather than read in part.
        If Not My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GGALLERY", "Show", "20,20,740,720,").Split(",").Length = 5 Then My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "Show", "20,20,740,720,")
        ' The parts stay strings; the comparisons and assignments below convert each one to a
        ' number implicitly.
        savedBounds = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GGALLERY", "Show", "20,20,740,720,").Split(",")
        ' Left is kept only from 0 up to 20 pixels short of the working area's width, so a strip
        ' of the window stays on screen; otherwise it becomes 0. With a working area 1920 wide, a
        ' saved 1950 gives Left 0.
        If savedBounds.GetValue(0) >= 0 AndAlso savedBounds.GetValue(0) <= My.Computer.Screen.WorkingArea.Width - 20 Then Left = savedBounds.GetValue(0) Else Left = 0
        ' Top gets the same test against the working area's height, falling back to 0.
        If savedBounds.GetValue(1) >= 0 AndAlso savedBounds.GetValue(1) <= My.Computer.Screen.WorkingArea.Height - 20 Then Top = savedBounds.GetValue(1) Else Top = 0
        ' Width is accepted from 640 up to the working area's width, otherwise 720; a saved 500
        ' gives 720.
        If savedBounds.GetValue(2) >= 640 AndAlso savedBounds.GetValue(2) <= My.Computer.Screen.WorkingArea.Width Then Width = savedBounds.GetValue(2) Else Width = 720
        ' Height uses the same 640 floor against the working area's height and also falls back to
        ' 720, not to the default string's 720 by chance alone.
        If savedBounds.GetValue(3) >= 640 AndAlso savedBounds.GetValue(3) <= My.Computer.Screen.WorkingArea.Height Then Height = savedBounds.GetValue(3) Else Height = 720


        ' The page preview is sized in A4 proportions, 210 by 297, scaled by pixelsPerMm.
        printPage.Width = 210 * pixelsPerMm
        ' If pixelsPerMm were 3, the preview would be 630 by 891 pixels.
        printPage.Height = 297 * pixelsPerMm
        bkgMode.SelectedIndex = 3
        pageLabel.Text = "A4"

        ' Frames and captions take the thumbnails' box colours, in the same order.
        mycolors = New Color() {Color.Violet, Color.DarkViolet, Color.Indigo, Color.Navy, Color.Blue, Color.DodgerBlue, Color.LightSeaGreen, Color.SeaGreen, Color.ForestGreen, Color.OliveDrab, Color.YellowGreen, Color.Goldenrod, Color.Orange, Color.Chocolate, Color.Tomato, Color.Red}
        ' Each starts as a one-element array; the drop and open handlers write the fitted size
        ' into element 0.
        fittedWidths = New Integer(0) {} : fittedHeights = New Integer(0) {}
        ' Randomize seeds Rnd from the system timer, so the code built below differs from run to
        ' run.
        Randomize()
        rancd = ""
        ' Builds a four-character code from uppercase letters and digits. Rnd is below 1, so
        ' Int(36 * Rnd()) + 1 lies in 1 to 36 and Mid always returns one character; Rnd giving 0.5
        ' picks position 19, the letter S.
        For i As Integer = 1 To 4 : rancd &= Mid("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", Int(36 * Rnd()) + 1, 1) : Next
        ' CreateDirectory raises no error when a folder already exists, so these three folders
        ' under the temp directory are simply ensured at every start.
        For Each folder As String In New String() {"/109templates", "/109backgrounds", "/109masks"}
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Temp & folder)
        Next
        ' Templates are only the .ini files at the top level of their folder, while backgrounds
        ' take every top-level file in theirs.
        files_list = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.Temp & "/109templates", FileIO.SearchOption.SearchTopLevelOnly, "*.ini")
        bkg_list = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.Temp & "/109backgrounds")

        get_templates()
        get_bkgs()
        ' tempind is read only after get_templates and get_bkgs have run, so the count shown is
        ' the value they leave.
        status1.Text = "Successfuly loaded " & CStr(tempind) & " templates! TIP: Double-click a template, from left panel, to start work!"

        ' Each of the ten frames gets the same wiring: a drag-enter handler on its panel, blue
        ' hover on its open and plus controls, and green hover on its minus control.
        AddHandler Panel1.DragEnter, AddressOf Panel_DragEnter
        ' The openImage controls reuse the plus-button hover colours.
        AddHandler openImage1.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage1.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus1.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus1.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus1.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus1.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel2.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage2.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage2.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus2.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus2.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus2.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus2.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel3.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage3.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage3.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus3.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus3.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus3.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus3.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel4.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage4.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage4.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus4.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus4.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus4.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus4.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel5.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage5.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage5.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus5.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus5.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus5.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus5.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel6.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage6.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage6.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus6.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus6.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus6.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus6.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel7.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage7.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage7.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus7.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus7.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus7.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus7.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel8.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage8.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage8.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus8.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus8.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus8.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus8.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel9.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage9.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage9.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus9.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus9.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus9.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus9.MouseLeave, AddressOf bMinus_MouseLeave

        AddHandler Panel10.DragEnter, AddressOf Panel_DragEnter
        AddHandler openImage10.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler openImage10.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bPlus10.MouseEnter, AddressOf bPlus_MouseEnter
        AddHandler bPlus10.MouseLeave, AddressOf bPlus_MouseLeave
        AddHandler bMinus10.MouseEnter, AddressOf bMinus_MouseEnter
        AddHandler bMinus10.MouseLeave, AddressOf bMinus_MouseLeave
        ' Starting the timer last lets Load finish and the window appear before the first tick
        ' begins the downloads.
        TimerListPanel.Start()
    End Sub

    ''' <summary>
    ''' Runs once, after the window is up: masks first, so that new thumbnails find their masks.
    ''' </summary>
    Private Sub TimerListPanel_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerListPanel.Tick
        ' Stopping at the top of the tick, before the slow network calls, means later intervals
        ' never start the downloads again.
        TimerListPanel.Stop()
        ' When the check fails nothing is downloaded, and the lists read in Load stay as they are.
        If IsConnectionAvailable("http://www.albumvendor.example/") Then
            download_masks()
            download_backgrounds()
            download_templates()
        End If
    End Sub

    ''' <summary>
    ''' The thumbnail's Tag is what draw_template receives; the current view is hidden and
    ''' background tiles cleared before the new template is drawn.
    ''' </summary>
    Private Sub Thumb_doubleclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        hide_all()
        clear_bkg_tiles()
        draw_template(sender.tag)
    End Sub

    Private Sub Thumb_mouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' sender is late-bound, so any control with an Image property can use these handlers;
        ' leaving sets the image to Nothing to remove the overlay.
        sender.image = My.Resources.hover
    End Sub
    Private Sub Thumb_mouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.image = Nothing
    End Sub


    ''' <summary>
    ''' Thumb2 thumbnails open the about box modally instead of a template, and their hover shows
    ''' the lock image.
    ''' </summary>
    Private Sub Thumb2_doubleclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox1.ShowDialog()
    End Sub

    Private Sub Thumb2_mouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.image = My.Resources.lock
    End Sub
    Private Sub Thumb2_mouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.image = Nothing
    End Sub


    Private Sub Panel_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Only file drops get an effect; other data leave Effect at None, so the drop is refused
        ' and DragDrop does not fire.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All
    End Sub


    ''' <summary>
    ''' Plus controls hover light blue and minus controls light green; both return to white on
    ''' leave.
    ''' </summary>
    Private Sub bPlus_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.BackColor = Color.LightBlue
    End Sub
    Private Sub bPlus_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.BackColor = Color.White
    End Sub
    Private Sub bMinus_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.BackColor = Color.LightGreen
    End Sub
    Private Sub bMinus_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sender.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' Only the first dropped file is used, since i is never assigned and stays 0. The extension
    ''' check ignores case. Other file types are ignored without any message.
    ''' </summary>
    Private Sub Panel1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Panel1.DragDrop
        Dim i As Integer
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files() As String
            Dim copyGraphics As Graphics
            Dim img As Drawing.Image
            Dim photo As Bitmap
            Dim imageWidth, imageHeight As Integer
            Dim imageRatio, frameRatio As Decimal

            ' GetData returns an Object, converted implicitly to the String array of dropped
            ' paths.
            files = e.Data.GetData(DataFormats.FileDrop)
            ' Or evaluates all three tests; only .png, .bmp and .jpg are taken, so a .jpeg file is
            ' ignored.
            If files(i).ToString.ToLower.EndsWith(".png") Or files(i).ToString.ToLower.EndsWith(".bmp") Or files(i).ToString.ToLower.EndsWith(".jpg") Then

                img = Drawing.Image.FromFile(files(i))
                imageWidth = img.Width
                imageHeight = img.Height
                imageRatio = imageWidth / imageHeight
                frameRatio = Panel1.Width / Panel1.Height

                ' Cover fit: a relatively wider image matches the panel height and overflows
                ' sideways, centred by a negative Left. A 1600 by 800 image (ratio 2) in a 200 by
                ' 300 panel gives a 600 by 300 box with Left -200.
                If imageRatio > frameRatio Then
                    PictureBox1.Width = Int(Panel1.Height * imageRatio)
                    PictureBox1.Height = Panel1.Height
                    PictureBox1.Left = -Int((PictureBox1.Width - Panel1.Width) / 2)
                    PictureBox1.Top = 0
                Else
                    ' A relatively taller image, or one of equal ratio, matches the panel width
                    ' and overflows vertically. An 800 by 1600 image in a 300 by 200 panel gives
                    ' height 600 and Top -200; equal ratios fit exactly with offsets of 0.
                    PictureBox1.Width = Panel1.Width
                    PictureBox1.Height = Int(Panel1.Width / imageRatio)
                    PictureBox1.Left = 0
                    PictureBox1.Top = -Int((PictureBox1.Height - Panel1.Height) / 2)
                End If

                ' Drawing into a new bitmap and disposing the original releases the lock that
                ' Image.FromFile holds on the file; the box keeps only the copy.
                photo = New Bitmap(imageWidth, imageHeight)
                copyGraphics = Graphics.FromImage(photo)
                copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
                img.Dispose()
                copyGraphics.Dispose()

                PictureBox1.BackgroundImage = photo
                ' The fitted size is stored as the zoom-1 reference, and the zoom counter restarts
                ' at 1 for the new image.
                fittedWidths.SetValue(PictureBox1.Width, 0)
                fittedHeights.SetValue(PictureBox1.Height, 0)
                zoom1.Text = 1
                zoom1.Visible = True
                Label1.Visible = True

                bPlus1.Enabled = True : bMinus1.Enabled = True
                ' Padding is recomputed from the new position, as it is after every move in Timer1
                ' and MouseUp.
                PictureBox1.Padding = New Padding(padding_left_of(PictureBox1), padding_top_of(PictureBox1), 0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same fit as the drop handler, but with no extension check; the dialog starts on the Desktop,
    ''' and Cancel leaves the frame unchanged.
    ''' </summary>
    Private Sub openImage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openImage1.MouseClick
        Dim img As Drawing.Image
        Dim photo As Bitmap
        Dim copyGraphics As Graphics
        Dim imageWidth, imageHeight As Integer
        Dim imageRatio, frameRatio As Decimal

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            img = Drawing.Image.FromFile(OpenFileDialog1.FileName)
            imageWidth = img.Width
            imageHeight = img.Height
            imageRatio = imageWidth / imageHeight
            frameRatio = Panel1.Width / Panel1.Height

            If imageRatio > frameRatio Then
                PictureBox1.Width = Int(Panel1.Height * imageRatio)
                PictureBox1.Height = Panel1.Height
                PictureBox1.Left = -Int((PictureBox1.Width - Panel1.Width) / 2)
                PictureBox1.Top = 0
            Else
                PictureBox1.Width = Panel1.Width
                PictureBox1.Height = Int(Panel1.Width / imageRatio)
                PictureBox1.Left = 0
                PictureBox1.Top = -Int((PictureBox1.Height - Panel1.Height) / 2)
            End If

            photo = New Bitmap(imageWidth, imageHeight)
            copyGraphics = Graphics.FromImage(photo)
            copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
            img.Dispose()
            copyGraphics.Dispose()

            PictureBox1.BackgroundImage = photo
            fittedWidths.SetValue(PictureBox1.Width, 0)
            fittedHeights.SetValue(PictureBox1.Height, 0)
            zoom1.Text = 1
            zoom1.Visible = True
            Label1.Visible = True

            bPlus1.Enabled = True : bMinus1.Enabled = True
            PictureBox1.Padding = New Padding(padding_left_of(PictureBox1), padding_top_of(PictureBox1), 0, 0)
        End If
    End Sub


    ''' <summary>
    ''' Runs only between MouseDown and MouseUp; each tick offsets the box from its start by how far
    ''' the cursor has moved. Starting at Left -200, a cursor 30 pixels further right gives Left
    ''' -170.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        PictureBox1.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox1.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox1.Padding = New Padding(padding_left_of(PictureBox1), padding_top_of(PictureBox1), 0, 0)

    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' MousePosition is in screen coordinates for both the start point and the ticks, so the
        ' offset stays consistent even when the cursor leaves the panel.
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox1.Left
        dragStartTop = PictureBox1.Top

        Timer1.Start()
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        ' A box dragged past the panel's top-left corner is pulled back to 0 so no gap shows at
        ' that edge.
        If PictureBox1.Left > 0 Then PictureBox1.Left = 0
        If PictureBox1.Top > 0 Then PictureBox1.Top = 0

        ' A right or bottom edge pulled inside the panel is moved back to line up with it. With a
        ' 200-wide panel and a 600-wide box released at Left -450, the right edge is 150, so Left
        ' becomes -400.
        If PictureBox1.Left + PictureBox1.Width < Panel1.Width Then PictureBox1.Left = 0 - (PictureBox1.Width - Panel1.Width)
        If PictureBox1.Top + PictureBox1.Height < Panel1.Height Then PictureBox1.Top = 0 - (PictureBox1.Height - Panel1.Height)

        ' The timer stops once the clamps have run, so the box stays where they put it.
        Timer1.Stop()
        PictureBox1.Padding = New Padding(padding_left_of(PictureBox1), padding_top_of(PictureBox1), 0, 0)
    End Sub

    ''' <summary>
    ''' Each step adds 10% of the current size while the counter moves by 0.1, so sizes compound.
    ''' Ten steps from 1 give about 2.59 times the fitted size. A step out takes off an eleventh,
    ''' which undoes one step in: plus then minus takes 100 to 110 and back to 100.
    ''' </summary>
    Private Sub bPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPlus1.Click
        ' zoom1.Text is converted implicitly to Decimal; the counter only tracks steps and is
        ' never used to compute the size.
        Dim zoom As Decimal = zoom1.Text
        Dim dw, dh As Decimal
        dw = PictureBox1.Width / 10
        dh = PictureBox1.Height / 10

        ' The limit is checked before stepping, so the counter tops out at 2.0 after ten steps
        ' from 1. Left and Top are unchanged, so the box grows to the right and downward; a width
        ' of 333 plus 33.3 is stored as 366.
        If zoom < 2 Then
            zoom1.Text = zoom + 0.1
            PictureBox1.Width = PictureBox1.Width + dw
            PictureBox1.Height = PictureBox1.Height + dh
        End If
    End Sub
    Private Sub bMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bMinus1.Click
        Dim zoom As Decimal = zoom1.Text
        Dim dw, dh As Decimal
        dw = PictureBox1.Width / 11
        dh = PictureBox1.Height / 11

        ' The counter's floor of 1 keeps stepping out from going below about the fitted size,
        ' allowing for rounding of the integer sizes.
        If zoom > 1 Then
            zoom1.Text = zoom - 0.1
            PictureBox1.Width = PictureBox1.Width - dw
            PictureBox1.Height = PictureBox1.Height - dh
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the Panel1 drop handler for the second frame, using PictureBox2, zoom2, Label2 and
    ''' its own plus and minus buttons.
    ''' </summary>
    Private Sub Panel2_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Panel2.DragDrop
        Dim i As Integer
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files() As String
            Dim copyGraphics As Graphics
            Dim img As Drawing.Image
            Dim photo As Bitmap
            Dim imageWidth, imageHeight As Integer
            Dim imageRatio, frameRatio As Decimal

            files = e.Data.GetData(DataFormats.FileDrop)

            If files(i).ToString.ToLower.EndsWith(".png") Or files(i).ToString.ToLower.EndsWith(".bmp") Or files(i).ToString.ToLower.EndsWith(".jpg") Then

                img = Drawing.Image.FromFile(files(i))
                imageWidth = img.Width
                imageHeight = img.Height
                imageRatio = imageWidth / imageHeight
                frameRatio = Panel2.Width / Panel2.Height

                If imageRatio > frameRatio Then
                    PictureBox2.Width = Int(Panel2.Height * imageRatio)
                    PictureBox2.Height = Panel2.Height
                    PictureBox2.Left = -Int((PictureBox2.Width - Panel2.Width) / 2)
                    PictureBox2.Top = 0
                Else
                    PictureBox2.Width = Panel2.Width
                    PictureBox2.Height = Int(Panel2.Width / imageRatio)
                    PictureBox2.Left = 0
                    PictureBox2.Top = -Int((PictureBox2.Height - Panel2.Height) / 2)
                End If

                photo = New Bitmap(imageWidth, imageHeight)
                copyGraphics = Graphics.FromImage(photo)
                copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
                img.Dispose()
                copyGraphics.Dispose()

                PictureBox2.BackgroundImage = photo
                fittedWidths.SetValue(PictureBox2.Width, 0)
                fittedHeights.SetValue(PictureBox2.Height, 0)
                zoom2.Text = 1
                zoom2.Visible = True
                Label2.Visible = True

                bPlus2.Enabled = True : bMinus2.Enabled = True
                PictureBox2.Padding = New Padding(padding_left_of(PictureBox2), padding_top_of(PictureBox2), 0, 0)
            End If
        End If
    End Sub

End Class
