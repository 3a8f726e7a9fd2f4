' Lets frames 2 to 5 of the album each show a picture inside their panel, loaded from the file
' dialog or, for frames 3 to 5, by dropping a file on the panel. Loading sizes the frame's picture
' box so it covers the panel and centres it. The mouse-down, timer-tick and mouse-up handlers pan
' the box and then snap it back so no empty band shows. The plus and minus buttons scale the box
' in tenth steps, and the frame's zoom label tracks the level. All frames share the drag start
' fields, but each frame has its own timer, and the box padding is rebuilt after every fit and
' every drag step.
Partial Public Class Album

    ''' <summary>
    ''' Asks for a file and, on OK, cover-fits it into Panel2 and resets frame 2's zoom. Cancelling
    ''' the dialog leaves the frame as it was.
    ''' </summary>
    Private Sub openImage2_Click(sender As Object, e As EventArgs) Handles openImage2.MouseClick
        ' This is set on every click, so each dialog opens at the desktop.
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        Dim copyGraphics As Graphics
        Dim imageHeight As Integer
        Dim imageWidth As Integer
        Dim imageRatio As Decimal
        Dim frameRatio As Decimal
        Dim img As Image
        Dim photo As Bitmap

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            ' Nothing catches errors here, so a missing or non-image file raises its exception out
            ' of this handler before any control is changed.
            img = Drawing.Image.FromFile(OpenFileDialog1.FileName)
            imageWidth = img.Width
            imageHeight = img.Height
            ' imageRatio and frameRatio are width/height ratios. Comparing them decides which side
            ' of the picture must match the panel, so the panel is fully covered with no empty band.
            imageRatio = imageWidth / imageHeight
            frameRatio = Panel2.Width / Panel2.Height
            ' A picture relatively wider than the panel is matched on height and cropped on the
            ' sides. With Panel2 at 300x200 (ratio 1.5) and a 1200x600 picture (ratio 2), the box
            ' becomes 400x200 and Left becomes -Int(100/2) = -50, so 50 pixels hang off each side.
            If imageRatio > frameRatio Then
                PictureBox2.Width = Int(Panel2.Height * imageRatio)
                PictureBox2.Height = Panel2.Height
                PictureBox2.Left = -Int((PictureBox2.Width - Panel2.Width) / 2)
                PictureBox2.Top = 0
            Else
                ' Otherwise the width is matched and the extra height is split above and below. A
                ' 600x800 picture (ratio 0.75) in the same panel gives a 300x400 box with Top =
                ' -50.
                PictureBox2.Width = Panel2.Width
                PictureBox2.Height = Int(Panel2.Width / imageRatio)
                PictureBox2.Left = 0
                PictureBox2.Top = -Int((PictureBox2.Height - Panel2.Height) / 2)
            End If

            ' The picture is redrawn into a new bitmap of the same size so the box keeps only this
            ' copy. The loaded image is then disposed, which releases its hold on the file.
            photo = New Bitmap(imageWidth, imageHeight)
            copyGraphics = Graphics.FromImage(photo)
            copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
            img.Dispose()
            copyGraphics.Dispose()
            PictureBox2.BackgroundImage = photo
            ' Records the fitted size, before any zoom, in the fittedWidths and fittedHeights
            ' arrays.
            fittedWidths.SetValue(PictureBox2.Width, 0)
            fittedHeights.SetValue(PictureBox2.Height, 0)
            ' The label goes back to 1 because the box is now at its fitted size. This is the base
            ' that the zoom limits in bPlus2_Click and bMinus2_Click count from.
            zoom2.Text = 1
            zoom2.Visible = True
            Label2.Visible = True
            bPlus2.Enabled = True
            bMinus2.Enabled = True
            ' Padding depends on the box's position, so it is refreshed once the new Left and Top
            ' are set.
            PictureBox2.Padding = New Padding(padding_left_of(PictureBox2), padding_top_of(PictureBox2), 0, 0)
        End If

    End Sub

    ''' <summary>
    ''' Each tick puts the box at its position at press time plus the total mouse movement since the
    ''' press. Missed or slow ticks therefore never add up to drift. Screen coordinates from
    ''' MousePosition are used, so the box moving under the cursor does not change the measured
    ''' delta.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        PictureBox2.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox2.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox2.Padding = New Padding(padding_left_of(PictureBox2), padding_top_of(PictureBox2), 0, 0)
    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        ' dragStartX, dragStartY, dragStartLeft and dragStartTop are shared by all frames. Each
        ' press overwrites them before its own timer starts.
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox2.Left
        dragStartTop = PictureBox2.Top
        ' The box follows the mouse only while this timer runs, which is from this press until
        ' PictureBox2_MouseUp stops it.
        Timer2.Start()
    End Sub
    ''' <summary>
    ''' Snaps the box back so it covers the whole panel. With Panel2 300 wide and the box 400 wide,
    ''' a drag to Left = 20 becomes 0, and a drag to Left = -150 leaves the right edge at 250, so
    ''' Left becomes -100.
    ''' </summary>
    Private Sub PictureBox2_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseUp
        If PictureBox2.Left > 0 Then PictureBox2.Left = 0
        If PictureBox2.Top > 0 Then PictureBox2.Top = 0
        ' These checks run after the zero clamps, so the right and bottom edges win if both apply.
        ' That only happens when the box is smaller than the panel.
        If PictureBox2.Left + PictureBox2.Width < Panel2.Width Then PictureBox2.Left = -(PictureBox2.Width - Panel2.Width)
        If PictureBox2.Top + PictureBox2.Height < Panel2.Height Then PictureBox2.Top = -(PictureBox2.Height - Panel2.Height)
        ' The clamps run before the timer stops. Timer ticks and mouse events run on the same UI
        ' thread, so no tick can move the box back between them.
        Timer2.Stop()
        PictureBox2.Padding = New Padding(padding_left_of(PictureBox2), padding_top_of(PictureBox2), 0, 0)
    End Sub

    ''' <summary>
    ''' Each step adds a tenth of the current size. A 400x300 box becomes 440x330, and bMinus2_Click
    ''' takes an eleventh off again, back to 400x300.
    ''' </summary>
    Private Sub bPlus2_Click(sender As Object, e As EventArgs) Handles bPlus2.Click
        ' The label text is converted implicitly, so this relies on the label always holding a
        ' number, as openImage2_Click and these buttons leave it.
        Dim zoom As Decimal = zoom2.Text
        Dim dw As Decimal = PictureBox2.Width / 10
        Dim dh As Decimal = PictureBox2.Height / 10
        ' Steps go from 1 up to 2, at most ten of them. Since each step compounds on the current
        ' size, the box ends at about 1.1^10, roughly 2.6 times its fitted size, less any
        ' rounding.
        If zoom < 2 Then
            zoom2.Text = zoom + 0.1
            ' Only the size changes and Left and Top stay put, so the box grows to the right and
            ' downward. The adding of the Decimal step to the Integer size is rounded on
            ' assignment.
            PictureBox2.Width = PictureBox2.Width + dw
            PictureBox2.Height = PictureBox2.Height + dh
        End If
    End Sub

    Private Sub bMinus2_Click(sender As Object, e As EventArgs) Handles bMinus2.Click
        Dim zoom As Decimal = zoom2.Text
        Dim dw As Decimal = PictureBox2.Width / 11
        Dim dh As Decimal = PictureBox2.Height / 11
        ' Zooming out is allowed only while the label value is above 1. A step removes an eleventh
        ' of the current size, which undoes one step in, so 390 shrinks back to 355.
        If zoom > 1 Then
            zoom2.Text = zoom - 0.1
            PictureBox2.Width = PictureBox2.Width - dw
            PictureBox2.Height = PictureBox2.Height - dh
        End If


    End Sub

    ''' <summary>
    ''' Loads a file dropped on Panel3 into frame 3 with the same cover-fit and reset as the dialog
    ''' path.
    ''' </summary>
    Private Sub Panel3_DragDrop(sender As Object, e As DragEventArgs) Handles Panel3.DragDrop
        Dim i, imageHeight, imageWidth As Integer
        Dim files() As String
        Dim copyGraphics As Graphics
        Dim imageRatio As Decimal
        Dim frameRatio As Decimal
        Dim img As Image
        Dim photo As Bitmap
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            ' GetData returns an Object holding the dropped paths, which is converted implicitly
            ' to a string array here.
            files = e.Data.GetData(DataFormats.FileDrop)

            ' i is never assigned, so it stays 0 and only the first dropped path is checked.
            ' ToLower makes the match case-insensitive. Any other extension, including .jpeg, is
            ' ignored without a message.
            If files(i).ToString.ToLower.EndsWith(".png") Or files(i).ToString.ToLower.EndsWith(".bmp") Or files(i).ToString.ToLower.EndsWith(".jpg") Then
                img = Drawing.Image.FromFile(files(i))
                imageWidth = img.Width
                imageHeight = img.Height
                imageRatio = imageWidth / imageHeight
                ' Uses the same width/height ratio comparison as the frame 2 loader, here measured
                ' against Panel3.
                frameRatio = Panel3.Width / Panel3.Height
                If imageRatio > frameRatio Then
                    PictureBox3.Width = Int(Panel3.Height * imageRatio)
                    PictureBox3.Height = Panel3.Height
                    PictureBox3.Left = -Int((PictureBox3.Width - Panel3.Width) / 2)
                    PictureBox3.Top = 0
                Else
                    PictureBox3.Width = Panel3.Width
                    PictureBox3.Height = Int(Panel3.Width / imageRatio)
                    PictureBox3.Left = 0
                    PictureBox3.Top = -Int((PictureBox3.Height - Panel3.Height) / 2)
                End If

                ' Copies the picture into a new bitmap and disposes the loaded one, as in the
                ' dialog loader.
                photo = New Bitmap(imageWidth, imageHeight)
                copyGraphics = Graphics.FromImage(photo)
                copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
                img.Dispose()
                copyGraphics.Dispose()
                PictureBox3.BackgroundImage = photo
                fittedWidths.SetValue(PictureBox3.Width, 0)
                fittedHeights.SetValue(PictureBox3.Height, 0)
                ' Resets frame 3's zoom to 1, because the box has just been refitted.
                zoom3.Text = 1
                zoom3.Visible = True
                Label3.Visible = True
                bPlus3.Enabled = True
                bMinus3.Enabled = True
                PictureBox3.Padding = New Padding(padding_left_of(PictureBox3), padding_top_of(PictureBox3), 0, 0)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a picture for frame 3 from the dialog, in the same way as openImage2_Click.
    ''' </summary>
    Private Sub openImage3_Click(sender As Object, e As EventArgs) Handles openImage3.MouseClick
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        Dim copyGraphics As Graphics
        Dim imageHeight As Integer
        Dim imageWidth As Integer
        Dim imageRatio As Decimal
        Dim frameRatio As Decimal
        Dim img As Image
        Dim photo As Bitmap

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            img = Drawing.Image.FromFile(OpenFileDialog1.FileName)
            imageWidth = img.Width
            imageHeight = img.Height
            imageRatio = imageWidth / imageHeight
            ' Frame 3's fit is measured against Panel3, so each frame crops to its own panel
            ' shape.
            frameRatio = Panel3.Width / Panel3.Height
            If imageRatio > frameRatio Then
                PictureBox3.Width = Int(Panel3.Height * imageRatio)
                PictureBox3.Height = Panel3.Height
                PictureBox3.Left = -Int((PictureBox3.Width - Panel3.Width) / 2)
                PictureBox3.Top = 0
            Else
                PictureBox3.Width = Panel3.Width
                PictureBox3.Height = Int(Panel3.Width / imageRatio)
                PictureBox3.Left = 0
                PictureBox3.Top = -Int((PictureBox3.Height - Panel3.Height) / 2)
            End If

            photo = New Bitmap(imageWidth, imageHeight)
            copyGraphics = Graphics.FromImage(photo)
            copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
            img.Dispose()
            copyGraphics.Dispose()
            PictureBox3.BackgroundImage = photo
            fittedWidths.SetValue(PictureBox3.Width, 0)
            fittedHeights.SetValue(PictureBox3.Height, 0)
            zoom3.Text = 1
            zoom3.Visible = True
            Label3.Visible = True
            bPlus3.Enabled = True
            bMinus3.Enabled = True
            PictureBox3.Padding = New Padding(padding_left_of(PictureBox3), padding_top_of(PictureBox3), 0, 0)

        End If
    End Sub

    ''' <summary>
    ''' Moves PictureBox3 by the mouse delta since PictureBox3_MouseDown, using the shared drag
    ''' fields.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        PictureBox3.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox3.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox3.Padding = New Padding(padding_left_of(PictureBox3), padding_top_of(PictureBox3), 0, 0)
    End Sub

    ''' <summary>
    ''' These writes overwrite the shared drag start fields that Timer3_Tick reads.
    ''' </summary>
    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox3.Left
        dragStartTop = PictureBox3.Top
        Timer3.Start()
    End Sub

    ''' <summary>
    ''' Clamps PictureBox3 so it covers Panel3 before the timer stops, with the same edge rules as
    ''' frame 2.
    ''' </summary>
    Private Sub PictureBox3_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseUp
        If PictureBox3.Left > 0 Then PictureBox3.Left = 0
        If PictureBox3.Top > 0 Then PictureBox3.Top = 0
        If PictureBox3.Left + PictureBox3.Width < Panel3.Width Then PictureBox3.Left = -(PictureBox3.Width - Panel3.Width)
        If PictureBox3.Top + PictureBox3.Height < Panel3.Height Then PictureBox3.Top = -(PictureBox3.Height - Panel3.Height)
        Timer3.Stop()
        PictureBox3.Padding = New Padding(padding_left_of(PictureBox3), padding_top_of(PictureBox3), 0, 0)
    End Sub

    ''' <summary>
    ''' Grows frame 3 by a tenth per click while its label is below 2.
    ''' </summary>
    Private Sub bPlus3_Click(sender As Object, e As EventArgs) Handles bPlus3.Click
        Dim zoom As Decimal = zoom3.Text
        Dim dw As Decimal = PictureBox3.Width / 10
        Dim dh As Decimal = PictureBox3.Height / 10
        If zoom < 2 Then
            zoom3.Text = zoom + 0.1
            PictureBox3.Width = PictureBox3.Width + dw
            PictureBox3.Height = PictureBox3.Height + dh
        End If
    End Sub

    ''' <summary>
    ''' Shrinks frame 3 by an eleventh per click while its label is above 1. This reverses one step
    ''' of bPlus3_Click up to rounding.
    ''' </summary>
    Private Sub bMinus3_Click(sender As Object, e As EventArgs) Handles bMinus3.Click
        Dim zoom As Decimal = zoom3.Text
        Dim dw As Decimal = PictureBox3.Width / 11
        Dim dh As Decimal = PictureBox3.Height / 11
        If zoom > 1 Then
            zoom3.Text = zoom - 0.1
            PictureBox3.Width = PictureBox3.Width - dw
            PictureBox3.Height = PictureBox3.Height - dh
        End If


    End Sub

    ''' <summary>
    ''' Loads a file dropped on Panel4 into frame 4. Only the first path is used, and only .png,
    ''' .bmp and .jpg are accepted.
    ''' </summary>
    Private Sub Panel4_DragDrop(sender As Object, e As DragEventArgs) Handles Panel4.DragDrop
        Dim i, imageHeight, imageWidth As Integer
        Dim files() As String
        Dim copyGraphics As Graphics
        Dim imageRatio As Decimal
        Dim frameRatio As Decimal
        Dim img As Image
        Dim photo As Bitmap
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            files = e.Data.GetData(DataFormats.FileDrop)

            If files(i).ToString.ToLower.EndsWith(".png") Or files(i).ToString.ToLower.EndsWith(".bmp") Or files(i).ToString.ToLower.EndsWith(".jpg") Then
                img = Drawing.Image.FromFile(files(i))
                imageWidth = img.Width
                imageHeight = img.Height
                imageRatio = imageWidth / imageHeight
                ' The fit compares against Panel4's own ratio.
                frameRatio = Panel4.Width / Panel4.Height
                If imageRatio > frameRatio Then
                    PictureBox4.Width = Int(Panel4.Height * imageRatio)
                    PictureBox4.Height = Panel4.Height
                    PictureBox4.Left = -Int((PictureBox4.Width - Panel4.Width) / 2)
                    PictureBox4.Top = 0
                Else
                    PictureBox4.Width = Panel4.Width
                    PictureBox4.Height = Int(Panel4.Width / imageRatio)
                    PictureBox4.Left = 0
                    PictureBox4.Top = -Int((PictureBox4.Height - Panel4.Height) / 2)
                End If

                photo = New Bitmap(imageWidth, imageHeight)
                copyGraphics = Graphics.FromImage(photo)
                copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
                img.Dispose()
                copyGraphics.Dispose()
                PictureBox4.BackgroundImage = photo
                fittedWidths.SetValue(PictureBox4.Width, 0)
                fittedHeights.SetValue(PictureBox4.Height, 0)
                ' Zoom for frame 4 restarts at 1 after a new picture is loaded.
                zoom4.Text = 1
                zoom4.Visible = True
                Label4.Visible = True
                bPlus4.Enabled = True
                bMinus4.Enabled = True
                PictureBox4.Padding = New Padding(padding_left_of(PictureBox4), padding_top_of(PictureBox4), 0, 0)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a picture for frame 4 from the dialog, in the same way as openImage2_Click.
    ''' </summary>
    Private Sub openImage4_Click(sender As Object, e As EventArgs) Handles openImage4.MouseClick
        ' The dialog starts at the desktop again for frame 4.
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        Dim copyGraphics As Graphics
        Dim imageHeight As Integer
        Dim imageWidth As Integer
        Dim imageRatio As Decimal
        Dim frameRatio As Decimal
        Dim img As Image
        Dim photo As Bitmap

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            img = Drawing.Image.FromFile(OpenFileDialog1.FileName)
            imageWidth = img.Width
            imageHeight = img.Height
            imageRatio = imageWidth / imageHeight
            ' The cover-fit uses Panel4's ratio, giving the same centring as the other frames.
            frameRatio = Panel4.Width / Panel4.Height
            If imageRatio > frameRatio Then
                PictureBox4.Width = Int(Panel4.Height * imageRatio)
                PictureBox4.Height = Panel4.Height
                PictureBox4.Left = -Int((PictureBox4.Width - Panel4.Width) / 2)
                PictureBox4.Top = 0
            Else
                PictureBox4.Width = Panel4.Width
                PictureBox4.Height = Int(Panel4.Width / imageRatio)
                PictureBox4.Left = 0
                PictureBox4.Top = -Int((PictureBox4.Height - Panel4.Height) / 2)
            End If

            photo = New Bitmap(imageWidth, imageHeight)
            copyGraphics = Graphics.FromImage(photo)
            copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
            img.Dispose()
            copyGraphics.Dispose()
            PictureBox4.BackgroundImage = photo
            fittedWidths.SetValue(PictureBox4.Width, 0)
            fittedHeights.SetValue(PictureBox4.Height, 0)
            zoom4.Text = 1
            zoom4.Visible = True
            Label4.Visible = True
            bPlus4.Enabled = True
            bMinus4.Enabled = True
            PictureBox4.Padding = New Padding(padding_left_of(PictureBox4), padding_top_of(PictureBox4), 0, 0)

        End If
    End Sub

    ''' <summary>
    ''' Moves PictureBox4 from its press-time position by the total mouse delta.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        PictureBox4.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox4.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox4.Padding = New Padding(padding_left_of(PictureBox4), padding_top_of(PictureBox4), 0, 0)
    End Sub

    ''' <summary>
    ''' Records the press point and box position for Timer4_Tick, then starts that timer.
    ''' </summary>
    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox4.Left
        dragStartTop = PictureBox4.Top
        Timer4.Start()
    End Sub

    ''' <summary>
    ''' Keeps PictureBox4's edges at or beyond Panel4's edges once the drag ends.
    ''' </summary>
    Private Sub PictureBox4_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseUp
        If PictureBox4.Left > 0 Then PictureBox4.Left = 0
        If PictureBox4.Top > 0 Then PictureBox4.Top = 0
        If PictureBox4.Left + PictureBox4.Width < Panel4.Width Then PictureBox4.Left = -(PictureBox4.Width - Panel4.Width)
        If PictureBox4.Top + PictureBox4.Height < Panel4.Height Then PictureBox4.Top = -(PictureBox4.Height - Panel4.Height)
        Timer4.Stop()
        PictureBox4.Padding = New Padding(padding_left_of(PictureBox4), padding_top_of(PictureBox4), 0, 0)
    End Sub

    ''' <summary>
    ''' Steps frame 4 up by a tenth of its current size, up to a label value of 2.
    ''' </summary>
    Private Sub bPlus4_Click(sender As Object, e As EventArgs) Handles bPlus4.Click
        Dim zoom As Decimal = zoom4.Text
        Dim dw As Decimal = PictureBox4.Width / 10
        Dim dh As Decimal = PictureBox4.Height / 10
        If zoom < 2 Then
            zoom4.Text = zoom + 0.1
            PictureBox4.Width = PictureBox4.Width + dw
            PictureBox4.Height = PictureBox4.Height + dh
        End If
    End Sub

    ''' <summary>
    ''' Steps frame 4 down by an eleventh, stopping once the label reaches 1.
    ''' </summary>
    Private Sub bMinus4_Click(sender As Object, e As EventArgs) Handles bMinus4.Click
        Dim zoom As Decimal = zoom4.Text
        Dim dw As Decimal = PictureBox4.Width / 11
        Dim dh As Decimal = PictureBox4.Height / 11
        If zoom > 1 Then
            zoom4.Text = zoom - 0.1
            PictureBox4.Width = PictureBox4.Width - dw
            PictureBox4.Height = PictureBox4.Height - dh
        End If


    End Sub

    ''' <summary>
    ''' Loads a file dropped on Panel5 into frame 5. Only the first path is used, and the extension
    ''' check is case-insensitive.
    ''' </summary>
    Private Sub Panel5_DragDrop(sender As Object, e As DragEventArgs) Handles Panel5.DragDrop
        Dim i, imageHeight, imageWidth As Integer
        Dim files() As String
        Dim copyGraphics As Graphics
        Dim imageRatio As Decimal
        Dim frameRatio As Decimal
        Dim img As Image
        Dim photo As Bitmap
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            files = e.Data.GetData(DataFormats.FileDrop)

            ' Because i is always 0, only files(0) is tested here.
            If files(i).ToString.ToLower.EndsWith(".png") Or files(i).ToString.ToLower.EndsWith(".bmp") Or files(i).ToString.ToLower.EndsWith(".jpg") Then
                img = Drawing.Image.FromFile(files(i))
                imageWidth = img.Width
                imageHeight = img.Height
                imageRatio = imageWidth / imageHeight
                ' Frame 5 is fitted against Panel5's width/height ratio.
                frameRatio = Panel5.Width / Panel5.Height
                If imageRatio > frameRatio Then
                    PictureBox5.Width = Int(Panel5.Height * imageRatio)
                    PictureBox5.Height = Panel5.Height
                    PictureBox5.Left = -Int((PictureBox5.Width - Panel5.Width) / 2)
                    PictureBox5.Top = 0
                Else
                    PictureBox5.Width = Panel5.Width
                    PictureBox5.Height = Int(Panel5.Width / imageRatio)
                    PictureBox5.Left = 0
                    PictureBox5.Top = -Int((PictureBox5.Height - Panel5.Height) / 2)
                End If

                photo = New Bitmap(imageWidth, imageHeight)
                copyGraphics = Graphics.FromImage(photo)
                copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
                img.Dispose()
                copyGraphics.Dispose()
                PictureBox5.BackgroundImage = photo
                fittedWidths.SetValue(PictureBox5.Width, 0)
                fittedHeights.SetValue(PictureBox5.Height, 0)
                ' Frame 5's zoom label restarts at 1 along with the refit.
                zoom5.Text = 1
                zoom5.Visible = True
                Label5.Visible = True
                bPlus5.Enabled = True
                bMinus5.Enabled = True
                PictureBox5.Padding = New Padding(padding_left_of(PictureBox5), padding_top_of(PictureBox5), 0, 0)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads a picture for frame 5 from the dialog, in the same way as openImage2_Click.
    ''' </summary>
    Private Sub openImage5_Click(sender As Object, e As EventArgs) Handles openImage5.MouseClick
        ' The frame 5 dialog also opens at the desktop on every click.
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        Dim copyGraphics As Graphics
        Dim imageHeight As Integer
        Dim imageWidth As Integer
        Dim imageRatio As Decimal
        Dim frameRatio As Decimal
        Dim img As Image
        Dim photo As Bitmap

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            img = Drawing.Image.FromFile(OpenFileDialog1.FileName)
            imageWidth = img.Width
            imageHeight = img.Height
            imageRatio = imageWidth / imageHeight
            ' Picks the matched side for frame 5 by comparing the picture's ratio with Panel5's.
            frameRatio = Panel5.Width / Panel5.Height
            If imageRatio > frameRatio Then
                PictureBox5.Width = Int(Panel5.Height * imageRatio)
                PictureBox5.Height = Panel5.Height
                PictureBox5.Left = -Int((PictureBox5.Width - Panel5.Width) / 2)
                PictureBox5.Top = 0
            Else
                PictureBox5.Width = Panel5.Width
                PictureBox5.Height = Int(Panel5.Width / imageRatio)
                PictureBox5.Left = 0
                PictureBox5.Top = -Int((PictureBox5.Height - Panel5.Height) / 2)
            End If

            ' Frame 5 keeps only the redrawn copy. The loaded image is disposed after the draw.
            photo = New Bitmap(imageWidth, imageHeight)
            copyGraphics = Graphics.FromImage(photo)
            copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
            img.Dispose()
            copyGraphics.Dispose()
            PictureBox5.BackgroundImage = photo
            fittedWidths.SetValue(PictureBox5.Width, 0)
            fittedHeights.SetValue(PictureBox5.Height, 0)
            zoom5.Text = 1
            zoom5.Visible = True
            Label5.Visible = True
            bPlus5.Enabled = True
            bMinus5.Enabled = True
            PictureBox5.Padding = New Padding(padding_left_of(PictureBox5), padding_top_of(PictureBox5), 0, 0)

        End If
    End Sub

    ''' <summary>
    ''' Moves PictureBox5 by the mouse delta measured from the shared drag start fields, then
    ''' refreshes its padding.
    ''' </summary>
    Private Sub Timer5_Tick(sender As Object, e As EventArgs) Handles Timer5.Tick
        PictureBox5.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox5.Top = dragStartTop + (MousePosition.Y - dragStartY)
        PictureBox5.Padding = New Padding(padding_left_of(PictureBox5), padding_top_of(PictureBox5), 0, 0)
    End Sub


End Class
