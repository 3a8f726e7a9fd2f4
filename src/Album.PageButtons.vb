' Handles the album page's buttons for choosing a background layout, loading and scaling a
' background picture, printing, and previewing. Index 5 of bkgMode means "no background": choosing
' it clears both images, and loading a picture is ignored while it is selected. After scaling, the
' load handler sets bkgMode itself. That re-enters bkgMode_SelectedIndexChanged, which applies the
' layout before the image is assigned. Printing and preview both use PrintDocument1.
Partial Public Class Album

    Private Sub bkgMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkgMode.SelectedIndexChanged
        If bkgMode.SelectedIndex = 5 Then
            printPage.BackgroundImage = Nothing
            LabelBackIma.Image = Nothing
            Call clear_bkg_tiles()
        Else
            ' The index is cast straight to ImageLayout, so the list order must follow that enum:
            ' 0 None, 1 Tile, 2 Center, 3 Stretch, 4 Zoom.
            printPage.BackgroundImageLayout = bkgMode.SelectedIndex
        End If
    End Sub

    Private Sub bPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrint.Click
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub bBkg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bBkg.Click
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            If bkgMode.SelectedIndex <> 5 Then
                Call clear_bkg_tiles()
                ' Pixels are divided by printUnitsPerMm/pixelsPerMm; with a ratio of 2, 1000 pixels
                ' become 500, floored by Int. A zero printUnitsPerMm throws, and a zero result makes
                ' the Bitmap constructor fail. The file is loaded once; LabelBackIma keeps it below.
                Dim chosen As Image = Image.FromFile(OpenFileDialog1.FileName)
                Dim scaledWidth As Integer = CInt(Int(Decimal.Divide(chosen.Width, Decimal.Divide(printUnitsPerMm, pixelsPerMm))))
                Dim scaledHeight As Integer = CInt(Int(Decimal.Divide(chosen.Height, Decimal.Divide(printUnitsPerMm, pixelsPerMm))))
                Dim scaled As New Bitmap(scaledWidth, scaledHeight)
                Dim scaledGraphics As Graphics = Graphics.FromImage(scaled)
                scaledGraphics.DrawImage(chosen, 0, 0, scaled.Width, scaled.Height)
                scaledGraphics.Dispose()
                ' A scaled width of 200 gives Tile (1), and a width of 300 gives Stretch (3).
                If scaled.Width < 256 Then
                    bkgMode.SelectedIndex = 1
                Else
                    bkgMode.SelectedIndex = 3
                End If
                printPage.BackgroundImage = scaled
                LabelBackIma.Image = chosen
            End If
        End If
    End Sub

    Private Sub bPrintP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bPrintP.Click

        ' StandardPrintController renders the preview without the page-progress dialog.
        PrintDocument1.PrintController = New Printing.StandardPrintController
        With My.Forms.PreviewWindow
            .PrintPreviewControl1.Document = PrintDocument1
            .ShowDialog()
            ' Disposing lets My.Forms build a fresh preview window next time.
            .Dispose()
        End With
        PrintDocument1.PrintController = New Printing.StandardPrintController

    End Sub

End Class
