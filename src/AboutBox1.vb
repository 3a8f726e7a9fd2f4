''' <summary>
''' Form titled "Terms of Service" that shows the code from Album.rancd, prefills the key code saved
''' under HKCU\GGALLERY, saves an edited key back there, and opens the vendor's website from its
''' link.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Terms of Service"
        lCode.Text = Album.rancd
        ' A saved key fills the box only when it is exactly 8 characters long.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GGALLERY", "KeyCode", "").Length = 8 Then TextCode.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\GGALLERY", "KeyCode", "")
    End Sub

    Private Sub bApply_Click(sender As System.Object, e As System.EventArgs) Handles bApply.Click

        ' Saved uppercased with no length check, so a key that is not 8 characters long is stored
        ' but not shown on the next load.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "KeyCode", TextCode.Text.ToUpper)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.photo-vendor.example/")
    End Sub
End Class
