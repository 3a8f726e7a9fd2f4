Imports System.Reflection

''' <summary>
''' What the tests share: fresh folders and registry, the program's own main window, private
''' members by name, and answers to the modal windows the program opens.
''' </summary>
Friend Module Helpers

    Friend ReadOnly Property TempDir As String
        Get
            Return My.Computer.FileSystem.SpecialDirectories.Temp
        End Get
    End Property

    ''' <summary>Where SAVE AS writes its pages.</summary>
    Friend ReadOnly Property CapturesDir As String
        Get
            Return Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, "MyPhotoCaptures")
        End Get
    End Property

    ''' <summary>Empties the program's folders and registry key, and drops the last window.</summary>
    Friend Sub Reset()
        Global.MiteZo.My.MyProject.Forms.Album = Nothing
        Global.MiteZo.My.MyProject.Forms.AboutBox1 = Nothing
        Global.MiteZo.My.MyProject.Forms.PreviewWindow = Nothing
        For Each folder In {"109templates", "109backgrounds", "109masks"}
            If Directory.Exists(Path.Combine(TempDir, folder)) Then Directory.Delete(Path.Combine(TempDir, folder), True)
            Directory.CreateDirectory(Path.Combine(TempDir, folder))
        Next
        If Directory.Exists(CapturesDir) Then Directory.Delete(CapturesDir, True)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("GGALLERY", False)
    End Sub

    ''' <summary>Writes a template as the program reads it: a header line, then CR LF lines.</summary>
    Friend Function WriteTemplate(name As String, ParamArray lines As String()) As String
        Dim file = Path.Combine(TempDir, "109templates", name)
        IO.File.WriteAllText(file, String.Join(vbCrLf, {"[MiteZo template]"}.Concat(lines)) & vbCrLf)
        Return file
    End Function

    ''' <summary>Writes a plain image of one colour, or with a transparent window when masked.</summary>
    Friend Function WriteImage(file As String, width As Integer, height As Integer, colour As Color, Optional window As Boolean = False) As String
        Using bmp As New Bitmap(width, height)
            Using g = Graphics.FromImage(bmp)
                g.Clear(colour)
                If window Then g.CompositingMode = Drawing2D.CompositingMode.SourceCopy : g.FillRectangle(New SolidBrush(Color.Transparent), width \ 4, height \ 4, width \ 2, height \ 2)
            End Using
            bmp.Save(file, If(file.EndsWith(".gif"), Imaging.ImageFormat.Gif, If(file.EndsWith(".jpg"), Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png)))
        End Using
        Return file
    End Function

    ''' <summary>Opens the program's main window as the program does, with no download.</summary>
    Friend Function OpenAlbum(Optional downloads As Boolean = False) As Album
        Dim album = Global.MiteZo.My.MyProject.Forms.Album
        album.Show()
        If Not downloads Then album.TimerListPanel.Stop()
        Pump()
        Return album
    End Function

    Friend Sub Pump(Optional milliseconds As Integer = 50)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>Calls a member of the program that it keeps private, as its own caller does.</summary>
    Friend Function Invoke(target As Object, name As String, ParamArray args As Object()) As Object
        Try
            Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Raises a control's event as the user's action does (OnClick, OnDoubleClick...).</summary>
    Friend Sub Raise(control As Control, onEvent As String, Optional args As EventArgs = Nothing)
        Invoke(control, onEvent, If(args, EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' Runs action, and answers the first modal window that it opens with reply, called from a
    ''' timer on this thread while the window waits. Returns the window's type name.
    ''' </summary>
    Friend Function Answer(action As Action, reply As Action(Of Form)) As String
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim seen As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso f.Modal AndAlso Not before.Contains(f) Then
                                           timer.Stop()
                                           seen = f.GetType().Name
                                           reply(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>All controls under a window, depth first.</summary>
    Friend Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

End Module

''' <summary>Each test starts and ends with fresh folders, registry key and windows.</summary>
Public MustInherit Class AlbumTest
    Implements IDisposable

    Protected Sub New()
        Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Reset()
    End Sub

    ''' <summary>The open dialog's answer: the file name typed in, then Open.</summary>
    Protected Shared Function ChooseFile(file As String) As Action(Of Form)
        Return Sub(dialog)
                   AllControls(dialog).Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = file
                   dialog.AcceptButton.PerformClick()
               End Sub
    End Function

    Protected Shared Function ImagePath(name As String, width As Integer, height As Integer, colour As Color, Optional window As Boolean = False) As String
        Return WriteImage(Path.Combine(TempDir, name), width, height, colour, window)
    End Function

    ''' <summary>Lays out the first listed template, as its thumbnail's double-click does.</summary>
    Protected Shared Function LaidOut(ParamArray lines As String()) As Album
        WriteTemplate("page.ini", lines)
        Dim album = OpenAlbum()
        Raise(album.listPanel.Controls(0), "OnDoubleClick")
        Return album
    End Function

    Protected Shared Sub Drop(panel As Panel, file As String)
        Raise(panel, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
    End Sub

End Class
