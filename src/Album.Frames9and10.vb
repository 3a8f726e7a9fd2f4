' Handles two photo frames on the Album form, each a Panel that clips a larger PictureBox.
' Dropping a file or picking one in the dialog sizes the box to cover its panel while keeping the
' image's aspect ratio, centres it, and shows a copied bitmap. It also resets the zoom text to 1
' and enables the zoom buttons. MouseDown stores the cursor and box positions in fields the frames
' share and starts a timer whose ticks make the box follow the cursor. MouseUp stops the timer and
' snaps the box back so the panel stays covered, while the plus and minus buttons grow or shrink
' it by a tenth.
Partial Public Class Album

    Private Sub Panel9_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Panel9.DragDrop
        Dim i As Integer
        ' If the drop is not a file list, for example dragged text, the handler ends here and
        ' changes nothing.
        Dim accepted As Boolean = e.Data.GetDataPresent(DataFormats.FileDrop)

        If accepted = True Then
            Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' i is never assigned, so it stays 0 and picks the first dropped file.
            accepted = files(i).ToString.ToLower.EndsWith(".png") Or files(i).ToString.ToLower.EndsWith(".bmp") Or files(i).ToString.ToLower.EndsWith(".jpg")

            ' ToLower makes the extension check ignore case, but a name ending in .jpeg, .gif or
            ' anything else fails it, and the drop is ignored.
            If accepted = True Then

                Dim img As Drawing.Image
                ' If the file can't be read as an image, FromFile throws and nothing here catches
                ' it, but no control has been changed yet, so the frame keeps its earlier picture.
                img = Drawing.Bitmap.FromFile(files(i))
                Dim imageWidth As Integer = img.Width
                Dim imageHeight As Integer = img.Height
                ' Dividing two Integers with / gives a Double in VB, so the ratio keeps its
                ' fraction before it is stored as Decimal.
                Dim imageRatio As Decimal = imageWidth / imageHeight
                Dim frameRatio As Decimal = Panel9.Width / Panel9.Height

                ' This fits the image so it covers the panel. With a 300x200 panel (ratio 1.5) and
                ' an 800x400 image (ratio 2), the box becomes Int(200*2)=400 wide and 200 high,
                ' and Left = -Int((400-300)/2) = -50 centres it.
                If imageRatio > frameRatio Then
                    PictureBox9.Width = Int(Panel9.Height * imageRatio)
                    PictureBox9.Height = Panel9.Height
                    PictureBox9.Left = -Int((PictureBox9.Width - Panel9.Width) / 2)
                    PictureBox9.Top = 0
                Else
                    PictureBox9.Width = Panel9.Width
                    ' With a tall 400x800 image (ratio 0.5) in the same panel, the width is 300,
                    ' the height is Int(300/0.5)=600, and Top = -Int((600-200)/2) = -200.
                    PictureBox9.Height = Int(Panel9.Width / imageRatio)
                    PictureBox9.Left = 0
                    PictureBox9.Top = -Int((PictureBox9.Height - Panel9.Height) / 2)
                End If

                ' Drawing into a new Bitmap and then disposing the loaded image releases the file
                ' lock that FromFile keeps, so the file can be moved or deleted while the photo is
                ' shown.
                Dim photo As New Bitmap(imageWidth, imageHeight)
                Dim copyGraphics As Graphics = Graphics.FromImage(photo)
                copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
                img.Dispose()
                copyGraphics.Dispose()

                PictureBox9.BackgroundImage = photo
                fittedWidths.SetValue(PictureBox9.Width, 0)
                fittedHeights.SetValue(PictureBox9.Height, 0)

                ' zoom9 holds the zoom factor as text, and the zoom handlers parse it back into a
                ' number. It must stay numeric, and it restarts at 1 for each new image.
                zoom9.Text = 1
                zoom9.Visible = True
                Label9.Visible = True

                bPlus9.Enabled = True
                bMinus9.Enabled = True
                PictureBox9.Padding = New Padding(PictureBox9.padding.left, PictureBox9.padding.top, 0, 0)
            End If
        End If
    End Sub

    Private Sub openImage9_Click(sender As Object, e As System.EventArgs) Handles openImage9.MouseClick
        ' The dialog opens on the Desktop every time. Cancelling skips the whole block and leaves
        ' the frame as it was.
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim img As Drawing.Image
            ' From here on the steps match the drop handler, and only the source path differs.
            img = Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)
            Dim imageWidth As Integer = img.Width
            Dim imageHeight As Integer = img.Height
            Dim imageRatio As Decimal = imageWidth / imageHeight
            Dim frameRatio As Decimal = Panel9.Width / Panel9.Height

            If imageRatio > frameRatio Then
                PictureBox9.Width = Int(Panel9.Height * imageRatio)
                PictureBox9.Height = Panel9.Height
                PictureBox9.Left = -Int((PictureBox9.Width - Panel9.Width) / 2)
                PictureBox9.Top = 0
            Else
                PictureBox9.Width = Panel9.Width
                PictureBox9.Height = Int(Panel9.Width / imageRatio)
                PictureBox9.Left = 0
                PictureBox9.Top = -Int((PictureBox9.Height - Panel9.Height) / 2)
            End If

            Dim photo As New Bitmap(imageWidth, imageHeight)
            Dim copyGraphics As Graphics = Graphics.FromImage(photo)
            copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
            img.Dispose()
            copyGraphics.Dispose()

            PictureBox9.BackgroundImage = photo
            fittedWidths.SetValue(PictureBox9.Width, 0)
            fittedHeights.SetValue(PictureBox9.Height, 0)

            zoom9.Text = 1
            zoom9.Visible = True
            Label9.Visible = True

            bPlus9.Enabled = True
            bMinus9.Enabled = True
            PictureBox9.Padding = New Padding(PictureBox9.Padding.Left, PictureBox9.Padding.Top, 0, 0)
        End If
    End Sub

    Private Sub Timer9_Tick(sender As Object, e As System.EventArgs) Handles Timer9.Tick
        ' MousePosition is in screen coordinates, so only the difference from the MouseDown point
        ' is used. If the cursor has moved 30 right and 10 up since a start at Left -50, Top 0,
        ' the box goes to -20, -10.
        PictureBox9.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox9.Top = dragStartTop + (MousePosition.Y - dragStartY)
    End Sub

    Private Sub PictureBox9_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseDown
        ' These fields are shared with frame 10, which works because each MouseDown refills them
        ' before its timer starts.
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox9.Left
        dragStartTop = PictureBox9.Top
        Timer9.Start()
    End Sub

    Private Sub PictureBox9_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseUp
        ' The clamp keeps the panel covered. With a 400-wide box in a 300-wide panel, Left must
        ' stay between -100 and 0. A drag to 30 snaps to 0, and a drag to -150 leaves 250 < 300
        ' uncovered, so Left becomes -100.
        If PictureBox9.Left > 0 Then PictureBox9.Left = 0
        If PictureBox9.Top > 0 Then PictureBox9.Top = 0

        If PictureBox9.Left + PictureBox9.Width < Panel9.Width Then PictureBox9.Left = -(PictureBox9.Width - Panel9.Width)
        If PictureBox9.Top + PictureBox9.Height < Panel9.Height Then PictureBox9.Top = -(PictureBox9.Height - Panel9.Height)

        ' Without stopping the timer, the next tick would move the box back under the cursor and
        ' undo the clamp.
        Timer9.Stop()
        PictureBox9.Padding = New Padding(PictureBox9.padding.left, PictureBox9.padding.top, 0, 0)
    End Sub

    Private Sub bPlus9_Click(sender As Object, e As System.EventArgs) Handles bPlus9.Click
        ' The label text converts implicitly to Decimal using the current culture. Text that isn't
        ' a number makes this line throw.
        Dim zoom As Decimal = zoom9.Text
        ' The step is taken from the current size before growing, so zoom compounds: 400 becomes
        ' 440, then 484.
        Dim dw As Decimal = PictureBox9.Width / 10
        Dim dh As Decimal = PictureBox9.Height / 10

        If zoom < 2 Then
            zoom9.Text = zoom + 0.1

            ' Adding a Decimal and assigning it to the Integer Width rounds to the nearest value,
            ' ties to even. 305 + 30.5 = 335.5 becomes 336.
            PictureBox9.Width = PictureBox9.Width + dw
            PictureBox9.Height = PictureBox9.Height + dh

        End If
    End Sub

    ''' <summary>
    ''' Zooms out by an eleventh of the current size, which undoes one step in. It only acts while
    ''' the factor reads above 1. The position is not re-clamped here. That only happens on the
    ''' next MouseUp.
    ''' </summary>
    Private Sub bMinus9_Click(sender As Object, e As System.EventArgs) Handles bMinus9.Click
        Dim zoom As Decimal = zoom9.Text
        ' A tenth of the earlier size is an eleventh of the zoomed one. 440/11 = 40, so 440 goes
        ' back to 400. With odd sizes, rounding can leave the box a pixel off the earlier size.
        Dim dw As Decimal = PictureBox9.Width / 11
        Dim dh As Decimal = PictureBox9.Height / 11

        ' The test reads the factor before the step, so a reading of 1 stops further shrinking
        ' below the size set by the fit.
        If zoom > 1 Then
            zoom9.Text = zoom - 0.1

            PictureBox9.Width = PictureBox9.Width - dw
            PictureBox9.Height = PictureBox9.Height - dh

        End If
    End Sub

    ''' <summary>
    ''' Frame 10 handlers repeat frame 9's logic with their own controls. They still share the drag
    ''' fields and fittedWidths/fittedHeights index 0.
    ''' </summary>
    Private Sub Panel10_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Panel10.DragDrop
        Dim i As Integer
        Dim accepted As Boolean = e.Data.GetDataPresent(DataFormats.FileDrop)

        If accepted = True Then
            Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' i is never assigned, so only the first dropped file is checked.
            accepted = files(i).ToString.ToLower.EndsWith(".png") Or files(i).ToString.ToLower.EndsWith(".bmp") Or files(i).ToString.ToLower.EndsWith(".jpg")

            If accepted = True Then

                Dim img As Drawing.Image
                ' As in frame 9, a file that can't be read throws here before any control is
                ' touched.
                img = Drawing.Bitmap.FromFile(files(i))
                Dim imageWidth As Integer = img.Width
                Dim imageHeight As Integer = img.Height
                Dim imageRatio As Decimal = imageWidth / imageHeight
                Dim frameRatio As Decimal = Panel10.Width / Panel10.Height

                If imageRatio > frameRatio Then
                    ' With a square 200x200 panel and a 300x200 image (ratio 1.5), the box becomes
                    ' 300x200 with Left = -50.
                    PictureBox10.Width = Int(Panel10.Height * imageRatio)
                    PictureBox10.Height = Panel10.Height
                    PictureBox10.Left = -Int((PictureBox10.Width - Panel10.Width) / 2)
                    PictureBox10.Top = 0
                Else
                    PictureBox10.Width = Panel10.Width
                    PictureBox10.Height = Int(Panel10.Width / imageRatio)
                    PictureBox10.Left = 0
                    PictureBox10.Top = -Int((PictureBox10.Height - Panel10.Height) / 2)
                End If

                Dim photo As New Bitmap(imageWidth, imageHeight)
                Dim copyGraphics As Graphics = Graphics.FromImage(photo)
                copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
                img.Dispose()
                copyGraphics.Dispose()

                ' The copied bitmap is shown, and the loaded image from the file has already been
                ' disposed.
                PictureBox10.BackgroundImage = photo
                fittedWidths.SetValue(PictureBox10.Width, 0)
                fittedHeights.SetValue(PictureBox10.Height, 0)

                zoom10.Text = 1
                zoom10.Visible = True
                Label10.Visible = True

                bPlus10.Enabled = True
                bMinus10.Enabled = True
                PictureBox10.Padding = New Padding(PictureBox10.padding.left, PictureBox10.padding.top, 0, 0)
            End If
        End If
    End Sub

    Private Sub openImage10_Click(sender As Object, e As System.EventArgs) Handles openImage10.MouseClick
        ' Both frames use the same OpenFileDialog1, so its FileName keeps the last pick from
        ' either frame until the next OK.
        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim img As Drawing.Image
            img = Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)
            Dim imageWidth As Integer = img.Width
            Dim imageHeight As Integer = img.Height
            Dim imageRatio As Decimal = imageWidth / imageHeight
            Dim frameRatio As Decimal = Panel10.Width / Panel10.Height

            If imageRatio > frameRatio Then
                PictureBox10.Width = Int(Panel10.Height * imageRatio)
                PictureBox10.Height = Panel10.Height
                PictureBox10.Left = -Int((PictureBox10.Width - Panel10.Width) / 2)
                PictureBox10.Top = 0
            Else
                PictureBox10.Width = Panel10.Width
                PictureBox10.Height = Int(Panel10.Width / imageRatio)
                PictureBox10.Left = 0
                PictureBox10.Top = -Int((PictureBox10.Height - Panel10.Height) / 2)
            End If

            Dim photo As New Bitmap(imageWidth, imageHeight)
            Dim copyGraphics As Graphics = Graphics.FromImage(photo)
            copyGraphics.DrawImage(img, 0, 0, imageWidth, imageHeight)
            img.Dispose()
            copyGraphics.Dispose()

            PictureBox10.BackgroundImage = photo
            fittedWidths.SetValue(PictureBox10.Width, 0)
            fittedHeights.SetValue(PictureBox10.Height, 0)

            zoom10.Text = 1
            zoom10.Visible = True
            Label10.Visible = True

            bPlus10.Enabled = True
            bMinus10.Enabled = True
            PictureBox10.Padding = New Padding(PictureBox10.Padding.Left, PictureBox10.Padding.Top, 0, 0)
        End If
    End Sub

    Private Sub Timer10_Tick(sender As Object, e As System.EventArgs) Handles Timer10.Tick
        PictureBox10.Left = dragStartLeft + (MousePosition.X - dragStartX)
        PictureBox10.Top = dragStartTop + (MousePosition.Y - dragStartY)
        ' Unlike Timer9, this tick also rewrites the padding on every move. It keeps left and top
        ' and sets right and bottom to zero.
        PictureBox10.Padding = New Padding(PictureBox10.padding.left, PictureBox10.padding.top, 0, 0)
    End Sub

    Private Sub PictureBox10_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseDown
        ' This overwrites any values left by a frame 9 drag, so the two frames' drags must not
        ' overlap.
        dragStartX = MousePosition.X
        dragStartY = MousePosition.Y
        dragStartLeft = PictureBox10.Left
        dragStartTop = PictureBox10.Top
        Timer10.Start()
    End Sub

    Private Sub PictureBox10_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseUp
        If PictureBox10.Left > 0 Then PictureBox10.Left = 0
        If PictureBox10.Top > 0 Then PictureBox10.Top = 0

        ' Like frame 9, this pulls a right or bottom gap closed by aligning the box's far edge
        ' with the panel's edge.
        If PictureBox10.Left + PictureBox10.Width < Panel10.Width Then PictureBox10.Left = -(PictureBox10.Width - Panel10.Width)
        If PictureBox10.Top + PictureBox10.Height < Panel10.Height Then PictureBox10.Top = -(PictureBox10.Height - Panel10.Height)

        Timer10.Stop()
        PictureBox10.Padding = New Padding(PictureBox10.padding.left, PictureBox10.padding.top, 0, 0)
    End Sub

    Private Sub bPlus10_Click(sender As Object, e As System.EventArgs) Handles bPlus10.Click
        Dim zoom As Decimal = zoom10.Text
        ' From a fitted 300x200 box, one click gives 330x220, and the label then reads a value 0.1
        ' higher.
        Dim dw As Decimal = PictureBox10.Width / 10
        Dim dh As Decimal = PictureBox10.Height / 10

        ' The factor in zoom10 only rises while it reads below 2. Each step adds a tenth of the
        ' current size.
        If zoom < 2 Then
            zoom10.Text = zoom + 0.1

            PictureBox10.Width = PictureBox10.Width + dw
            PictureBox10.Height = PictureBox10.Height + dh

        End If
    End Sub

    Private Sub bMinus10_Click(sender As Object, e As System.EventArgs) Handles bMinus10.Click
        Dim zoom As Decimal = zoom10.Text
        ' Dividing by 11 reverses one step of bPlus10: 330/11 = 30 and 220/11 = 20 bring the box
        ' back to 300x200.
        Dim dw As Decimal = PictureBox10.Width / 11
        Dim dh As Decimal = PictureBox10.Height / 11

        ' The box isn't re-clamped after shrinking. A gap it opens stays until the next MouseUp on
        ' this box.
        If zoom > 1 Then
            zoom10.Text = zoom - 0.1

            PictureBox10.Width = PictureBox10.Width - dw
            PictureBox10.Height = PictureBox10.Height - dh

        End If
    End Sub

End Class
