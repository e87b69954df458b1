Imports MP = Music_Plaza_2.Music_Plaza_2_1

<TestFixture>
Public Class OnlineTests

    Private ReadOnly Property F As MP.Form1
        Get
            Return Startup.F
        End Get
    End Property

    ''' <summary>
    ''' Form2 is reached through My.Forms, so F2 is that default instance and not a new form.
    ''' </summary>
    Private ReadOnly Property F2 As MP.Form2
        Get
            Return MP.My.MyProject.Forms.Form2
        End Get
    End Property

    ''' <summary>
    ''' This title is used both as the saved file's name and inside the expected notice text.
    ''' </summary>
    Private Const Big As String = "Ob-La-Di, Ob-La-Da"
    Private Seen As New List(Of String), Reply As String, Guard As Timer

    ' Under Application.Run the web clients report back on the UI thread; NUnit's own context
    ' would send them to pool threads. Every dialog is answered (Reply typed into an InputBox) and
    ' what it said is kept in Seen, so an unexpected one fails the test instead of hanging it.
    <SetUp>
    Public Sub Watch()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Seen.Clear()
        Reply = Nothing
        ' A new Guard is made for each test and stopped in Unwatch. Unlike ChooseFile's timer, it
        ' keeps running, so several dialogs in one test are each recorded in Seen in order.
        Guard = New Timer With {.Interval = 50}
        AddHandler Guard.Tick, Sub()
                                   Dim d = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                                   If d Is Nothing Then Exit Sub
                                   Seen.Add(Startup.Press(d, Reply))
                               End Sub
        Guard.Start()
    End Sub

    <TearDown>
    Public Sub Unwatch()
        Guard.Stop()
    End Sub

    Private Shared Function Rows(grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Only values after each change are kept, not the starting text. For example, Label16 moving
    ''' to Big and then to "等待中" gives {Big, "等待中"}.
    ''' </summary>
    Private Shared Function Track(c As Control) As List(Of String)
        Dim texts As New List(Of String)
        AddHandler c.TextChanged, Sub() texts.Add(c.Text)
        Return texts
    End Function

    Private Sub Search(words As String)
        Startup.Click(F.Label3)
        F.TextBox1.Text = words
        Startup.Click(F.Button1)
        ' PictureBox1 is shown while a search runs (see below), so the wait ties the following
        ' asserts to the search having finished.
        Startup.Pump(5000, Function() Not F.PictureBox1.Visible)
    End Sub

    <Test>
    Public Sub ChartsSwitchAndARowSearchesItsTitleOnline()
        Startup.Click(F.Label2)
        Startup.Click(F.Label33)
        Assert.That(F.DataGridView7.Visible And Not F.DataGridView6.Visible)
        Assert.That(F.Label33.BackColor, [Is].EqualTo(Color.Black))
        ' Label33 switches the chart to DataGridView7, and the black back colour marks it as the
        ' chosen tab.
        Assert.That(Rows(F.DataGridView7), [Is].EqualTo({"Let It Be", "Hello", "Yesterday"}))
        Startup.HeaderClick(F.DataGridView7)
        Startup.HeaderClick(F.DataGridView6)
        ' Clicking either header must raise no dialog.
        Assert.That(Seen, [Is].Empty)
        Startup.CellClick(F.DataGridView7, 0)
        Assert.That(F.webm.Visible And Not F.home.Visible)
        Assert.That(Rows(F.DataGridView1), [Is].EqualTo({"Let It Be"}))
        Assert.That(F.DataGridView1.Rows(0).Cells(1).FormattedValue, [Is].EqualTo("下載"))
        Startup.Click(F.Label2)
        Startup.Click(F.Label30)
        Assert.That(F.DataGridView6.Visible And Not F.DataGridView7.Visible)
        Assert.That(Rows(F.DataGridView6), [Is].EqualTo({"倔強", "小幸運", "晴天"}))
        ' Answering the dialog with " " leaves home shown, so no search is made.
        Reply = " "
        Startup.CellClick(F.DataGridView6, 2)
        Assert.That(F.home.Visible And Not F.webm.Visible)
        Reply = Nothing
        Startup.CellClick(F.DataGridView6, 2)
        ' Across the two clicks on row 2, three dialogs are expected in all.
        Assert.That(Seen.Count, [Is].EqualTo(3))
        Assert.That(F.TextBox1.Text, [Is].EqualTo("晴天"))
        Assert.That(Rows(F.DataGridView1), [Is].EqualTo({"晴天"}))
        Assert.That(F.DataGridView1.Rows(0).Cells(1).FormattedValue, [Is].EqualTo("下載"))
        Assert.That(F.PictureBox1.Visible, [Is].False)
        ' With the site out of reach (a closed port as the proxy), a row of either chart says so
        ' and lists nothing.
        Dim closed As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        closed.Start()
        Dim port = CType(closed.LocalEndpoint, Net.IPEndPoint).Port
        closed.Stop()
        Dim proxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", port)
        Try
            Startup.CellClick(F.DataGridView6, 2)
            Startup.CellClick(F.DataGridView7, 0)
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
        ' Skip(3) ignores the earlier dialogs, leaving one connection message for each of the two
        ' chart clicks.
        Assert.That(Seen.Skip(3).Where(Function(s) s.Contains("無法連接網路.")).Count, [Is].EqualTo(2))
        Assert.That(Rows(F.DataGridView1), [Is].Empty)
        Assert.That(F.PictureBox1.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub SearchListsThePublicResultsWithADownloadButton()
        Startup.Click(F.Label3)
        F.TextBox1.Text = "晴天"
        Startup.Click(F.Button1)
        Assert.That(F.PictureBox1.Visible And F.Label9.Visible)
        Startup.Pump(5000, Function() Not F.PictureBox1.Visible)
        Assert.That(Rows(F.DataGridView1), [Is].EqualTo({"晴天"}))
        Assert.That(F.DataGridView1.Rows(0).Cells(1).FormattedValue, [Is].EqualTo("下載"))
        Assert.That(F.Label9.Visible Or F.Timer1.Enabled, [Is].False)
        Assert.That(Seen, [Is].Empty)
    End Sub

    <Test>
    Public Sub DownloadSavesTheSongWithPercentSpeedAndANotice()
        Dim file = F.dpath & "\" & Big & ".mp3"
        ' The old file is removed so the length check below proves a fresh download. Delete does
        ' not throw if the file is absent.
        IO.File.Delete(file)
        Search("Ob-La-Di")
        ' Tracking starts before the click, so every change made during the download is captured.
        Dim name = Track(F.Label16), percent = Track(F.Label20), speed = Track(F.Label35)
        Startup.CellClick(F.DataGridView1, 0, 1)
        Startup.Pump(10000, Function() name.Count = 2)
        Assert.That(New IO.FileInfo(file).Length, [Is].EqualTo(8000000))
        Assert.That(F.notice.Text, [Is].EqualTo(Big & "下載完成.已完成所有任務."))
        Assert.That(name, [Is].EqualTo({Big, "等待中"}))
        Assert.That(percent, Has.Member("50 %").And.Member("100 %"))
        ' After finishing, the percent label drops back to "0 %" and the bar to 0, so the joined
        ' string reads "0 %0".
        Assert.That(percent.Last() & F.ProgressBar1.Value, [Is].EqualTo("0 %0"))
        ' Each speed other than "0 KB/S" must be a number followed by KB/S or MB/S.
        Assert.That(speed.Where(Function(s) s <> "0 KB/S"), [Is].Not.Empty.And.All.Match("^[0-9.]+ [KM]B/S$"))
        Assert.That(F.Timer12.Enabled, [Is].False)
        Startup.Pump(4000, Function() Not F.notice.Visible)
        Assert.That(F.notice.Visible, [Is].False)
        Assert.That(Seen, [Is].Empty)
    End Sub

    <Test>
    Public Sub QueuePanelShowsTheWaitingSongThatStartsAfterTheFirst()
        Dim list = IO.Path.Combine(Startup.AppData, "Music Plaza", "folder list.txt")
        ' The folder list is created if absent, before any download starts.
        If Not IO.File.Exists(list) Then IO.File.WriteAllText(list, "")
        For Each t In {Big, "Let It Be"}
            IO.File.Delete(F.dpath & "\" & t & ".mp3")
        Next
        Search("")
        Dim titles = Rows(F.DataGridView1).ToList(), notices = Track(F.notice)
        Startup.CellClick(F.DataGridView1, titles.IndexOf(Big), 1)
        ' The second title is clicked only after Form2 reports "start", so it goes into the queue
        ' instead of starting at once.
        Startup.Pump(5000, Function() F2.Label1.Text = "start")
        Startup.CellClick(F.DataGridView1, titles.IndexOf("Let It Be"), 1)
        Startup.Pump(5000, Function() F.ListBox6.Items.Count > 0)
        Startup.Click(F.Label4)
        Startup.Click(F.Label12)
        Assert.That(F.Panel4.Visible And Not F.Panel2.Visible)
        Assert.That(Rows(F.DataGridView4), [Is].EqualTo({"Let It Be"}))
        Assert.That(F.ListBox6.Items, [Is].EqualTo({"Let It Be"}))
        ' The queued song keeps exactly one .mp3 address in ListBox5 while it waits.
        Assert.That(F.ListBox5.Items, Has.One.Match("^http://www\.youmaker\.com/media/[0-9]+\.mp3$"))
        Assert.That(F.Label16.Text, [Is].EqualTo(Big))
        Startup.Pump(10000, Function() F.Label16.Text = "等待中")
        ' The notices come in order: the first download's completion names the next song starting,
        ' and the last notice ends the run.
        Assert.That(notices, [Is].EqualTo({Big & "下載完成.Let It Be開始下載.", "Let It Be下載完成.已完成所有任務."}))
        Assert.That(New IO.FileInfo(F.dpath & "\Let It Be.mp3").Length, [Is].EqualTo(32000))
        Assert.That(New IO.FileInfo(F.dpath & "\" & Big & ".mp3").Length, [Is].EqualTo(8000000))
        ' Once both songs are done, the queue grid and the address list are both empty.
        Assert.That(F.DataGridView4.Rows.Count + F.ListBox5.Items.Count, [Is].EqualTo(0))
        Assert.That(Seen, [Is].Empty)
    End Sub

    <Test>
    Public Sub NoResultsLeaveAnEmptyGridAndASecondDownloadWhileThePageLoadsIsRefusedAndLeavesTheFirstTitle()
        Search("zzz 無此歌")
        Assert.That(F.DataGridView1.Rows.Count, [Is].EqualTo(0))
        Assert.That(F.PictureBox1.Visible Or F.Label9.Visible, [Is].False)
        Assert.That(Seen, [Is].Empty)
        Dim file = F.dpath & "\Let It Be.mp3", other = F.dpath & "\晴天.mp3"
        IO.File.Delete(file)
        IO.File.Delete(other)
        Search("")
        Dim titles = Rows(F.DataGridView1).ToList()
        Startup.CellClick(F.DataGridView1, titles.IndexOf("Let It Be"), 1)
        ' The second click comes while the first page is still loading, and it must be refused
        ' with exactly one message.
        Startup.CellClick(F.DataGridView1, titles.IndexOf("晴天"), 1)
        Assert.That(Seen, Has.One.Contains("無法連接網路."))
        Startup.Pump(5000, Function() IO.File.Exists(file) AndAlso F2.Label1.Text = "wait")
        Assert.That(New IO.FileInfo(file).Length, [Is].EqualTo(32000))
        ' 晴天 is never saved and nothing is left queued, so the refused click did not replace the
        ' first title.
        Assert.That(IO.File.Exists(other), [Is].False)
        Assert.That(F.ListBox6.Items.Count + F.DataGridView4.Rows.Count, [Is].EqualTo(0))
        Assert.That(Seen.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub AFailedDownloadIsReportedAndTheNextSongStillDownloads()
        ' Removing the file from Startup.Catalog makes this song's download fail with a 404, which
        ' is reported in a dialog.
        IO.File.Delete(IO.Path.Combine(Startup.Catalog, "Removed Song.mp3"))
        Search("Removed")
        Startup.CellClick(F.DataGridView1, 0, 1)
        Startup.Pump(5000, Function() Seen.Any())
        Assert.That(Seen, Has.One.Contains("(404) Not Found"))
        ' After the failure, the name, percent and speed labels are back at their idle values and
        ' Timer12 is stopped.
        Assert.That(F.Label16.Text & F.Label20.Text & F.Label35.Text, [Is].EqualTo("等待中0 %0 KB/S"))
        Assert.That(F.Timer12.Enabled, [Is].False)
        Dim file = F.dpath & "\Let It Be.mp3"
        IO.File.Delete(file)
        Search("Let It Be")
        ' A later download still succeeds and leaves the queue empty, so the failure did not stall
        ' the queue.
        Startup.CellClick(F.DataGridView1, 0, 1)
        Startup.Pump(5000, Function() IO.File.Exists(file) AndAlso F2.Label1.Text = "wait")
        Assert.That(New IO.FileInfo(file).Length, [Is].EqualTo(32000))
        Assert.That(F.ListBox6.Items.Count, [Is].EqualTo(0))
    End Sub

End Class
