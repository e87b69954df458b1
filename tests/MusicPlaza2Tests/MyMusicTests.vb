Imports System.Text
Imports MP = Music_Plaza_2.Music_Plaza_2_1

<TestFixture>
Public Class MyMusicTests

    Private ReadOnly Property F As MP.Form1
        Get
            Return Startup.F
        End Get
    End Property

    ''' <summary>
    ''' All list, setting and lyrics files are read and written in BIG5 through this one encoding.
    ''' </summary>
    Private Shared ReadOnly BIG5 As Encoding = Encoding.GetEncoding("BIG5")
    Private Shared ReadOnly Data As String = IO.Path.Combine(Startup.AppData, "Music Plaza")

    ''' <summary>
    ''' The file name is relative to Data and may include a subfolder, for example "lyrics\new.txt".
    ''' </summary>
    Private Shared Sub Write(file As String, text As String)
        IO.File.WriteAllText(IO.Path.Combine(Data, file), text, BIG5)
    End Sub

    ''' <summary>
    ''' Only cell 0 of each row is read, which holds the name or the "+" add entry.
    ''' </summary>
    Private Shared Function Rows(grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    <Test>
    Public Sub FoldersAddOneThroughTheDialogAndOpenItsSongs()
        Dim album = IO.Path.Combine(Startup.Root, "mm-專輯")
        Startup.Song(album, "A")
        Startup.Song(album, "B")
        ' The C:\老歌 entry is expected to appear under its last path part only, as "老歌".
        Write("folder list.txt", "C:\老歌")
        Startup.Click(F.Label4)
        Assert.That(Rows(F.DataGridView2), [Is].EqualTo({"老歌", "+新增資料夾"}))
        Startup.HeaderClick(F.DataGridView2)
        F.FolderBrowserDialog1.SelectedPath = album
        ' Answer is armed before clicking row 1, which is the add-folder row while the list holds
        ' a single folder.
        Startup.Answer()
        Startup.CellClick(F.DataGridView2, 1)
        Dim list = IO.File.ReadAllText(IO.Path.Combine(Data, "folder list.txt"), BIG5)
        ' The stored line has "/" turned into "\", so a Root built with forward slashes is saved
        ' with backslashes only.
        Assert.That(list, [Is].EqualTo("C:\老歌" & vbCrLf & album.Replace("/", "\")))
        Assert.That(Rows(F.DataGridView2), [Is].EqualTo({"老歌", "mm-專輯", "+新增資料夾"}))
        ' Cancelling the dialog adds nothing, though it still holds the last folder.
        Startup.ChooseFolder(F.FolderBrowserDialog1, album, "Cancel")
        ' Row 2 is now the add row, because the new folder moved it down by one.
        Startup.CellClick(F.DataGridView2, 2)
        Assert.That(IO.File.ReadAllText(IO.Path.Combine(Data, "folder list.txt"), BIG5), [Is].EqualTo(list))
        Assert.That(Rows(F.DataGridView2), [Is].EqualTo({"老歌", "mm-專輯", "+新增資料夾"}))
        ' Clearing PictureBox2 lets the assert below prove that opening a folder sets its image.
        F.PictureBox2.Image = Nothing
        Startup.CellClick(F.DataGridView2, 1)
        ' The rows are sorted because the listing's order for A and B is not what this test
        ' checks.
        Assert.That(Rows(F.DataGridView2).OrderBy(Function(s) s), [Is].EqualTo({"A", "B"}))
        Assert.That(F.Label14.Text, [Is].EqualTo(album.Replace("/", "\") & vbCrLf & "2首歌曲"))
        Assert.That(F.PictureBox2.Visible And F.PictureBox2.Image IsNot Nothing)
        Startup.HeaderClick(F.DataGridView2)
        Startup.Click(F.Label15)
        Assert.That(F.Label13.Text, [Is].EqualTo("資料夾"))
        Assert.That(Rows(F.DataGridView2), [Is].EqualTo({"老歌", "mm-專輯", "+新增資料夾"}))
    End Sub

    <Test>
    Public Sub DownloadedListsTheDownloadFolderNewestFirstAndARowPlaysWithItsLyricsAndCover()
        Dim dl = Startup.Root & "\mm-dl"
        Dim stamp = New DateTime(2020, 1, 1)
        For Each n In {"old", "new", "mid"}
            ' Files are created in the order old, new, mid but dated +0, +2 and +1 days by their
            ' place in {old, mid, new}. Newest-first therefore gives {new, mid, old}, which
            ' differs from the creation order.
            IO.File.SetLastWriteTime(Startup.Song(dl, n), stamp.AddDays(Array.IndexOf({"old", "mid", "new"}, n)))
        Next
        ' note.txt is not a song, so the count below is still 3.
        IO.File.WriteAllText(IO.Path.Combine(dl, "note.txt"), "")
        ' setting.txt and dpath are both saved here and restored in Finally, because the test
        ' points both at mm-dl.
        Dim settings = IO.File.ReadAllText(IO.Path.Combine(Data, "setting.txt"), BIG5)
        Write("setting.txt", dl & vbCrLf & "x")
        Write(IO.Path.Combine("lyrics", "new.txt"), "新 words")
        Dim dpath = F.dpath
        F.dpath = dl
        Using b As New Bitmap(30, 10)
            b.Save(IO.Path.Combine(Startup.Root, "mm-dl", "new.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Try
            Startup.Click(F.Label4)
            Startup.Click(F.Label11)
            Assert.That(Rows(F.DataGridView3), [Is].EqualTo({"new", "mid", "old"}))
            Assert.That(F.Label17.Text, [Is].EqualTo(dl & vbCrLf & "3首歌曲"))
            Startup.HeaderClick(F.DataGridView3)
            Startup.CellClick(F.DataGridView3, 0)
            Assert.That({F.songname.Text, F.ft.Text, F.TextBox2.Text}, [Is].EqualTo({"new", "mm-dl", "新 words"}))
            Assert.That(F.PictureBox8.Image.Size, [Is].EqualTo(New Size(30, 10)))
        Finally
            ' Cleanup runs even when an assert fails: playback is stopped and the settings, dpath
            ' and lyrics file are put back.
            If F.playstate.Text = "play" Then Startup.Click(F.PictureBox4)
            F.dpath = dpath
            IO.File.Delete(IO.Path.Combine(Data, "lyrics", "new.txt"))
            Write("setting.txt", settings)
        End Try
    End Sub

    <Test>
    Public Sub PlaylistsMakeOneAndAddSongsThroughForm4()
        Dim album = IO.Path.Combine(Startup.Root, "mm-pl-album")
        Dim sunny = album & "\晴天.mp3"
        Startup.Song(album, "晴天")
        Startup.Song(album, "B")
        Write("folder list.txt", album & vbCrLf)
        Startup.Click(F.Label4)
        Startup.Click(F.plt)
        Assert.That(Rows(F.DataGridView5).Last(), [Is].EqualTo("+ 新增播放清單"))
        Startup.HeaderClick(F.DataGridView5)
        Startup.Answer("mm new")
        ' The add-playlist row comes after one row per ListBox7 entry, so its index is
        ' ListBox7.Items.Count. Answer supplies the name "mm new".
        Startup.CellClick(F.DataGridView5, F.ListBox7.Items.Count)
        Dim file = IO.Path.Combine(Data, "playlist", "mm new.txt")
        Assert.That(IO.File.Exists(file))
        Assert.That(F.Label28.Text, [Is].EqualTo("mm new"))
        Assert.That(Rows(F.DataGridView5), [Is].EqualTo({"+ 新增歌曲"}))
        Startup.CellClick(F.DataGridView5, 0)
        Startup.Pump(300)
        ' Single throws unless exactly one Form4 is open, so a leftover Form4 from an earlier step
        ' would fail here.
        Dim f4 = Application.OpenForms.OfType(Of MP.Form4)().Single()
        Dim items = f4.CheckedListBox1.Items.Cast(Of String)().ToList()
        Assert.That(items.OrderBy(Function(s) s), [Is].EqualTo({album & "\B.mp3", sunny}))
        f4.CheckedListBox1.SetItemChecked(items.IndexOf(sunny), True)
        Startup.Click(f4.Button1)
        Startup.Pump(200)
        ' The written playlist starts with a CRLF before the first path, and each later song is
        ' appended as CRLF plus path (see below).
        Assert.That(IO.File.ReadAllText(file, BIG5), [Is].EqualTo(vbCrLf & sunny))
        Assert.That(Rows(F.DataGridView5), [Is].EqualTo({"晴天", "+ 新增歌曲"}))
        Assert.That(F.Label27.Text, [Is].EqualTo("mm new" & vbNewLine & "1首歌曲"))
        Startup.HeaderClick(F.DataGridView5)
        Startup.Click(F.Label26)
        Assert.That(F.Label28.Text, [Is].EqualTo("播放清單"))
        Assert.That(Rows(F.DataGridView5).Last(), [Is].EqualTo("+ 新增播放清單"))
        ' Opened from its row, the playlist takes more songs the same way.
        Startup.CellClick(F.DataGridView5, Array.IndexOf(Rows(F.DataGridView5), "mm new"))
        Startup.CellClick(F.DataGridView5, 1)
        Startup.Pump(300)
        f4 = Application.OpenForms.OfType(Of MP.Form4)().Single()
        f4.CheckedListBox1.SetItemChecked(f4.CheckedListBox1.Items.IndexOf(album & "\B.mp3"), True)
        Startup.Click(f4.Button1)
        Assert.That(IO.File.ReadAllText(file, BIG5), [Is].EqualTo(vbCrLf & sunny & vbCrLf & album & "\B.mp3"))
        Assert.That(Rows(F.DataGridView5), [Is].EqualTo({"晴天", "B", "+ 新增歌曲"}))
    End Sub

    <Test>
    Public Sub BlankLinesInListFilesAreSkippedSoRowsMatchTheirPaths()
        Dim one = IO.Path.Combine(Startup.Root, "mm-blank", "One")
        Dim two = IO.Path.Combine(Startup.Root, "mm-blank", "Two")
        Startup.Song(one, "a")
        Startup.Song(two, "b")
        ' The kept lines are one and two. The leading empty line, the "  " line and the extra CRLF
        ' are dropped, so row 1 must open two, which holds one song.
        Write("folder list.txt", vbCrLf & one & vbCrLf & "  " & vbCrLf & vbCrLf & two & vbCrLf)
        Startup.Click(F.Label4)
        Startup.Click(F.Label10)
        Assert.That(Rows(F.DataGridView2), [Is].EqualTo({one, two, "+新增資料夾"}))
        Startup.CellClick(F.DataGridView2, 1)
        Assert.That(F.Label14.Text, [Is].EqualTo(two & vbCrLf & "1首歌曲"))

        Dim songs = Startup.Root & "\mm-blank\"
        ' Neither song file exists. The rows are expected to come from the playlist's non-blank
        ' lines alone.
        Write(IO.Path.Combine("playlist", "mm blank.txt"), vbCrLf & songs & "晴天.mp3" & vbCrLf & vbCrLf & " " & vbCrLf & songs & "Let It Be.mp3" & vbCrLf)
        Startup.Click(F.plt)
        Startup.CellClick(F.DataGridView5, F.ListBox7.Items.IndexOf(Startup.AppData & "\Music Plaza\playlist\mm blank.txt"))
        Assert.That(Rows(F.DataGridView5), [Is].EqualTo({"晴天", "Let It Be", "+ 新增歌曲"}))
        ' After opening, ListBox7 holds the playlist's song paths instead of the playlist files.
        Assert.That(F.ListBox7.Items, [Is].EqualTo({songs & "晴天.mp3", songs & "Let It Be.mp3"}))
        Assert.That(F.Label27.Text, Does.EndWith("2首歌曲"))
    End Sub

    <Test>
    Public Sub ANewPlaylistNeedsANameAndAnExistingNameOpensThatPlaylist()
        Dim songs = Startup.Root & "\mm-old\"
        Dim text = songs & "晴天.mp3" & vbCrLf & songs & "Hey.mp3"
        Write(IO.Path.Combine("playlist", "mm old.txt"), text)
        ' The folder list is emptied so only playlists matter here.
        Write("folder list.txt", "")
        Startup.Click(F.Label4)
        Startup.Click(F.plt)
        Dim count = F.ListBox7.Items.Count
        ' " " is typed as the name. The timer then arms a second answer for the message, once the
        ' first box has been answered.
        Dim said As Func(Of String) = Nothing, typed = Startup.Answer(" ")
        Dim t As New Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               If typed() Is Nothing Then Exit Sub
                               t.Stop()
                               said = Startup.Answer()
                           End Sub
        t.Start()
        Startup.CellClick(F.DataGridView5, count)
        Assert.That(said(), Does.Contain("請輸入有效名稱"))
        Assert.That(F.Label28.Text, [Is].EqualTo("播放清單"))
        ' Comparing with count assumes ListBox7 listed exactly the files in the playlist folder,
        ' so an equal count means the blank name created no file.
        Assert.That(IO.Directory.GetFiles(IO.Path.Combine(Data, "playlist")).Length, [Is].EqualTo(count))

        Startup.Answer("mm old")
        ' An existing name opens that playlist. The file text is unchanged, and the list count
        ' stays the same after going back.
        Startup.CellClick(F.DataGridView5, count)
        Assert.That(F.Label28.Text, [Is].EqualTo("mm old"))
        Assert.That(Rows(F.DataGridView5), [Is].EqualTo({"晴天", "Hey", "+ 新增歌曲"}))
        Assert.That(IO.File.ReadAllText(IO.Path.Combine(Data, "playlist", "mm old.txt"), BIG5), [Is].EqualTo(text))
        Startup.Click(F.Label26)
        Assert.That(F.ListBox7.Items.Count, [Is].EqualTo(count))
    End Sub

    <Test>
    Public Sub FileSearchThrowsOnAMissingFolderAndGoesIntoSubfoldersOnlyWhenAsked()
        Dim top = IO.Path.Combine(Startup.Root, "mm-search")
        ' b keeps the mixed "/" and "\" separators, and the deep listing is expected to return
        ' exactly that string.
        Dim a = top & "\top.mp3", b = top & "/sub/deeper\deep.mp3"
        Startup.Song(top, "top")
        Startup.Song(IO.Path.Combine(top, "sub", "deeper"), "deep")
        ' A missing folder throws DirectoryNotFoundException instead of yielding an empty list.
        Assert.Throws(Of IO.DirectoryNotFoundException)(Sub() F.GetFiles(top & "-missing", "*.mp3", New ListBox()))
        Dim flat As New ListBox(), deep As New ListBox()
        F.GetFileList(top, "*.mp3", flat)
        F.GetFileList(top, "*.mp3", deep, True)
        Assert.That(flat.Items, [Is].EqualTo({a}))
        ' The sort is by length, so the shorter top-level path a comes first.
        Assert.That(deep.Items.Cast(Of String)().OrderBy(Function(s) s.Length), [Is].EqualTo({a, b}))
    End Sub

End Class
