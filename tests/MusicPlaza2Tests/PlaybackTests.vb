' Playing a song, playback and the animations, through Form1's default instance. Songs are played
' from playlists: a playlist file lists the songs with Windows "\" paths, plt opens the playlists
' and a row of DataGridView5 plays one. The media player stand-in makes a song last size / 16000
' seconds, so 1,600 bytes end in 0.1 s and 160,000 bytes play for 10 s. Every picture in the
' resources is the same placeholder here, so an icon is checked by a new picture being set, not by
' what it shows.
Imports System.Text
Imports WMPLib
Imports MP = Music_Plaza_2.Music_Plaza_2_1

<TestFixture>
Public Class PlaybackTests

    Private Const ShortSong As Integer = 1600
    Private Const LongSong As Integer = 160000

    Private ReadOnly made As New List(Of String)

    Private ReadOnly Property F As MP.Form1
        Get
            Return Startup.F
        End Get
    End Property

    Private Shared ReadOnly Property Big5 As Encoding
        Get
            Return Encoding.GetEncoding("BIG5")
        End Get
    End Property

    ''' <summary>Writes a made-up song and gives its path the way a Windows playlist holds it.</summary>
    Private Function Song(name As String, size As Integer) As String
        Dim folder = IO.Path.Combine(Startup.Root, "playback")
        Startup.Song(folder, name, size)
        Return folder.Replace("/", "\") & "\" & name & ".mp3"
    End Function

    ''' <summary>Saves a playlist of the given songs, opens the playlists (plt) and then this one.</summary>
    Private Sub OpenPlaylist(name As String, ParamArray songs As String())
        Dim file = IO.Path.Combine(Startup.AppData, "Music Plaza", "playlist", name & ".txt")
        IO.File.WriteAllText(file, String.Join(vbCrLf, songs) & vbCrLf, Big5)
        made.Add(file)
        Startup.Click(F.plt)
        Dim row = F.DataGridView5.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = name)
        Startup.CellClick(F.DataGridView5, row.Index)
        Assert.That(F.Label28.Text, [Is].EqualTo(name))
    End Sub

    Private Sub Lyrics(songName As String, text As String)
        Dim file = IO.Path.Combine(Startup.AppData, "Music Plaza", "lyrics", songName & ".txt")
        IO.File.WriteAllText(file, text, Big5)
        made.Add(file)
    End Sub

    Private Shared Function SamePixels(a As Image, b As Image) As Boolean
        Dim x = New Bitmap(a), y = New Bitmap(b)
        If x.Size <> y.Size Then Return False
        For i = 0 To x.Width - 1
            For j = 0 To x.Height - 1
                If x.GetPixel(i, j) <> y.GetPixel(i, j) Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>Checks what follows the song at the given index of the playlist.</summary>
    Private Sub AssertPlaying(index As Integer, path As String, name As String)
        Assert.That(F.playpoint.Text, [Is].EqualTo(CStr(index)), "playpoint")
        Assert.That(F.AxWindowsMediaPlayer1.URL, [Is].EqualTo(path), "URL")
        Assert.That(F.AxWindowsMediaPlayer1.playState, [Is].EqualTo(WMPPlayState.wmppsPlaying), "player state")
        Assert.That(F.songname.Text, [Is].EqualTo(name), "songname")
        Assert.That(F.snt.Text, [Is].EqualTo(name), "snt")
        Assert.That(F.ft.Text, [Is].EqualTo("playback"), "ft")
        Assert.That(F.playstate.Text, [Is].EqualTo("play"), "playstate")
    End Sub

    ''' <summary>Leaves the shared player quiet and in normal mode, and removes what a test wrote.</summary>
    <TearDown>
    Public Sub Quiet()
        If F.playstate.Text = "play" Then Startup.Click(F.PictureBox4)
        If F.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying Then F.AxWindowsMediaPlayer1.Ctlcontrols.pause()
        If F.ptype.Text <> "normal" Then Startup.Click(F.PictureBox17)
        For Each file In made
            IO.File.Delete(file)
        Next
        made.Clear()
    End Sub

    ' ---- Play, pause, next and previous do nothing while the player has no song ----

    <Test, Order(1)>
    Public Sub PlayPauseNextAndPreviousDoNothingWhileNoSongIsLoaded()
        ' A newly made Form1 has a player that was never given a song, whatever earlier tests
        ' did with the shared one.
        Using fresh As New MP.Form1()
            NothingHappens(fresh)
        End Using
        ' The program's own window too, if no test has loaded a song into its player yet.
        If F.AxWindowsMediaPlayer1.URL = "" Then
            NothingHappens(F)
        Else
            Console.WriteLine("The shared player already had a song; checked on a fresh Form1 only.")
        End If
    End Sub

    Private Shared Sub NothingHappens(form As MP.Form1)
        Assert.That(form.AxWindowsMediaPlayer1.URL, [Is].EqualTo(""))
        Dim state = form.playstate.Text
        Dim icon4 = form.PictureBox4.Image, icon9 = form.PictureBox9.Image
        Startup.Click(form.PictureBox4)
        Startup.Click(form.PictureBox9)
        form.play()
        For Each button In {form.PictureBox5, form.PictureBox6, form.PictureBox10, form.PictureBox11}
            Startup.Click(button)
        Next
        form.prev()
        form.nextsong()
        Startup.Pump(100)
        Assert.That(form.playstate.Text, [Is].EqualTo(state))
        Assert.That(form.PictureBox4.Image, [Is].SameAs(icon4))
        Assert.That(form.PictureBox9.Image, [Is].SameAs(icon9))
        Assert.That(form.AxWindowsMediaPlayer1.playState, [Is].Not.EqualTo(WMPPlayState.wmppsPlaying))
        Assert.That(form.AxWindowsMediaPlayer1.URL, [Is].EqualTo(""))
    End Sub

    ' ---- Playing a song ----

    <Test>
    Public Sub ASongRowOfAPlaylistPlaysItAndShowsItsNameFolderCoverAndLyrics()
        Dim a = Song("夜曲", LongSong), b = Song("稻香", LongSong), c = Song("晴天", LongSong)
        Lyrics("稻香", "  還記得你說家是唯一的城堡" & vbCrLf & "隨著稻香河流繼續奔跑  ")
        OpenPlaylist("播放測試", a, b, c)
        Assert.That(F.DataGridView5.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)),
                    [Is].EqualTo({"夜曲", "稻香", "晴天", "+ 新增歌曲"}))
        ' Cleared first, so that the cover seen afterwards is the one this song set.
        F.PictureBox8.Image = Nothing
        Dim icon4 = F.PictureBox4.Image, icon9 = F.PictureBox9.Image

        Startup.CellClick(F.DataGridView5, 1)
        ' The now-playing section (PictureBox7) shows the lyrics, the cover and the record.
        If Not F.player.Visible Then Startup.Click(F.PictureBox7)
        Assert.That(F.player.Visible, [Is].True)

        Assert.That(F.playlist.Items.Cast(Of Object)().Select(Function(x) CStr(x)), [Is].EqualTo({a, b, c}))
        AssertPlaying(1, b, "稻香")
        Assert.That(F.TextBox2.Text, [Is].EqualTo("還記得你說家是唯一的城堡" & vbCrLf & "隨著稻香河流繼續奔跑"))
        Assert.That(F.Label24.Visible, [Is].False)
        ' The folder has no cover.jpg: the record picture stands in for the cover.
        Assert.That(F.PictureBox8.Image, [Is].Not.Null)
        Assert.That(SamePixels(F.PictureBox8.Image, MP.My.Resources.vinyl_record))
        Assert.That(F.PictureBox4.Image, [Is].Not.SameAs(icon4))
        Assert.That(F.PictureBox9.Image, [Is].Not.SameAs(icon9))
        ' A short title stays put.
        Assert.That(F.snt.Left, [Is].EqualTo(54))
        Assert.That(F.Timer5.Enabled Or F.Timer3.Enabled Or F.Timer4.Enabled, [Is].False)
        Startup.Pump(300)
        Assert.That(F.AxWindowsMediaPlayer1.position, [Is].GreaterThan(0.1))

        ' On to a song without saved lyrics: the box empties and Label24 (尚無歌詞) shows.
        Startup.Click(F.PictureBox5)
        AssertPlaying(2, c, "晴天")
        Assert.That(F.TextBox2.Text, [Is].EqualTo(""))
        Assert.That(F.Label24.Visible, [Is].True)
    End Sub

    ' ---- Playback ----

    <Test>
    Public Sub BothPlayPauseButtonsPauseAndResume()
        Dim a = Song("暫停測試", LongSong)
        OpenPlaylist("暫停", a)
        Startup.CellClick(F.DataGridView5, 0)
        AssertPlaying(0, a, "暫停測試")

        For Each button In {F.PictureBox4, F.PictureBox9}
            Dim icon4 = F.PictureBox4.Image, icon9 = F.PictureBox9.Image
            Startup.Click(button)
            Assert.That(F.playstate.Text, [Is].EqualTo("pause"), button.Name)
            Assert.That(F.AxWindowsMediaPlayer1.playState, [Is].EqualTo(WMPPlayState.wmppsPaused), button.Name)
            Assert.That(F.PictureBox4.Image, [Is].Not.SameAs(icon4))
            Assert.That(F.PictureBox9.Image, [Is].Not.SameAs(icon9))
            Dim at = F.AxWindowsMediaPlayer1.position
            Startup.Pump(200)
            Assert.That(F.AxWindowsMediaPlayer1.position, [Is].EqualTo(at), button.Name & ": paused, the song stands still")

            Startup.Click(button)
            Assert.That(F.playstate.Text, [Is].EqualTo("play"), button.Name)
            Assert.That(F.AxWindowsMediaPlayer1.playState, [Is].EqualTo(WMPPlayState.wmppsPlaying), button.Name)
            Assert.That(F.AxWindowsMediaPlayer1.URL, [Is].EqualTo(a))
            Startup.Pump(200)
            Assert.That(F.AxWindowsMediaPlayer1.position, [Is].GreaterThan(at + 0.1), button.Name & ": resumed where it stood")
        Next
    End Sub

    <Test>
    Public Sub NextAndPreviousWrapAroundThePlaylistAtBothEnds()
        Dim s = {Song("第一首", LongSong), Song("第二首", LongSong), Song("第三首", LongSong)}
        Dim names = {"第一首", "第二首", "第三首"}
        OpenPlaylist("上下首", s)
        Startup.CellClick(F.DataGridView5, 0)
        AssertPlaying(0, s(0), names(0))

        ' Each of the four buttons, from each end and in the middle.
        Dim steps = {(F.PictureBox6, 2), (F.PictureBox5, 0), (F.PictureBox11, 2), (F.PictureBox10, 0),
                     (F.PictureBox10, 1), (F.PictureBox5, 2), (F.PictureBox11, 1), (F.PictureBox6, 0)}
        For Each st In steps
            Dim button = st.Item1, i = st.Item2
            Dim from = F.playpoint.Text
            Startup.Click(button)
            Assert.DoesNotThrow(Sub() AssertPlaying(i, s(i), names(i)), button.Name & " from " & from)
        Next
    End Sub

    <Test>
    Public Sub AtTheEndOfASongTheNextPlaysOrTheSameOneInRepeatMode()
        Dim a = Song("短歌一", ShortSong), b = Song("短歌二", ShortSong)
        Dim loaded As New List(Of String)
        Dim log As AxWMPLib._WMPOCXEvents_PlayStateChangeEventHandler =
            Sub(sender, e)
                If e.newState = WMPPlayState.wmppsReady Then loaded.Add(F.AxWindowsMediaPlayer1.URL)
            End Sub
        AddHandler F.AxWindowsMediaPlayer1.PlayStateChange, log
        Try
            OpenPlaylist("結束", a, b)

            ' Normal: on to the next song, and from the last back to the first.
            Assert.That(F.ptype.Text, [Is].EqualTo("normal"))
            Startup.CellClick(F.DataGridView5, 0)
            Startup.Pump(5000, Function() loaded.Count >= 3)
            Startup.Click(F.PictureBox4)
            Assert.That(loaded.Take(3), [Is].EqualTo({a, b, a}))

            ' Repeat: the same song again.
            Dim icon = F.PictureBox17.Image
            Startup.Click(F.PictureBox17)
            Assert.That(F.ptype.Text, [Is].EqualTo("repeat"))
            Assert.That(F.PictureBox17.Image, [Is].Not.SameAs(icon))
            loaded.Clear()
            Startup.CellClick(F.DataGridView5, 1)
            Startup.Pump(5000, Function() loaded.Count >= 3)
            Assert.That(loaded.Take(3), [Is].EqualTo({b, b, b}))
            Assert.That(F.playpoint.Text, [Is].EqualTo("1"))
            Assert.That(F.songname.Text, [Is].EqualTo("短歌二"))

            ' And back to normal.
            Startup.Click(F.PictureBox17)
            Assert.That(F.ptype.Text, [Is].EqualTo("normal"))
            loaded.Clear()
            Startup.Pump(5000, Function() loaded.Count >= 1)
            Assert.That(loaded.Take(1), [Is].EqualTo({a}))
        Finally
            RemoveHandler F.AxWindowsMediaPlayer1.PlayStateChange, log
        End Try
    End Sub

    <Test>
    Public Sub TheVolumeTrackBarSetsLabel23AndThePlayersVolume()
        Try
            For Each v In {30, 0, 100}
                F.TrackBar1.Value = v
                Startup.Fire(F.TrackBar1, "OnScroll", EventArgs.Empty)
                Assert.That(F.Label23.Text, [Is].EqualTo(v & " %"))
                Assert.That(F.AxWindowsMediaPlayer1.settings.volume, [Is].EqualTo(v))
            Next
        Finally
            F.TrackBar1.Value = 50
            Startup.Fire(F.TrackBar1, "OnScroll", EventArgs.Empty)
        End Try
    End Sub

    ' ---- Animations ----

    ''' <summary>Waits until the record is home (x 126) and still.</summary>
    Private Sub RecordAtRest()
        Startup.Pump(3000, Function() F.PictureBox12.Left = 126 AndAlso Not (F.Timer7.Enabled Or F.Timer8.Enabled Or F.Timer9.Enabled))
        Assert.That(F.PictureBox12.Left, [Is].EqualTo(126))
    End Sub

    <Test>
    Public Sub TheRecordSlidesOutAndSpinsWhilePlayingAndGoesBackOnPause()
        Dim record = F.PictureBox12
        RecordAtRest()

        Dim a = Song("黑膠", LongSong)
        OpenPlaylist("唱片", a)
        Startup.CellClick(F.DataGridView5, 0)
        Dim seen As New HashSet(Of Integer)
        Startup.Pump(5000, Function()
                               seen.Add(record.Left)
                               Return record.Left = 172
                           End Function)
        Assert.That(record.Left, [Is].EqualTo(172), "slid out")
        Assert.That(seen.Count, [Is].GreaterThan(20), "moved step by step")

        Dim frames As New HashSet(Of String), images As New HashSet(Of Image)
        Startup.Pump(3000, Function()
                               frames.Add(F.Label25.Text)
                               images.Add(record.Image)
                               Return frames.Count >= 5
                           End Function)
        Assert.That(frames.Count, [Is].GreaterThanOrEqualTo(5), "Label25 counts the frames")
        Assert.That(images.Count, [Is].GreaterThanOrEqualTo(5), "the record's picture changes")
        Assert.That(F.Timer7.Enabled, [Is].True)

        Startup.Click(F.PictureBox9)
        seen.Clear()
        Startup.Pump(5000, Function()
                               seen.Add(record.Left)
                               Return record.Left = 126 AndAlso Not F.Timer9.Enabled
                           End Function)
        Assert.That(record.Left, [Is].EqualTo(126), "slid back")
        Assert.That(seen.Count, [Is].GreaterThan(20), "moved back step by step")
        Assert.That(F.Timer7.Enabled, [Is].False, "stopped spinning")
        Dim frame = F.Label25.Text
        Startup.Pump(300)
        Assert.That(F.Label25.Text, [Is].EqualTo(frame))
        Assert.That(record.Left, [Is].EqualTo(126))
    End Sub

    <Test>
    Public Sub ALongTitleScrollsAndAShortOneStaysPut()
        Dim longName = "A Very Long Song Title That Runs Far Past The Buttons Of The Player Bar"
        Dim s = {Song(longName, LongSong * 10), Song(longName & " And On And On", LongSong), Song("短", LongSong)}
        OpenPlaylist("跑馬燈", s)
        Startup.CellClick(F.DataGridView5, 0)
        Assert.That(F.snt.Text, [Is].EqualTo(longName))
        Assert.That(F.snt.Left + F.snt.Width, [Is].GreaterThan(F.Panel8.Left))
        Assert.That(F.Timer5.Enabled, [Is].True)
        Dim start = F.snt.Left
        ' Timer5 waits (2 s, or 5 s after a scroll back), then Timer3 moves the title left.
        Dim lefts As New HashSet(Of Integer)
        Startup.Pump(8000, Function()
                               lefts.Add(F.snt.Left)
                               Return F.snt.Left < start - 20
                           End Function)
        Assert.That(F.snt.Left, [Is].LessThan(start - 20), "the title scrolls left")
        Assert.That(F.Timer3.Enabled, [Is].True)
        Assert.That(lefts.Count, [Is].GreaterThan(15), "step by step")

        ' The next long title starts while this one scrolls back: it still scrolls left after the wait.
        Startup.Pump(15000, Function() F.Timer4.Enabled)
        Startup.Click(F.PictureBox5)
        Startup.Pump(3000, Function() Not F.Timer5.Enabled)
        Dim back = F.snt.Left
        Startup.Pump(2000, Function() F.snt.Left < back - 10)
        Assert.That(F.snt.Left, [Is].LessThan(back - 10), "the next title scrolls left")

        Startup.Click(F.PictureBox5)
        Assert.That(F.snt.Text, [Is].EqualTo("短"))
        Assert.That(F.snt.Left, [Is].EqualTo(54))
        Assert.That(F.Timer3.Enabled Or F.Timer4.Enabled Or F.Timer5.Enabled, [Is].False)
        Startup.Pump(300)
        Assert.That(F.snt.Left, [Is].EqualTo(54))
    End Sub

    <Test>
    Public Sub TheClockShowsTheTimeOfDay()
        Dim before = Format(Now, "HH:mm")
        Startup.Pump(1300)
        Dim after = Format(Now, "HH:mm")
        Assert.That(F.Label6.Text, [Is].EqualTo(before).Or.EqualTo(after))
    End Sub

    <Test>
    Public Sub PlayingAgainWhileTheRecordSlidesBackSendsItOutAndSpinsIt()
        RecordAtRest()
        Dim a = Song("再播", LongSong)
        OpenPlaylist("再播", a)
        Startup.CellClick(F.DataGridView5, 0)
        Startup.Pump(5000, Function() F.PictureBox12.Left = 172 AndAlso F.Timer7.Enabled)
        Startup.Click(F.PictureBox4)
        Startup.Pump(5000, Function() F.PictureBox12.Left < 160)
        Assert.That(F.PictureBox12.Left, [Is].LessThan(160), "sliding back")
        Startup.Click(F.PictureBox4)
        Startup.Pump(3000, Function() F.PictureBox12.Left = 172 AndAlso F.Timer7.Enabled)
        Assert.That(F.PictureBox12.Left, [Is].EqualTo(172), "Timer8 " & F.Timer8.Enabled & ", Timer9 " & F.Timer9.Enabled)
        Assert.That(F.Timer7.Enabled, [Is].True, "spinning")
    End Sub

End Class
