' Runs a one-at-a-time MP3 download queue for Form1, keeping its job state in labels: Label1 holds
' "start" or "wait", Label2 the URL, Label3 the folder and Label4 the name. Timer1 polls Label1
' and starts a WebClient download, and the handlers report into Form1. On completion, or when
' starting fails, the head of Form1's paired lists ListBox5 and ListBox6 is moved into the labels
' and "start" is set again, so the next tick starts the next file.
Imports System.Net
Imports System.ComponentModel


Public Class Form2
    Public db
    Public tb
    Dim wc As WebClient
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Label1.Text = "start" Then
            ' Turning the timer off first stops later ticks from starting a second download; the
            ' completion handler turns it back on.
            Timer1.Enabled = False
            Dim URL As String = Label2.Text
            wc = New WebClient
            AddHandler wc.DownloadProgressChanged, AddressOf OnDownloadProgressChanged
            AddHandler wc.DownloadFileCompleted, AddressOf OnFileDownloadCompleted
            Try

                ' Saves to folder\name.mp3, so folder C:\m and name a give C:\m\a.mp3. Transfer
                ' errors arrive in OnFileDownloadCompleted, not in the Catch.
                wc.DownloadFileAsync(New Uri(URL), Label3.Text & "\" & Label4.Text & ".mp3")
                Form1.Timer12.Enabled = True
            Catch
                MsgBox("此音樂已由使用者移除")
                If Form1.ListBox5.Items.Count = 0 Then
                    Form1.Label16.Text = "等待中"
                    Label1.Text = "wait"
                    Timer1.Enabled = True

                    Form1.ProgressBar1.Value = 0
                    Form1.Label20.Text = "0 %"
                Else
                    Form1.ProgressBar1.Value = 0
                    Form1.Label20.Text = "0 %"
                    Label2.Text = Form1.ListBox5.Items(0)
                    Label1.Text = "start"
                    Label3.Text = Form1.dpath
                    Label4.Text = Form1.ListBox6.Items(0)
                    Form1.Label16.Text = Form1.ListBox6.Items(0)
                    ' Dropping index 0 from both lists together keeps each URL paired with its
                    ' name.
                    Form1.ListBox5.Items.Remove(Form1.ListBox5.Items(0))
                    Form1.ListBox6.Items.Remove(Form1.ListBox6.Items(0))
                    Form1.DataGridView4.Rows.RemoveAt(0)
                    Timer1.Enabled = True
                End If

            End Try
        End If
    End Sub
    Private Sub OnDownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)

        Dim Pcnt As Integer = e.ProgressPercentage

        Form1.ProgressBar1.Value = Pcnt
        Form1.Label20.Text = Pcnt & " %"

    End Sub
    Private Sub OnFileDownloadCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        ' A cancelled download moves the queue on no further and leaves Timer1 off.
        If e.Cancelled = True Then
            Exit Sub
        End If
        ' A failed download is reported, then the queue goes on as after a finished one.
        If Not e.Error Is Nothing Then
            MsgBox(e.Error.ToString)
        End If
        If Form1.ListBox5.Items.Count = 0 Then
            ' flash is skipped after an error, because that error was already shown.
            If e.Error Is Nothing Then Form1.flash(Form1.Label16.Text & "下載完成.已完成所有任務.", 3)
            Form1.Label16.Text = "等待中"
            Label1.Text = "wait"
            Timer1.Enabled = True
            Form1.ProgressBar1.Value = 0
            Form1.Label20.Text = "0 %"
            Form1.Label35.Text = "0 KB/S"
            ' Timer12 runs only while a file downloads, and dtime is reset with it.
            Form1.Timer12.Enabled = False
            Form1.dtime = 0

        Else
            Form1.ProgressBar1.Value = 0
            Form1.Label20.Text = "0 %"
            Form1.Label35.Text = "0 KB/S"
            Form1.Timer12.Enabled = False
            Form1.dtime = 0
            Label2.Text = Form1.ListBox5.Items(0)
            Label1.Text = "start"
            Label3.Text = Form1.dpath
            Label4.Text = Form1.ListBox6.Items(0)

            ' The message is built before Label16 is overwritten, so it names the finished file
            ' and then the next one.
            If e.Error Is Nothing Then Form1.flash(Form1.Label16.Text & "下載完成." & Form1.ListBox6.Items(0) & "開始下載.", 3)
            Form1.Label16.Text = Form1.ListBox6.Items(0)
            Form1.ListBox5.Items.Remove(Form1.ListBox5.Items(0))
            Form1.ListBox6.Items.Remove(Form1.ListBox6.Items(0))

            Form1.DataGridView4.Rows.RemoveAt(0)
            Timer1.Enabled = True

        End If

    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
