Imports MP = Music_Plaza_2.Music_Plaza_2_1

''' <summary>
''' Checks, through the shared default Form1 that Startup shows, what the first start leaves on disk
''' and how the window answers clicks, drags and hovers. User actions are simulated by raising the
''' controls' protected On... methods through Startup.Fire, so the form's own handlers run. All
''' tests share that one form, so a panel left visible by one test is still showing when the next
''' begins.
''' </summary>
<TestFixture>
Public Class StartTests

    Private ReadOnly Property F As MP.Form1
        Get
            Return Startup.F
        End Get
    End Property

    <Test>
    Public Sub FirstStartMakesTheFoldersAndOpensTheGuideAndTheWizard()
        Dim settings = IO.Path.Combine(Startup.AppData, "Music Plaza", "setting.txt")
        Assert.That(IO.File.ReadAllText(settings), Does.StartWith(Startup.Drive & "\Music Plaza"))
        Assert.That(IO.Directory.Exists(IO.Path.Combine(Startup.AppData, "Music Plaza", "lyrics")))
        Assert.That(IO.Directory.Exists(IO.Path.Combine(Startup.AppData, "Music Plaza", "playlist")))
        Assert.That(IO.File.Exists(IO.Path.Combine(Startup.Drive, "Music Plaza", "cover.jpg")))
        Assert.That(F.dpath, [Is].EqualTo(Startup.Drive & "\Music Plaza"))
        Assert.That(F.PictureBox15.Visible And F.PictureBox16.Visible)
        Assert.That(Application.OpenForms.OfType(Of MP.Form3)().Any())
    End Sub

    <Test>
    Public Sub EachSectionShowsItsPanelAndMarksItsTab()
        Startup.Click(F.Label3)
        Assert.That(F.webm.Visible And Not F.home.Visible)
        Assert.That(F.Label3.BackColor, [Is].EqualTo(Color.Black))
        Startup.Click(F.PictureBox7)
        Assert.That(F.player.Visible And Not F.webm.Visible)
        Startup.Click(F.Label2)
        Assert.That(F.home.Visible And Not F.player.Visible)
        Assert.That(F.Label2.BackColor, [Is].EqualTo(Color.Black))
        Assert.That(F.Label3.BackColor, [Is].EqualTo(Color.Transparent))
        Startup.Click(F.Label22)
        Assert.That(F.Panel5.Visible And F.Panel6.Visible)
        ' Label22 toggles: the first click shows Panel5 and Panel6, the second hides Panel5 again.
        Startup.Click(F.Label22)
        Assert.That(F.Panel5.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub DraggingTheTitleMovesTheWindowAndTheTabsLightUpOnHover()
        Dim start = F.Location
        Startup.Fire(F.Label1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        F.Label1.Capture = True
        ' Capture is held only while the move is raised, as during a real drag. Down at (10, 10)
        ' and move to (15, 12) should shift the window by (+5, +2).
        Startup.Fire(F.Label1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 15, 12, 0))
        F.Label1.Capture = False
        Assert.That(F.Location, [Is].EqualTo(New Point(start.X + 5, start.Y + 2)))
        Startup.Fire(F.Label4, "OnMouseEnter", EventArgs.Empty)
        Assert.That(F.Label4.ForeColor, [Is].EqualTo(Color.White))
        Startup.Fire(F.Label4, "OnMouseLeave", EventArgs.Empty)
        Assert.That(F.Label4.ForeColor, [Is].EqualTo(Color.LightGray))
    End Sub

End Class
