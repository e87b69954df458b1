Imports MP = Music_Plaza_2.Music_Plaza_2_1

''' <summary>
''' Drives the forms through the one Form1 that Startup.F gives and the real settings folder under
''' Startup.AppData; each test puts back in Finally what it changed, since both carry over to later
''' tests.
''' </summary>
<TestFixture>
Public Class FormsTests

    Private ReadOnly Property F As MP.Form1
        Get
            Return Startup.F
        End Get
    End Property

    Private Shared ReadOnly Property Settings As String
        Get
            Return IO.Path.Combine(Startup.AppData, "Music Plaza")
        End Get
    End Property

    Private Shared ReadOnly Property FolderList As String
        Get
            Return IO.Path.Combine(Settings, "folder list.txt")
        End Get
    End Property

    ''' <summary>Keeps a settings file as it is now; the returned action puts it back.</summary>
    Private Shared Function Keep(name As String) As Action
        Dim file = IO.Path.Combine(Settings, name)
        Dim old = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
        Return Sub()
                   If old Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllBytes(file, old)
               End Sub
    End Function

    ''' <summary>
    ''' Matches by suffix, so it works on full paths and bare names alike; the first match wins and
    ''' -1 means none, which the delete check relies on.
    ''' </summary>
    Private Shared Function Index(box As ComboBox, name As String) As Integer
        Return box.Items.Cast(Of String)().ToList().FindIndex(Function(x) x.EndsWith(name))
    End Function

    ''' <summary>
    ''' Keeps the text after the last "\", e.g. "x\scan1\Pop" gives "Pop", so the asserts need not
    ''' know the root the scan ran from.
    ''' </summary>
    Private Shared Function Names(box As CheckedListBox) As String()
        Return box.Items.Cast(Of String)().Select(Function(x) Split(x, "\").Last()).ToArray()
    End Function

    <Test>
    Public Sub GuideTurnsItsPagesThenHides()
        Dim first = F.PictureBox15.Image
        Assert.That(F.gn.Text, [Is].EqualTo("1"))
        Try
            ' Each click turns one page: gn goes 2 through 7 with both pictures showing, and the
            ' seventh click hides both.
            For page = 2 To 7
                Startup.Click(F.PictureBox16)
                Assert.That(F.gn.Text, [Is].EqualTo(CStr(page)))
                Assert.That(F.PictureBox15.Visible And F.PictureBox16.Visible)
            Next
            Startup.Click(F.PictureBox16)
            Assert.That(Not F.PictureBox15.Visible And Not F.PictureBox16.Visible)
        Finally
            ' The first start's guide is put back for the other tests.
            F.gn.Text = "1"
            F.PictureBox15.Image = first
            F.PictureBox15.Visible = True
            F.PictureBox16.Visible = True
        End Try
    End Sub

    <Test>
    Public Sub SettingsChangesTheDownloadFolder()
        Dim file = IO.Path.Combine(Settings, "setting.txt")
        Dim restore = Keep("setting.txt"), dpath = F.dpath
        ' On this machine Path.Combine joins with "/", so kept is the text Form7 holds after its
        ' own "/" to "\" step; the space and Chinese letters travel through setting.txt too.
        Dim chosen = IO.Path.Combine(Startup.Root, "下載 新"), kept = chosen.Replace("/", "\")
        Startup.Song(chosen, "新歌")
        IO.File.WriteAllText(file, dpath & vbCrLf & "second", Text.Encoding.GetEncoding("BIG5"))
        Try
            Startup.Click(F.Label5)
            Dim f7 = MP.My.MyProject.Forms.Form7
            Assert.That(f7.Visible And f7.TextBox1.Text = dpath)
            Startup.ChooseFolder(f7.FolderBrowserDialog1, chosen, "Cancel")
            Startup.Click(f7.Button1)
            Assert.That(f7.TextBox1.Text, [Is].EqualTo(dpath))
            Startup.ChooseFolder(f7.FolderBrowserDialog1, chosen, "OK")
            Startup.Click(f7.Button1)
            Assert.That(f7.TextBox1.Text, [Is].EqualTo(kept))
            Startup.Click(f7.Button2)
            Assert.That(f7.IsDisposed)
            Assert.That(F.dpath, [Is].EqualTo(kept))
            Assert.That(IO.File.ReadAllText(file, Text.Encoding.GetEncoding("BIG5")), [Is].EqualTo(kept & vbCrLf & "second"))
            ' Label11 lists the new folder's songs, showing Form1 reads the saved dpath; playing
            ' row 0 gives the song name and the bare folder name.
            Startup.Click(F.Label11)
            Assert.That(F.ListBox3.Items.Cast(Of String)().Single(), Does.EndWith("新歌.mp3"))
            Startup.CellClick(F.DataGridView3, 0)
            Assert.That({F.songname.Text, F.ft.Text}, [Is].EqualTo({"新歌", "下載 新"}))
        Finally
            If F.playstate.Text = "play" Then Startup.Click(F.PictureBox4)
            restore()
            F.dpath = dpath
        End Try
    End Sub

    <Test>
    Public Sub MiniPlayerSkipsPausesAndGoesBack()
        Dim list = IO.Path.Combine(Settings, "playlist", "tp5 mini.txt")
        ' At the stub player's 16,000 bytes a second One lasts 100 s and Two 0.1 s, so Two ends on
        ' its own within the later Pump while One outlasts the test.
        Startup.Song(IO.Path.Combine(Startup.Root, "mini"), "One", 1600000)
        Startup.Song(IO.Path.Combine(Startup.Root, "mini"), "Two", 1600)
        IO.File.WriteAllText(list, Startup.Root & "\mini\One.mp3" & vbCrLf & Startup.Root & "\mini\Two.mp3" & vbCrLf)
        Dim m = MP.My.MyProject.Forms.mini
        Try
            Startup.Click(F.plt)
            ' The playlist is found by name because other playlist rows can come first; its row
            ' opens it and row 0 then plays One, before PictureBox18 swaps Form1 for the mini
            ' player.
            Dim row = F.DataGridView5.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value).EndsWith("tp5 mini")).Index
            Startup.CellClick(F.DataGridView5, row)
            Startup.CellClick(F.DataGridView5, 0)
            Startup.Click(F.PictureBox18)
            Assert.That(Not F.Visible And m.Visible)
            Assert.That(m.Label1.Text, [Is].EqualTo("One"))
            Startup.Click(m.PictureBox3)
            Assert.That(m.Label1.Text & F.playpoint.Text, [Is].EqualTo("Two1"))
            Startup.Click(m.PictureBox1)
            Assert.That(m.Label1.Text & F.playpoint.Text, [Is].EqualTo("One0"))
            Startup.Click(m.PictureBox2)
            Assert.That(F.AxWindowsMediaPlayer1.playState, [Is].EqualTo(WMPLib.WMPPlayState.wmppsPaused))
            Startup.Click(m.PictureBox2)
            Assert.That(F.AxWindowsMediaPlayer1.playState, [Is].EqualTo(WMPLib.WMPPlayState.wmppsPlaying))
            Startup.Click(m.Label2)
            Assert.That(F.Visible And Not m.Visible)
            ' A song changed on Form1 shows when the mini player is shown again.
            Startup.Click(F.PictureBox10)
            ' mini_VisibleChanged refreshes Label1 on this reshow, because the song changed while
            ' the mini player was hidden and song_TextChanged skips a hidden form.
            Startup.Click(F.PictureBox18)
            Assert.That(m.Label1.Text, [Is].EqualTo("Two"))
            ' A song that ends goes on to the next by itself, and the mini player follows Form1.
            Startup.Pump(5000, Function() m.Label1.Text = "One")
            Assert.That(m.Label1.Text & F.playpoint.Text, [Is].EqualTo("One0"))
            Dim icon = m.PictureBox2.Image
            ' PictureBox9 sets playstate to pause, and the state handler swaps the middle icon
            ' because the mini player is visible.
            Startup.Click(F.PictureBox9)
            Assert.That(F.playstate.Text, [Is].EqualTo("pause"))
            Assert.That(m.PictureBox2.Image, [Is].Not.SameAs(icon))
            Startup.Click(m.Label2)
        Finally
            F.Show()
            IO.File.Delete(list)
        End Try
    End Sub

    <Test>
    Public Sub EditRemovesAFolderAndRenamesAndDeletesAPlaylistAndRefusesABlankName()
        Dim restore = Keep("folder list.txt"), lists = IO.Path.Combine(Settings, "playlist")
        ' One folder name begins with the other ("Pop" and "Pop Live") and the file starts with a
        ' blank line, so removing Pop must compare whole lines.
        Dim pop = Startup.Root & "\Pop", text = vbCrLf & pop & vbCrLf & pop & " Live" & vbCrLf
        IO.File.WriteAllText(FolderList, text)
        IO.File.WriteAllText(IO.Path.Combine(lists, "tp5 old.txt"), "song")
        Try
            Startup.Click(F.Panel1)
            Startup.Click(F.Label22)
            Assert.That(F.Panel6.Visible)
            Startup.Click(F.edit)
            Dim f8 = MP.My.MyProject.Forms.Form8
            Assert.That(f8.Visible)
            Assert.That(f8.ComboBox1.Items, [Is].EqualTo({pop, pop & " Live"}))
            f8.TextBox1.Text = "tp5 new"
            ' Only the whole line goes, and blank lines with it.
            f8.ComboBox1.SelectedIndex = 0
            Startup.Click(f8.Button1)
            Assert.That(IO.File.ReadAllText(FolderList), [Is].EqualTo(pop & " Live" & vbCrLf))
            ' A folder added after that is read back with its Chinese name and its songs.
            Dim chinese = IO.Path.Combine(Startup.Root, "華語 精選")
            Startup.Song(chinese, "歌")
            Startup.Click(F.Label4)
            Startup.Click(F.Label10)
            F.FolderBrowserDialog1.SelectedPath = chinese
            Startup.Answer()
            ' ListBox1 now holds only Pop Live, so the click at its count lands one row past the
            ' folders; the added folder then shows at row 1 under its Chinese name.
            Startup.CellClick(F.DataGridView2, F.ListBox1.Items.Count)
            Assert.That(F.DataGridView2.Rows(1).Cells(0).Value, [Is].EqualTo("華語 精選"))
            Startup.CellClick(F.DataGridView2, 1)
            Assert.That(F.Label14.Text, [Is].EqualTo(chinese.Replace("/", "\") & vbCrLf & "1首歌曲"))
            Startup.Click(F.Label15)
            ' A blank name renames nothing.
            f8.TextBox1.Text = " "
            f8.ComboBox3.SelectedIndex = Index(f8.ComboBox3, "tp5 old")
            Dim said = Startup.Answer()
            Startup.Click(f8.Button3)
            Assert.That(said(), Does.Contain("請輸入有效名稱"))
            Assert.That(IO.File.Exists(IO.Path.Combine(lists, "tp5 old.txt")))
            f8.TextBox1.Text = "tp5 new"
            f8.ComboBox3.SelectedIndex = Index(f8.ComboBox3, "tp5 old")
            Startup.Click(f8.Button3)
            ' Exactly one tp5 file remains and it still holds "song", so the rename moved the file
            ' rather than copying it.
            Assert.That(IO.Directory.GetFiles(lists, "tp5 *").Select(Function(x) IO.File.ReadAllText(x)), [Is].EqualTo({"song"}))
            Assert.That(IO.File.Exists(IO.Path.Combine(lists, "tp5 new.txt")))
            ' The renamed playlist is deleted under its new name.
            f8.ComboBox2.SelectedIndex = Index(f8.ComboBox2, "tp5 new")
            ' Button2 deletes the file at the chosen index and removes that index from ListBox1
            ' and both combo boxes, so the name leaves ComboBox3 as well.
            Startup.Click(f8.Button2)
            Assert.That(IO.Directory.GetFiles(lists, "tp5 *"), [Is].Empty)
            Assert.That(Index(f8.ComboBox3, "tp5 new"), [Is].EqualTo(-1))
        Finally
            MP.My.MyProject.Forms.Form8.Close()
            Startup.Click(F.Panel1)
            restore()
            IO.File.Delete(IO.Path.Combine(lists, "tp5 old.txt"))
            IO.File.Delete(IO.Path.Combine(lists, "tp5 new.txt"))
        End Try
    End Sub

    ''' <summary>A new wizard whose 掃描 runs with no drive checked, then GetFileList (Button1's scan of each drive) on the tree.</summary>
    Private Shared Function Scan(tree As String) As MP.Form3
        Dim w As New MP.Form3
        w.Show()
        Startup.Click(w.Button1)
        w.GetFileList(tree, "*.mp3", w.CheckedListBox2, True)
        Return w
    End Function

    <Test>
    Public Sub ScanWizardSavesTheCheckedMusicFolders()
        Dim restore = Keep("folder list.txt"), tree = IO.Path.Combine(Startup.Root, "scan1")
        Startup.Song(IO.Path.Combine(tree, "Pop"), "p1")
        Dim w = Scan(tree)
        Try
            ' Before saving, the drive list offers the root as 本機磁碟(/) and Button1 reads 確定, so
            ' the next click saves the checked folders.
            Assert.That(w.CheckedListBox1.Items, Has.Member("本機磁碟(/)"))
            Assert.That(w.Button1.Text, [Is].EqualTo("確定"))
            Assert.That(Names(w.CheckedListBox2), [Is].EqualTo({"Pop"}))
            w.CheckedListBox2.SetItemChecked(0, True)
            Startup.Click(w.Button1)
            Assert.That(w.IsDisposed)
            Startup.Click(F.Label4)
            Assert.That(F.ListBox1.Items, [Is].EqualTo(w.CheckedListBox2.Items))
            Assert.That(F.DataGridView2.Rows(0).Cells(0).Value, [Is].EqualTo("Pop"))
        Finally
            w.Close()
            restore()
        End Try
    End Sub

    <Test>
    Public Sub ScanListsEachMusicFolderOnceSkipsWindowsFoldersAndLinksAndTheSaveReplacesTheList()
        Dim restore = Keep("folder list.txt"), tree = IO.Path.Combine(Startup.Root, "scan2")
        ' A has two songs but must be listed once, A\Sub is listed on its own, Win and Prog are
        ' skipped through windir and programfiles, and NoMusic holds no song, so the names
        ' expected are A, Sub and B.
        For Each song In {"A\a1", "A\a2", "A\Sub\s1", "B\b1", "Win\Media\w1", "Prog\p1"}
            Startup.Song(IO.Path.Combine(tree, IO.Path.GetDirectoryName(song)), IO.Path.GetFileName(song))
        Next
        IO.Directory.CreateDirectory(IO.Path.Combine(tree, "NoMusic"))
        ' A symbolic link back up the tree, as /proc/<n>/root is to "/".
        Process.Start("ln", "-s """ & tree & """ """ & IO.Path.Combine(tree, "A", "Sub", "up") & """").WaitForExit()
        ' Pointed into the tree so Win and Prog stand for the Windows and program folders; both
        ' are cleared in Finally so later tests see them unset.
        Environment.SetEnvironmentVariable("windir", IO.Path.Combine(tree, "Win"))
        Environment.SetEnvironmentVariable("programfiles", IO.Path.Combine(tree, "Prog"))
        ' An old line already in the file shows that the save writes the checked folders in its
        ' place instead of adding to it.
        IO.File.WriteAllText(FolderList, "old" & vbCrLf)
        Dim w = Scan(tree)
        Try
            Assert.That(Names(w.CheckedListBox2), [Is].EquivalentTo({"A", "Sub", "B"}))
            ' B stays unchecked, so the saved file must hold only the A folders, one a line with a
            ' trailing newline.
            Dim kept = w.CheckedListBox2.Items.Cast(Of String)().Where(Function(x) Not x.EndsWith("B")).ToArray()
            For Each folder In kept
                w.CheckedListBox2.SetItemChecked(w.CheckedListBox2.Items.IndexOf(folder), True)
            Next
            Startup.Click(w.Button1)
            Assert.That(IO.File.ReadAllText(FolderList), [Is].EqualTo(String.Join(vbNewLine, kept) & vbNewLine))
        Finally
            Environment.SetEnvironmentVariable("windir", Nothing)
            Environment.SetEnvironmentVariable("programfiles", Nothing)
            w.Close()
            restore()
        End Try
    End Sub

End Class
