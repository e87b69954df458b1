Imports MP = Music_Plaza_2.Music_Plaza_2_1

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
    End Sub

End Class
