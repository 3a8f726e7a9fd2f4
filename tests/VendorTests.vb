Imports Microsoft.Win32

''' <summary>Downloads from the vendor's stand-in (stubs/vendor), and the terms box.</summary>
Public Class VendorTests
    Inherits AlbumTest

    ''' <summary>
    ''' Returns the sorted file names of a temp subfolder, so comparisons do not depend on listing
    ''' order.
    ''' </summary>
    Private Shared Function Names(folder As String) As String()
        Return Directory.GetFiles(Path.Combine(TempDir, folder)).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
    End Function

    <Fact>
    Public Sub FirstStartDownloadsTheGalleryAndTheNextFindsItUpToDate()
        ' Polls up to 200 × 100 ms, 20 seconds, for the download status.
        Dim album = OpenAlbum(downloads:=True)
        For i = 1 To 200
            Pump(100)
            If album.status1.Text.StartsWith("Successfuly downloaded") Then Exit For
        Next
        ' Seven templates, three masks and two backgrounds arrive, and each template gets a
        ' thumbnail.
        Assert.Equal("Successfuly downloaded 7 new template(s)!", album.status1.Text)
        Assert.Equal(7, album.listPanel.Controls.Count)
        Assert.Equal(7, Names("109templates").Length)
        Assert.Equal({"1.png", "2.png", "3.gif"}, Names("109masks"))
        Assert.Equal({"check.png", "sky.gif"}, Names("109backgrounds"))

        ' Running the tick again finds nothing new and adds no duplicate thumbnails.
        Invoke(album, "TimerListPanel_Tick", album.TimerListPanel, EventArgs.Empty)
        Assert.Equal("Your gallery is up to date!", album.status1.Text)
        Assert.Equal(7, album.listPanel.Controls.Count)
    End Sub

    <Fact>
    Public Sub NoServerAnsweringMeansNoConnection()
        Dim album = OpenAlbum()
        ' Nothing listens on port 9 of the loopback address, so the check is false, while the
        ' vendor host answers and gives true.
        Assert.False(CBool(Invoke(album, "IsConnectionAvailable", "http://127.0.0.1:9/")))
        Assert.True(CBool(Invoke(album, "IsConnectionAvailable", "http://www.albumvendor.example/")))
    End Sub

    <Fact>
    Public Sub TermsBoxShowsTheBuildCodeAndKeepsAnEightCharacterKey()
        Dim album = OpenAlbum()
        ' rancd is four capital letters or digits.
        Assert.Matches("^[A-Z0-9]{4}$", album.rancd)
        ' A new terms box, as My.Forms makes it once the last one is gone.
        Dim open = Function() As AboutBox1
                       Global.MiteZo.My.MyProject.Forms.AboutBox1 = Nothing
                       Global.MiteZo.My.MyProject.Forms.AboutBox1.Show()
                       Return Global.MiteZo.My.MyProject.Forms.AboutBox1
                   End Function
        Dim terms = open()
        ' The terms box shows the window's code.
        Assert.Equal(album.rancd, terms.lCode.Text)
        terms.TextCode.Text = "abcd1234"
        ' Apply stores the key upper-cased under KeyCode, and a new box shows it.
        Raise(terms.bApply, "OnClick")
        Assert.Equal("ABCD1234", Registry.GetValue("HKEY_CURRENT_USER\GGALLERY", "KeyCode", ""))
        Assert.Equal("ABCD1234", open().TextCode.Text)

        ' A stored key of three characters is not shown, so the box fills in only an
        ' eight-character one.
        Registry.SetValue("HKEY_CURRENT_USER\GGALLERY", "KeyCode", "ABC")
        Assert.Equal("", open().TextCode.Text)
    End Sub

End Class
