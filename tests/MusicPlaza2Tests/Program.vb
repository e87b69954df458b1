' Runs the tests in this exe with NUnit on the main thread (Windows Forms under Mono wants one
' thread), and prints "N passed, N failed". Before any test, Startup makes fresh APPDATA and
' SYSTEMDRIVE folders, starts the video site stand-in (stubs/VideoSite) on the port that
' http_proxy names, and shows Form1's default instance as the program's own start does.
Imports System.Reflection
Imports System.Threading
Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal
Imports MP = Music_Plaza_2.Music_Plaza_2_1

Module Program

    <STAThread>
    Function Main(args As String()) As Integer
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, New Dictionary(Of String, Object) From {{"RunOnMainThread", True}})
        Dim filter As ITestFilter = TestFilter.Empty
        If args.Length > 0 Then filter = TestFilter.FromXml("<filter><test re='1'>" & args(0) & "</test></filter>")
        Dim result As ITestResult = runner.Run(TestListener.NULL, filter)
        Report(result)
        Console.WriteLine(result.PassCount & " passed, " & result.FailCount & " failed")
        Return If(result.FailCount = 0 AndAlso result.PassCount > 0, 0, 1)
    End Function

    Private Sub Report(r As ITestResult)
        If Not r.HasChildren Then
            Console.WriteLine(r.ResultState.Status.ToString().ToUpper() & " " & r.FullName)
            If r.ResultState.Status = TestStatus.Failed Then Console.WriteLine(r.Message & vbLf & r.StackTrace)
            Console.Write(r.Output)
        End If
        For Each c In r.Children : Report(c) : Next
    End Sub

End Module

''' <summary>What the tests share: the program's start, its folders, and ways to act as a user.</summary>
<SetUpFixture>
Public Class Startup

    Public Shared Root, AppData, Drive, Catalog As String
    Public Shared Site As Process

    Public Shared ReadOnly Property F As MP.Form1
        Get
            Return MP.My.MyProject.Forms.Form1
        End Get
    End Property

    <OneTimeSetUp>
    Public Sub Start()
        Root = IO.Path.Combine(IO.Path.GetTempPath(), "mp2tests-" & Guid.NewGuid().ToString("N"))
        AppData = IO.Path.Combine(Root, "appdata")
        Drive = IO.Path.Combine(Root, "drive")
        Catalog = IO.Path.Combine(Root, "catalog")
        IO.Directory.CreateDirectory(AppData)
        IO.Directory.CreateDirectory(Drive)
        IO.Directory.CreateDirectory(IO.Path.Combine(Catalog, "private"))
        Environment.SetEnvironmentVariable("APPDATA", AppData)
        Environment.SetEnvironmentVariable("SYSTEMDRIVE", Drive)
        Song(Catalog, "晴天", 64000)
        Song(Catalog, "Let It Be", 32000)
        Song(Catalog, "Ob-La-Di, Ob-La-Da", 8000000)
        Song(Catalog, "Removed Song", 16000)
        Song(IO.Path.Combine(Catalog, "private"), "晴天 demo", 16000)
        StartSite()
        F.Show()
        Pump(300)
    End Sub

    <OneTimeTearDown>
    Public Sub [Stop]()
        If Site IsNot Nothing AndAlso Not Site.HasExited Then Site.Kill()
    End Sub

    Private Shared Sub StartSite()
        Dim proxy = Environment.GetEnvironmentVariable("http_proxy")
        If String.IsNullOrEmpty(proxy) Then Exit Sub
        Dim exe = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/VideoSite/bin/Debug/net48/VideoSite.exe"))
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & New Uri(proxy).Port & " """ & Catalog & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Site = Process.Start(psi)
        Site.StandardOutput.ReadLine()
    End Sub

    ''' <summary>Lets the message loop run for the given milliseconds, or until done() holds.</summary>
    Public Shared Sub Pump(ms As Integer, Optional done As Func(Of Boolean) = Nothing)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do While DateTime.Now < until
            Application.DoEvents()
            If done IsNot Nothing AndAlso done() Then Exit Sub
            Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Raises a control's protected On... method, as the user's action would.</summary>
    Public Shared Sub Fire(target As Object, method As String, arg As EventArgs)
        Dim t = target.GetType()
        Dim m As MethodInfo = Nothing
        Do While m Is Nothing AndAlso t IsNot Nothing
            m = t.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly, Nothing, {arg.GetType()}, Nothing)
            t = t.BaseType
        Loop
        m.Invoke(target, {arg})
    End Sub

    Public Shared Sub Click(c As Object)
        Fire(c, "OnClick", EventArgs.Empty)
    End Sub

    Public Shared Sub CellClick(grid As DataGridView, row As Integer, Optional column As Integer = 0)
        Fire(grid, "OnCellClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    ''' <summary>Raises a grid's CellClick with row -1, as Windows does for a click on a column header (Mono raises none).</summary>
    Public Shared Sub HeaderClick(grid As DataGridView)
        Dim key = GetType(DataGridView).GetField("CellClickEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim events = CType(GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(grid), System.ComponentModel.EventHandlerList)
        events(key).DynamicInvoke(grid, New DataGridViewCellEventArgs(0, -1))
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog (InputBox, MsgBox, folder dialog): types text into its text
    ''' box if given, then presses its OK button. Returns what the dialog said once answered.
    ''' </summary>
    Public Shared Function Answer(Optional text As String = Nothing) As Func(Of String)
        Dim seen As String = Nothing
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               seen = Press(d, text)
                           End Sub
        t.Start()
        Return Function() seen
    End Function

    ''' <summary>Types text into the dialog's text box if given and presses OK; returns what it said.</summary>
    Public Shared Function Press(d As Form, text As String) As String
        Dim seen = d.Text & " " & String.Join(" ", d.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(d))))
        Dim all = Descendants(d)
        If text IsNot Nothing Then all.OfType(Of TextBox)().First().Text = text
        Dim ok = all.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text = "OK")
        If ok Is Nothing Then ok = all.OfType(Of Button)().First()
        ok.PerformClick()
        Return seen
    End Function

    ''' <summary>Answers the dialog's next showing: chooses the folder, then presses the button.</summary>
    Public Shared Sub ChooseFolder(dialog As FolderBrowserDialog, folder As String, button As String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               dialog.SelectedPath = folder
                               Descendants(d).OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    Public Shared Function Descendants(c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each x As Control In c.Controls
            all.Add(x)
            all.AddRange(Descendants(x))
        Next
        Return all
    End Function

    ''' <summary>Writes a made-up song of the given size.</summary>
    Public Shared Function Song(folder As String, name As String, Optional size As Integer = 16000) As String
        IO.Directory.CreateDirectory(folder)
        Dim p = IO.Path.Combine(folder, name & ".mp3")
        IO.File.WriteAllBytes(p, New Byte(size - 1) {})
        Return p
    End Function

End Class
