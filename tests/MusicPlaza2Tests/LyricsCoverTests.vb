Imports MP = Music_Plaza_2.Music_Plaza_2_1

<TestFixture>
Public Class LyricsCoverTests

    ''' <summary>
    ''' Each test reaches the form through Startup.F rather than keeping its own reference, so every
    ''' fixture drives whatever form Startup holds.
    ''' </summary>
    Private ReadOnly Property F As MP.Form1
        Get
            Return Startup.F
        End Get
    End Property

    ''' <summary>
    ''' Play rewrites this playlist file on each call, and Quiet deletes it after every test.
    ''' </summary>
    Private Shared ReadOnly Property PlaylistFile As String
        Get
            Return IO.Path.Combine(Startup.AppData, "Music Plaza", "playlist", "lyrics cover.txt")
        End Get
    End Property

    ''' <summary>Pauses the song and takes away the playlist and downloaded songs made here, which other tests list.</summary>
    <TearDown>
    Public Sub Quiet()
        ' PictureBox4 is clicked only while playstate reads "play", so a test that never started a
        ' song does not toggle playback on.
        If F.playstate.Text = "play" Then Startup.Click(F.PictureBox4)
        ' The pattern also matches "Other Downloaded Song", "Quiet Downloaded Song" and the
        ' "Downloaded Song.jpg" cover. File.Delete does not throw for a missing file, so appending
        ' PlaylistFile is harmless when no test wrote it.
        For Each file In IO.Directory.GetFiles(F.dpath, "*Downloaded Song*").Concat({PlaylistFile})
            IO.File.Delete(file)
        Next
    End Sub

    ''' <summary>
    ''' For example, "Lyric Song" maps to AppData\Music Plaza\lyrics\Lyric Song.txt, the file whose
    ''' presence the tests set up and check.
    ''' </summary>
    Private ReadOnly Property Lyrics(song As String) As String
        Get
            Return IO.Path.Combine(Startup.AppData, "Music Plaza", "lyrics", song & ".txt")
        End Get
    End Property

    ''' <summary>
    ''' Writes a one-song playlist holding the "\" path folder\song.mp3 (folder is real), opens it
    ''' under plt, plays its song row and shows the now-playing panel.
    ''' </summary>
    Private Sub Play(folder As String, song As String)
        ' The song file is created before the playlist names it, so the single playlist line
        ' points at a real file.
        Startup.Song(folder, song, 1600000)
        ' WriteAllText overwrites, so the playlist always holds just this one song followed by a
        ' CRLF. It is written in BIG5 like the other list files.
        IO.File.WriteAllText(PlaylistFile, folder & "\" & song & ".mp3" & vbCrLf, Text.Encoding.GetEncoding("BIG5"))
        Startup.Click(F.plt)
        ' The index into ListBox7 is reused as a DataGridView5 row, so this relies on the list and
        ' the grid keeping the same order. First throws if no playlist path ends in "lyrics
        ' cover.txt".
        Dim row = Enumerable.Range(0, F.ListBox7.Items.Count).First(Function(i) CStr(F.ListBox7.Items(i)).EndsWith("lyrics cover.txt"))
        ' The first click opens the playlist. Row 0 of the opened list is then its only song.
        Startup.CellClick(F.DataGridView5, row)
        Startup.CellClick(F.DataGridView5, 0)
        Startup.Click(F.Label2)
        Startup.Click(F.PictureBox7)
        Startup.Pump(100)
    End Sub

    ''' <summary>Puts the song in the download folder, plays its 下載的音樂 row and shows the now-playing panel.</summary>
    Private Sub PlayDownloaded(song As String)
        ' Unlike Play, no playlist is written: the song is reached through the download folder's
        ' own listing.
        Startup.Song(F.dpath, song, 1600000)
        Startup.Click(F.Label4)
        Startup.Click(F.Label11)
        ' The row is found by matching cell 0 against the song name, since new files can change
        ' where it sits in the listing.
        Startup.CellClick(F.DataGridView3, Enumerable.Range(0, F.DataGridView3.Rows.Count).First(Function(i) CStr(F.DataGridView3.Rows(i).Cells(0).Value) = song))
        Startup.Click(F.Label2)
        Startup.Click(F.PictureBox7)
    End Sub

    ''' <summary>Answers Mono's open-file dialog with the given file: types its name and presses Open.</summary>
    Private Shared Sub ChooseFile(file As String)
        ' The dialog opened by the following Button1 click blocks, so the answer is armed
        ' beforehand on a 50 ms timer. It stops after the first modal form it finds, so it answers
        ' only one dialog.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               Dim all = Startup.Descendants(d)
                               If file Is Nothing Then
                                   all.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
                               Else
                                   ' The exact-type check skips ComboBox subclasses, and DropDown
                                   ' style picks the editable name box rather than a list-only
                                   ' one.
                                   all.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                   all.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Color.Red, for example, gives "picture Red.png" under Startup.Root with every pixel red. The
    ''' Graphics is disposed before Save and the bitmap afterwards, and the path is returned for
    ''' ChooseFile.
    ''' </summary>
    Private Shared Function Picture(size As Size, colour As Color) As String
        Dim p = IO.Path.Combine(Startup.Root, "picture " & colour.Name & ".png")
        Using b As New Bitmap(size.Width, size.Height)
            Using g = Graphics.FromImage(b)
                g.Clear(colour)
            End Using
            b.Save(p, Imaging.ImageFormat.Png)
        End Using
        Return p
    End Function

    <Test>
    Public Sub SavedLyricsShowAndDelRemovesThem()
        ' The leading and trailing spaces check that the shown lyrics are trimmed. Label24 is
        ' expected to be hidden whenever lyrics are shown.
        IO.File.WriteAllText(Lyrics("Lyric Song"), "  first line" & vbCrLf & "second line  ", Text.Encoding.GetEncoding("BIG5"))
        Play(Startup.Root & "\Lyric Album", "Lyric Song")
        Assert.That(F.TextBox2.Text, [Is].EqualTo("first line" & vbCrLf & "second line"))
        Assert.That(F.Label24.Visible, [Is].False)
        F.del.PerformClick()
        Assert.That(IO.File.Exists(Lyrics("Lyric Song")), [Is].False)
        Assert.That(F.TextBox2.Text, [Is].Empty)
        Assert.That(F.Label24.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub SearchDeletesTheLyricsAndRefusesABlankName()
        IO.File.WriteAllText(Lyrics("Search Song"), "old words", Text.Encoding.GetEncoding("BIG5"))
        Play(Startup.Root & "\Search Album", "Search Song")
        Assert.That(F.TextBox2.Text, [Is].EqualTo("old words"))
        ' "   " is typed into the search box. The timer below waits until that box has been
        ' answered, and only then arms a second answer for the message that follows; arming both
        ' at once would answer the wrong dialog.
        Dim box = Startup.Answer("   ")
        Dim msg As Func(Of String) = Nothing
        Dim t As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler t.Tick, Sub()
                               If box() Is Nothing Then Exit Sub
                               t.Stop()
                               msg = Startup.Answer()
                           End Sub
        t.Start()
        F.search.PerformClick()
        ' The blank name is refused, yet the saved lyrics are already gone and the panel is
        ' cleared.
        Assert.That(box(), Does.Contain("搜尋歌詞"))
        Assert.That(msg(), Does.Contain("請勿輸入無效歌名"))
        Assert.That(IO.File.Exists(Lyrics("Search Song")), [Is].False)
        Assert.That(F.TextBox2.Text, [Is].Empty)
        Assert.That(F.Label24.Visible, [Is].True)
        ' A lyrics page that the web engine found but that does not load (the stand-in site
        ' answers 404) leaves the lyrics empty, and Timer2 waits for the next page.
        Dim lyurl = GetType(MP.Form1).GetField("lyurl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' lyurl is private, so it is set by reflection to simulate a found page. The wait ends
        ' once the form clears it.
        lyurl.SetValue(F, "http://mojim.com/twy100x1x1.htm")
        Startup.Pump(3000, Function() CStr(lyurl.GetValue(F)) = "")
        Assert.That(CStr(lyurl.GetValue(F)), [Is].Empty)
        ' And evaluates all three conditions, and the assert needs every one to hold.
        Assert.That(F.Timer2.Enabled And F.Label24.Visible And F.TextBox2.Text = "")
    End Sub

    <Test>
    Public Sub ACoverChosenForASongOfAFolderIsSavedThereShownWithItsSongsAndAlDelRemovesIt()
        Dim folder = IO.Path.Combine(Startup.Root, "Cover Album")
        Startup.Song(folder, "Cover Song", 1600000)
        Startup.Song(folder, "Next Song", 1600000)
        ' The folder list is overwritten so that this folder is row 0 of the folder view opened
        ' below.
        IO.File.WriteAllText(IO.Path.Combine(Startup.AppData, "Music Plaza", "folder list.txt"), folder & vbCrLf)
        Startup.Click(F.Label4)
        Startup.Click(F.Label10)
        Startup.CellClick(F.DataGridView2, 0)
        ' The ListBox1 index is used as a DataGridView2 row, which assumes both hold the folder's
        ' songs in the same order.
        Startup.CellClick(F.DataGridView2, Enumerable.Range(0, F.ListBox1.Items.Count).First(Function(i) CStr(F.ListBox1.Items(i)).EndsWith("Cover Song.mp3")))
        Startup.Click(F.Label2)
        Startup.Click(F.PictureBox7)
        F.al_seach.PerformClick()
        Dim form5 = MP.My.MyProject.Forms.Form5
        Assert.That(form5.Visible, [Is].True)
        ' ChooseFile must be armed before Button1 opens the dialog. The 48×40 red PNG gives a size
        ' and colour that can be traced through to the shown covers.
        ChooseFile(Picture(New Size(48, 40), Color.Red))
        Startup.Click(form5.Button1)
        Assert.That(form5.Button2.Enabled, [Is].True)
        Startup.Click(form5.Button2)
        Dim saved = IO.File.ReadAllBytes(IO.Path.Combine(folder, "cover.jpg"))
        ' FF D8 is the JPEG start-of-image marker, so the chosen PNG was re-encoded as cover.jpg.
        Assert.That(saved.Take(2), [Is].EqualTo({&HFF, &HD8}))
        Assert.That(F.PictureBox8.Image.Size, [Is].EqualTo(New Size(48, 40)))
        ' (24, 20) is the centre of the 48×40 picture, so a red channel above 200 shows the red
        ' cover is drawn there.
        Assert.That(CType(F.PictureBox2.Image, Bitmap).GetPixel(24, 20).R, [Is].GreaterThan(200))
        Assert.That(form5.IsDisposed, [Is].True)
        ' Clearing PictureBox8 makes the next assert prove that moving to the next song loads the
        ' folder cover again, rather than leaving the old image.
        F.PictureBox8.Image = Nothing
        Startup.Click(F.PictureBox10)
        Assert.That(F.songname.Text & " " & F.PictureBox8.Image.Size.ToString(), [Is].EqualTo("Next Song " & New Size(48, 40).ToString()))
        Startup.Click(F.Label15)
        Startup.CellClick(F.DataGridView2, 0)
        Assert.That(F.PictureBox2.Image.Size, [Is].EqualTo(New Size(48, 40)))

        F.al_del.PerformClick()
        Assert.That(IO.File.Exists(IO.Path.Combine(folder, "cover.jpg")), [Is].False)
        ' Once cover.jpg is deleted, both picture boxes fall back to the vinyl_record resource,
        ' compared by size.
        Assert.That(F.PictureBox8.Image.Size, [Is].EqualTo(MP.My.Resources.vinyl_record.Size))
        Assert.That(F.PictureBox2.Image.Size, [Is].EqualTo(MP.My.Resources.vinyl_record.Size))
        ' A second al_del runs with no cover file left and must not throw.
        Assert.DoesNotThrow(Sub() F.al_del.PerformClick())
        Assert.That(F.PictureBox8.Image.Size, [Is].EqualTo(MP.My.Resources.vinyl_record.Size))
    End Sub

    <Test>
    Public Sub ADownloadedSongTakesItsOwnCoverAndOneWithoutFallsBackToTheRecord()
        ' ReadAllBytes needs dpath to already hold a cover.jpg. Its bytes are kept to prove that
        ' saving a downloaded song's cover leaves the folder cover untouched.
        Dim folderCover = IO.File.ReadAllBytes(F.dpath & "\cover.jpg")
        PlayDownloaded("Downloaded Song")
        F.al_seach.PerformClick()
        Dim form5 = MP.My.MyProject.Forms.Form5
        Assert.That(MP.My.MyProject.Forms.Form6.loc, [Is].EqualTo(F.dpath & "\Downloaded Song.jpg"))
        ' Cancelling the file dialog leaves Button2 disabled, so nothing can be saved.
        ChooseFile(Nothing)
        Startup.Click(form5.Button1)
        Assert.That(form5.Button2.Enabled, [Is].False)
        ChooseFile(Picture(New Size(20, 60), Color.Blue))
        Startup.Click(form5.Button1)
        Startup.Click(form5.Button2)
        Assert.That(IO.File.Exists(F.dpath & "\Downloaded Song.jpg"))
        Assert.That(IO.File.ReadAllBytes(F.dpath & "\cover.jpg"), [Is].EqualTo(folderCover))
        Assert.That(F.PictureBox8.Image.Size, [Is].EqualTo(New Size(20, 60)))
        ' dpath still holds cover.jpg, yet a downloaded song with no <name>.jpg of its own is
        ' expected to show vinyl_record.
        Play(F.dpath, "Other Downloaded Song")
        Assert.That(F.PictureBox8.Image.Size, [Is].EqualTo(MP.My.Resources.vinyl_record.Size))
    End Sub

    <Test>
    Public Sub ASongWithoutSavedLyricsDoesNotKeepTheLastSongsLyrics()
        IO.File.WriteAllText(Lyrics("Sung Song"), "la la", Text.Encoding.GetEncoding("BIG5"))
        ' Sung Song loads lyrics first, so the empty box afterwards proves that Quiet Song, which
        ' has none, cleared them.
        Play(Startup.Root & "\Quiet Album", "Sung Song")
        Play(Startup.Root & "\Quiet Album", "Quiet Song")
        Assert.That(F.TextBox2.Text, [Is].Empty)
        Assert.That(F.Label24.Visible, [Is].True)

        Play(Startup.Root & "\Quiet Album", "Sung Song")
        ' The same check runs through the download listing instead of a playlist.
        PlayDownloaded("Quiet Downloaded Song")
        Assert.That(F.TextBox2.Text, [Is].Empty)
        Assert.That(F.Label24.Visible, [Is].True)
    End Sub

End Class
