' Lets the user place, pan and zoom a picture inside each of the photo frames 5 to 8, where each
' frame is a panel holding a picture box that is larger than the panel and clipped by it. An image
' arrives by drop or by open dialog, is scaled to cover its panel and centred, and its pixels are
' copied into a new bitmap that becomes the box's background. A drag runs from MouseDown, which
' records the start point and starts that frame's timer, through timer ticks that move the box, to
' MouseUp, which stops the timer and snaps the box back so the panel stays covered. The dragStart
' fields are shared by all frames, so each MouseDown overwrites them for whichever frame is being
' dragged. The zoom buttons grow or shrink the box and keep a per-frame label that counts from 1
' to 2 in steps of 0.1.
Partial Public Class Album

    ''' <summary>
    ''' Saves the mouse's screen position and the box's position at the start of a drag, which
    ''' Timer5's ticks measure the movement against.
    ''' </summary>
    Private Sub PictureBox5_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox5.Left
        dragStartTop = PictureBox5.Top
        ' Movement is applied by the timer, not by MouseMove, so the box follows the cursor until
        ' MouseUp stops the timer.
        Timer5.Start()

    End Sub
    ''' <summary>
    ''' Snaps the box so no gap shows inside the panel. For example, with a panel 200 wide and a box
    ''' 266 wide, a Left of 10 becomes 0, and a Left of -100 (right edge at 166) becomes -66.
    ''' </summary>
    Private Sub PictureBox5_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        If PictureBox5.Left > 0 Then
            PictureBox5.Left = 0
        End If
        If PictureBox5.Top > 0 Then
            PictureBox5.Top = 0
        End If
        ' The right and bottom checks run after the left and top ones, so when both fire on one
        ' axis the right or bottom edge decides the final position.
        If PictureBox5.Left + PictureBox5.Width < Panel5.Width Then
            PictureBox5.Left = 0 - (PictureBox5.Width - Panel5.Width)
        End If
        If PictureBox5.Top + PictureBox5.Height < Panel5.Height Then
            PictureBox5.Top = 0 - (PictureBox5.Height - Panel5.Height)
        End If
        ' Stops the ticks before the padding is refreshed, so no later tick moves the box after
        ' the snap.
        Timer5.Stop()
        PictureBox5.Padding = New Padding(padding_left_of(PictureBox5), padding_top_of(PictureBox5), 0, 0)
    End Sub
    ''' <summary>
    ''' Zooms in by a tenth of the current size. For example, a 300 by 200 box becomes 330 by 220,
    ''' and the label goes from 1 to 1.1.
    ''' </summary>
    Private Sub bPlus5_Click(sender As System.Object, e As System.EventArgs) Handles bPlus5.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        ' The label text is the only record of the zoom level, and it is read back as a Decimal on
        ' every click.
        zoom = zoom5.Text
        dw = PictureBox5.Width / 10
        dh = PictureBox5.Height / 10
        ' Zooming in is allowed only while the label is below 2, so starting from 1 at most ten
        ' steps are taken.
        If zoom < 2 Then
            zoom5.Text = zoom + 0.1
            PictureBox5.Width = PictureBox5.Width + dw
            PictureBox5.Height = PictureBox5.Height + dh
        End If
    End Sub
    ''' <summary>
    ''' Shrinks by an eleventh of the current size, which reverses one step in. For example, 330
    ''' minus 330/11 gives 300.
    ''' </summary>
    Private Sub bMinus5_Click(sender As System.Object, e As System.EventArgs) Handles bMinus5.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        zoom = zoom5.Text
        dw = PictureBox5.Width / 11
        dh = PictureBox5.Height / 11
        ' Zooming out is refused once the label reads 1, the level set when the image was fitted,
        ' so the box does not shrink below its fitted size through this button.
        If zoom > 1 Then
            zoom5.Text = zoom - 0.1
            PictureBox5.Width = PictureBox5.Width - dw
            PictureBox5.Height = PictureBox5.Height - dh
        End If
    End Sub
    ''' <summary>
    ''' Loads a dropped image into frame 6, scales it to cover the panel, and turns on the zoom
    ''' controls.
    ''' </summary>
    Private Sub Panel6_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles Panel6.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() = e.Data.GetData(DataFormats.FileDrop)
            ' Only the first dropped file is looked at, and its extension is compared in lower
            ' case; if it is not png, bmp or jpg, nothing changes.
            If files(0).ToString.ToLower.EndsWith(".png") Or files(0).ToString.ToLower.EndsWith(".bmp") Or files(0).ToString.ToLower.EndsWith(".jpg") Then
                Dim img As Image = Image.FromFile(files(0))
                Dim width As Integer = img.Width
                Dim height As Integer = img.Height
                ' Width and height are integers, and the / operator divides them as floating point
                ' before the Decimal is stored, so the ratio keeps its fraction.
                Dim imageRatio As Decimal = width / height
                Dim frameRatio As Decimal = Panel6.Width / Panel6.Height
                ' A wider image than the panel is fitted by height. For example, a 1600 by 900
                ' image in a 200 by 150 panel gives ratio 1.78, which is above 1.33, so the box
                ' becomes 266 by 150.
                If imageRatio > frameRatio Then
                    PictureBox6.Width = Int((Panel6.Height) * imageRatio)
                    PictureBox6.Height = Panel6.Height
                    ' Centres the overflow horizontally: with 266 against 200 the extra 66 is
                    ' split, giving Left -33.
                    PictureBox6.Left = -Int((PictureBox6.Width - Panel6.Width) / 2)
                    PictureBox6.Top = 0
                Else
                    ' A taller or equally shaped image is fitted by width. For example, 900 by
                    ' 1600 in a 200 by 150 panel gives a box 200 by 355 with Top -Int(155/2) =
                    ' -77.
                    PictureBox6.Width = Panel6.Width
                    PictureBox6.Height = Int(Panel6.Width / imageRatio)
                    PictureBox6.Left = 0
                    PictureBox6.Top = -Int((PictureBox6.Height - Panel6.Height) / 2)
                End If
                ' The pixels are copied into a new bitmap so that img can be disposed. An image
                ' from Image.FromFile keeps its file locked until it is disposed, so the copy lets
                ' the file be moved or replaced while it is on screen.
                Dim bmp As New Bitmap(width, height)
                Dim g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(img, 0, 0, width, height)
                img.Dispose()
                g.Dispose()
                PictureBox6.BackgroundImage = bmp
                ' Records the fitted size at index 0 of fittedWidths and fittedHeights,
                ' overwriting the value any earlier load left there.
                fittedWidths.SetValue(PictureBox6.Width, 0)
                fittedHeights.SetValue(PictureBox6.Height, 0)
                ' The new image starts at zoom level 1, which is the floor the minus button checks
                ' against.
                zoom6.Text = 1
                zoom6.Visible = True
                Label6.Visible = True
                bPlus6.Enabled = True
                bMinus6.Enabled = True
                ' Padding is recomputed from the box's new position, as after every move in this
                ' class.
                PictureBox6.Padding = New Padding(padding_left_of(PictureBox6), padding_top_of(PictureBox6), 0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the file dialog for frame 6 and, when the user picks a file and presses OK, fits it in
    ''' the same way as a drop.
    ''' </summary>
    Private Sub openImage6_Click(sender As System.Object, e As System.EventArgs) Handles openImage6.MouseClick
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Unlike the drop path, there is no extension check here before the file is opened.
            Dim img As Image = Image.FromFile(OpenFileDialog1.FileName)
            Dim width As Integer = img.Width
            Dim height As Integer = img.Height
            Dim imageRatio As Decimal = width / height
            Dim frameRatio As Decimal = Panel6.Width / Panel6.Height
            If imageRatio > frameRatio Then
                PictureBox6.Width = Int((Panel6.Height) * imageRatio)
                PictureBox6.Height = Panel6.Height
                PictureBox6.Left = -Int((PictureBox6.Width - Panel6.Width) / 2)
                PictureBox6.Top = 0
            Else
                PictureBox6.Width = Panel6.Width
                PictureBox6.Height = Int(Panel6.Width / imageRatio)
                PictureBox6.Left = 0
                PictureBox6.Top = -Int((PictureBox6.Height - Panel6.Height) / 2)
            End If
            Dim bmp As New Bitmap(width, height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(img, 0, 0, width, height)
            img.Dispose()
            g.Dispose()
            PictureBox6.BackgroundImage = bmp
            fittedWidths.SetValue(PictureBox6.Width, 0)
            fittedHeights.SetValue(PictureBox6.Height, 0)
            zoom6.Text = 1
            zoom6.Visible = True
            Label6.Visible = True
            bPlus6.Enabled = True
            bMinus6.Enabled = True
            PictureBox6.Padding = New Padding(padding_left_of(PictureBox6), padding_top_of(PictureBox6), 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Each tick sets the box to its start position plus how far the mouse has moved on screen
    ''' since MouseDown, so the offset does not build up across ticks.
    ''' </summary>
    Private Sub Timer6_Tick(sender As System.Object, e As System.EventArgs) Handles Timer6.Tick
        PictureBox6.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox6.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox6.Padding = New Padding(padding_left_of(PictureBox6), padding_top_of(PictureBox6), 0, 0)
    End Sub
    ''' <summary>
    ''' These fields are shared with the other frames' drag handlers, and a drag in any frame
    ''' replaces them.
    ''' </summary>
    Private Sub PictureBox6_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox6.Left
        dragStartTop = PictureBox6.Top
        Timer6.Start()

    End Sub
    ''' <summary>
    ''' Ends a drag on frame 6 by snapping the box so it covers the panel, the same way frame 5
    ''' does.
    ''' </summary>
    Private Sub PictureBox6_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        If PictureBox6.Left > 0 Then
            PictureBox6.Left = 0
        End If
        If PictureBox6.Top > 0 Then
            PictureBox6.Top = 0
        End If
        ' For example, a box 355 tall in a 150 panel with Top -250 has its bottom at 105, so Top
        ' is set to -205.
        If PictureBox6.Left + PictureBox6.Width < Panel6.Width Then
            PictureBox6.Left = 0 - (PictureBox6.Width - Panel6.Width)
        End If
        If PictureBox6.Top + PictureBox6.Height < Panel6.Height Then
            PictureBox6.Top = 0 - (PictureBox6.Height - Panel6.Height)
        End If
        Timer6.Stop()
        PictureBox6.Padding = New Padding(padding_left_of(PictureBox6), padding_top_of(PictureBox6), 0, 0)
    End Sub
    ''' <summary>
    ''' Zooms frame 6 in by a tenth of its size. The rounding that follows from assigning a Decimal
    ''' to an integer size can leave a pixel of drift over many steps.
    ''' </summary>
    Private Sub bPlus6_Click(sender As System.Object, e As System.EventArgs) Handles bPlus6.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        zoom = zoom6.Text
        dw = PictureBox6.Width / 10
        dh = PictureBox6.Height / 10
        ' The same cap of 2 as the other frames keeps frame 6 to ten steps above its fitted size.
        If zoom < 2 Then
            zoom6.Text = zoom + 0.1
            PictureBox6.Width = PictureBox6.Width + dw
            PictureBox6.Height = PictureBox6.Height + dh
        End If
    End Sub
    ''' <summary>
    ''' This zooms out for frame 6. The step is an eleventh of the current size, which undoes one
    ''' step in, with the same label rules as zooming in.
    ''' </summary>
    Private Sub bMinus6_Click(sender As System.Object, e As System.EventArgs) Handles bMinus6.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        zoom = zoom6.Text
        dw = PictureBox6.Width / 11
        dh = PictureBox6.Height / 11
        If zoom > 1 Then
            zoom6.Text = zoom - 0.1
            PictureBox6.Width = PictureBox6.Width - dw
            PictureBox6.Height = PictureBox6.Height - dh
        End If
    End Sub
    ''' <summary>
    ''' Handles a drop on frame 7 in the same way as frame 6: first file only, fitted to cover
    ''' Panel7 and centred.
    ''' </summary>
    Private Sub Panel7_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles Panel7.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() = e.Data.GetData(DataFormats.FileDrop)
            If files(0).ToString.ToLower.EndsWith(".png") Or files(0).ToString.ToLower.EndsWith(".bmp") Or files(0).ToString.ToLower.EndsWith(".jpg") Then
                ' If the file cannot be decoded, Image.FromFile throws and the handler ends before
                ' any of frame 7's controls are changed.
                Dim img As Image = Image.FromFile(files(0))
                Dim width As Integer = img.Width
                Dim height As Integer = img.Height
                Dim imageRatio As Decimal = width / height
                Dim frameRatio As Decimal = Panel7.Width / Panel7.Height
                If imageRatio > frameRatio Then
                    PictureBox7.Width = Int((Panel7.Height) * imageRatio)
                    PictureBox7.Height = Panel7.Height
                    PictureBox7.Left = -Int((PictureBox7.Width - Panel7.Width) / 2)
                    PictureBox7.Top = 0
                Else
                    PictureBox7.Width = Panel7.Width
                    PictureBox7.Height = Int(Panel7.Width / imageRatio)
                    PictureBox7.Left = 0
                    PictureBox7.Top = -Int((PictureBox7.Height - Panel7.Height) / 2)
                End If
                ' The copy keeps the image's own pixel size; the box's size comes only from the
                ' panel fit above.
                Dim bmp As New Bitmap(width, height)
                Dim g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(img, 0, 0, width, height)
                img.Dispose()
                g.Dispose()
                PictureBox7.BackgroundImage = bmp
                fittedWidths.SetValue(PictureBox7.Width, 0)
                fittedHeights.SetValue(PictureBox7.Height, 0)
                ' The label is reset to 1 on each load, so the zoom cap and floor start again even
                ' if the previous image was zoomed in.
                zoom7.Text = 1
                zoom7.Visible = True
                Label7.Visible = True
                bPlus7.Enabled = True
                bMinus7.Enabled = True
                PictureBox7.Padding = New Padding(padding_left_of(PictureBox7), padding_top_of(PictureBox7), 0, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the dialog at the Desktop folder and loads the chosen file into frame 7 using the same
    ''' cover-and-centre fit.
    ''' </summary>
    Private Sub openImage7_Click(sender As System.Object, e As System.EventArgs) Handles openImage7.MouseClick
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim img As Image = Image.FromFile(OpenFileDialog1.FileName)
            Dim width As Integer = img.Width
            Dim height As Integer = img.Height
            Dim imageRatio As Decimal = width / height
            Dim frameRatio As Decimal = Panel7.Width / Panel7.Height
            If imageRatio > frameRatio Then
                PictureBox7.Width = Int((Panel7.Height) * imageRatio)
                PictureBox7.Height = Panel7.Height
                PictureBox7.Left = -Int((PictureBox7.Width - Panel7.Width) / 2)
                PictureBox7.Top = 0
            Else
                PictureBox7.Width = Panel7.Width
                PictureBox7.Height = Int(Panel7.Width / imageRatio)
                PictureBox7.Left = 0
                PictureBox7.Top = -Int((PictureBox7.Height - Panel7.Height) / 2)
            End If
            Dim bmp As New Bitmap(width, height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(img, 0, 0, width, height)
            img.Dispose()
            g.Dispose()
            PictureBox7.BackgroundImage = bmp
            fittedWidths.SetValue(PictureBox7.Width, 0)
            fittedHeights.SetValue(PictureBox7.Height, 0)
            zoom7.Text = 1
            zoom7.Visible = True
            Label7.Visible = True
            bPlus7.Enabled = True
            bMinus7.Enabled = True
            PictureBox7.Padding = New Padding(padding_left_of(PictureBox7), padding_top_of(PictureBox7), 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' For example, if the drag started with Left -33 and the mouse has moved 15 pixels right, the
    ''' box is placed at Left -18.
    ''' </summary>
    Private Sub Timer7_Tick(sender As System.Object, e As System.EventArgs) Handles Timer7.Tick
        PictureBox7.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox7.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox7.Padding = New Padding(padding_left_of(PictureBox7), padding_top_of(PictureBox7), 0, 0)
    End Sub
    ''' <summary>
    ''' Starts a drag on frame 7; the timer keeps running until MouseUp on the same box stops it.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox7.Left
        dragStartTop = PictureBox7.Top
        Timer7.Start()

    End Sub
    ''' <summary>
    ''' Keeps the panel covered after a drag on frame 7: the left and top edges may not move inside
    ''' the panel, and the right and bottom edges may not fall short of it.
    ''' </summary>
    Private Sub PictureBox7_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseUp
        If PictureBox7.Left > 0 Then
            PictureBox7.Left = 0
        End If
        If PictureBox7.Top > 0 Then
            PictureBox7.Top = 0
        End If
        ' The new Left is the panel width minus the box width, which puts the right edges of the
        ' box and the panel together.
        If PictureBox7.Left + PictureBox7.Width < Panel7.Width Then
            PictureBox7.Left = 0 - (PictureBox7.Width - Panel7.Width)
        End If
        If PictureBox7.Top + PictureBox7.Height < Panel7.Height Then
            PictureBox7.Top = 0 - (PictureBox7.Height - Panel7.Height)
        End If
        Timer7.Stop()
        PictureBox7.Padding = New Padding(padding_left_of(PictureBox7), padding_top_of(PictureBox7), 0, 0)
    End Sub
    ''' <summary>
    ''' Zooms frame 7 in. The tenth is taken from the current size, so each step is larger than the
    ''' one before.
    ''' </summary>
    Private Sub bPlus7_Click(sender As System.Object, e As System.EventArgs) Handles bPlus7.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        zoom = zoom7.Text
        dw = PictureBox7.Width / 10
        dh = PictureBox7.Height / 10
        ' When the label already reads 2, the click does nothing, and the size and label stay as
        ' they are.
        If zoom < 2 Then
            zoom7.Text = zoom + 0.1
            PictureBox7.Width = PictureBox7.Width + dw
            PictureBox7.Height = PictureBox7.Height + dh
        End If
    End Sub
    ''' <summary>
    ''' Zooms frame 7 out by an eleventh, which reverses a matching step in.
    ''' </summary>
    Private Sub bMinus7_Click(sender As System.Object, e As System.EventArgs) Handles bMinus7.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        zoom = zoom7.Text
        dw = PictureBox7.Width / 11
        dh = PictureBox7.Height / 11
        ' The label only moves in steps of 0.1, so the checks against 1 and 2 end the range
        ' exactly at those values.
        If zoom > 1 Then
            zoom7.Text = zoom - 0.1
            PictureBox7.Width = PictureBox7.Width - dw
            PictureBox7.Height = PictureBox7.Height - dh
        End If
    End Sub
    ''' <summary>
    ''' Loads a dropped image into frame 8 and sets up its zoom controls, in the same way as the
    ''' other frames.
    ''' </summary>
    Private Sub Panel8_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles Panel8.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() = e.Data.GetData(DataFormats.FileDrop)
            ' Files with other extensions, including .jpeg, fail this test and are ignored.
            If files(0).ToString.ToLower.EndsWith(".png") Or files(0).ToString.ToLower.EndsWith(".bmp") Or files(0).ToString.ToLower.EndsWith(".jpg") Then
                Dim img As Image = Image.FromFile(files(0))
                Dim width As Integer = img.Width
                Dim height As Integer = img.Height
                Dim imageRatio As Decimal = width / height
                Dim frameRatio As Decimal = Panel8.Width / Panel8.Height
                If imageRatio > frameRatio Then
                    PictureBox8.Width = Int((Panel8.Height) * imageRatio)
                    PictureBox8.Height = Panel8.Height
                    ' The wide branch pins Top to 0 because the box height equals the panel height
                    ' exactly.
                    PictureBox8.Left = -Int((PictureBox8.Width - Panel8.Width) / 2)
                    PictureBox8.Top = 0
                Else
                    PictureBox8.Width = Panel8.Width
                    PictureBox8.Height = Int(Panel8.Width / imageRatio)
                    PictureBox8.Left = 0
                    PictureBox8.Top = -Int((PictureBox8.Height - Panel8.Height) / 2)
                End If
                Dim bmp As New Bitmap(width, height)
                Dim g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(img, 0, 0, width, height)
                img.Dispose()
                g.Dispose()
                PictureBox8.BackgroundImage = bmp
                fittedWidths.SetValue(PictureBox8.Width, 0)
                fittedHeights.SetValue(PictureBox8.Height, 0)
                zoom8.Text = 1
                zoom8.Visible = True
                Label8.Visible = True
                bPlus8.Enabled = True
                bMinus8.Enabled = True
                PictureBox8.Padding = New Padding(padding_left_of(PictureBox8), padding_top_of(PictureBox8), 0, 0)
            End If
        End If
    End Sub
    Private Sub openImage8_Click(sender As System.Object, e As System.EventArgs) Handles openImage8.MouseClick
        ' The dialog starts at the Desktop on every click, whatever folder was used before.
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim img As Image = Image.FromFile(OpenFileDialog1.FileName)
            Dim width As Integer = img.Width
            Dim height As Integer = img.Height
            Dim imageRatio As Decimal = width / height
            Dim frameRatio As Decimal = Panel8.Width / Panel8.Height
            If imageRatio > frameRatio Then
                PictureBox8.Width = Int((Panel8.Height) * imageRatio)
                PictureBox8.Height = Panel8.Height
                PictureBox8.Left = -Int((PictureBox8.Width - Panel8.Width) / 2)
                PictureBox8.Top = 0
            Else
                PictureBox8.Width = Panel8.Width
                PictureBox8.Height = Int(Panel8.Width / imageRatio)
                PictureBox8.Left = 0
                PictureBox8.Top = -Int((PictureBox8.Height - Panel8.Height) / 2)
            End If
            Dim bmp As New Bitmap(width, height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(img, 0, 0, width, height)
            img.Dispose()
            g.Dispose()
            PictureBox8.BackgroundImage = bmp
            fittedWidths.SetValue(PictureBox8.Width, 0)
            fittedHeights.SetValue(PictureBox8.Height, 0)
            zoom8.Text = 1
            zoom8.Visible = True
            Label8.Visible = True
            bPlus8.Enabled = True
            bMinus8.Enabled = True
            ' Sets the padding only after the box has its final position and size, because the
            ' position is what padding_left_of and padding_top_of are given.
            PictureBox8.Padding = New Padding(padding_left_of(PictureBox8), padding_top_of(PictureBox8), 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Moves frame 8's box while its timer runs and refreshes the padding so it follows the box
    ''' during the drag.
    ''' </summary>
    Private Sub Timer8_Tick(sender As System.Object, e As System.EventArgs) Handles Timer8.Tick
        PictureBox8.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox8.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox8.Padding = New Padding(padding_left_of(PictureBox8), padding_top_of(PictureBox8), 0, 0)
    End Sub
    ''' <summary>
    ''' Starts a drag on frame 8 by recording the start point in the shared fields and starting
    ''' Timer8.
    ''' </summary>
    Private Sub PictureBox8_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseDown
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox8.Left
        dragStartTop = PictureBox8.Top
        Timer8.Start()

    End Sub
    ''' <summary>
    ''' Snaps frame 8's box back to cover its panel when the button is released, then stops the
    ''' drag.
    ''' </summary>
    Private Sub PictureBox8_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseUp
        If PictureBox8.Left > 0 Then
            PictureBox8.Left = 0
        End If
        If PictureBox8.Top > 0 Then
            PictureBox8.Top = 0
        End If
        ' For example, a 266-wide box at Left -80 in a 200 panel ends at 186, so it is moved to
        ' -66.
        If PictureBox8.Left + PictureBox8.Width < Panel8.Width Then
            PictureBox8.Left = 0 - (PictureBox8.Width - Panel8.Width)
        End If
        If PictureBox8.Top + PictureBox8.Height < Panel8.Height Then
            PictureBox8.Top = 0 - (PictureBox8.Height - Panel8.Height)
        End If
        Timer8.Stop()
        PictureBox8.Padding = New Padding(padding_left_of(PictureBox8), padding_top_of(PictureBox8), 0, 0)
    End Sub
    ''' <summary>
    ''' Zooms frame 8 in by a tenth of its size while the label is below 2.
    ''' </summary>
    Private Sub bPlus8_Click(sender As System.Object, e As System.EventArgs) Handles bPlus8.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        zoom = zoom8.Text
        dw = PictureBox8.Width / 10
        dh = PictureBox8.Height / 10
        ' The comparison reads the label before it is changed, so a label of 1.9 still allows one
        ' more step to 2.
        If zoom < 2 Then
            zoom8.Text = zoom + 0.1
            PictureBox8.Width = PictureBox8.Width + dw
            PictureBox8.Height = PictureBox8.Height + dh
        End If
    End Sub
    ''' <summary>
    ''' Zooms frame 8 out by an eleventh of its size while the label is above 1.
    ''' </summary>
    Private Sub bMinus8_Click(sender As System.Object, e As System.EventArgs) Handles bMinus8.Click
        Dim zoom As Decimal
        Dim dw As Decimal
        Dim dh As Decimal
        zoom = zoom8.Text
        dw = PictureBox8.Width / 11
        dh = PictureBox8.Height / 11
        ' A label of 1.1 allows one more step down to 1, and then further clicks are ignored.
        If zoom > 1 Then
            zoom8.Text = zoom - 0.1
            PictureBox8.Width = PictureBox8.Width - dw
            PictureBox8.Height = PictureBox8.Height - dh
        End If
    End Sub
End Class
