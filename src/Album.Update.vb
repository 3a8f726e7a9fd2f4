' Clicking the update button opens a fixed web address, then shows the about box.
Partial Public Class Album

    Private Sub bUpdate_Click(sender As System.Object, e As System.EventArgs) Handles bUpdate.Click
        System.Diagnostics.Process.Start("http://www.gallery-vendor.example/")
        AboutBox1.Show()
    End Sub

End Class
