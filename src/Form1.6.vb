' Plays the next playlist entry and fills in its title, folder, cover art and lyrics, then drives
' timers that animate the form. nextsong either reads lyrics cached under APPDATA or sends a
' site-restricted search to WebBrowser2. WebBrowser2_DocumentCompleted takes the first lyrics link
' from the results and stores it in lyurl. Timer2 polls lyurl, downloads that page, strips it to
' plain text and caches it. Timer3, Timer4 and Timer5 scroll a long title left and back, while
' Timer6 through Timer9 slide a record image out, spin it and slide it back; these parts share
' state through control text such as playpoint, playstate, rl and Label25.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the lyrics page address found by the latest search. It is set only while empty, and
    ''' Timer2 clears it after each download attempt, so only one link per search is used.
    ''' </summary>
    Dim lyurl

    Sub nextsong()

        ' An empty playlist leaves everything as it is, which also keeps the Items lookups below
        ' from failing.
        If playlist.Items.Count = 0 Then Exit Sub
        url = ""
        ' playpoint holds the current index as text, and it wraps to 0 after the last item.
        playpoint.Text = Val(playpoint.Text) + 1
        ' With 3 items and playpoint at "2", the increment gives 3, which is above the last index
        ' of 2, so playback restarts at 0.
        If Val(playpoint.Text) > playlist.Items.Count - 1 Then playpoint.Text = 0
        AxWindowsMediaPlayer1.URL = playlist.Items(Val(playpoint.Text))
        ' The title is the last path segment with ".mp3" removed, so C:\Music\Band\Song.mp3 gives
        ' Song.
        Dim b = Split(playlist.Items(Val(playpoint.Text)), "\")
        songname.Text = Replace(b(b.length - 1), ".mp3", "")
        PictureBox9.Image = My.Resources.pause_l
        PictureBox4.Image = My.Resources.np
        playstate.Text = "play"
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        TextBox2.Text = ""
        Label24.Visible = True

        ' tp is the folder of the playing file, found by cutting the last backslash and segment:
        ' C:\Music\Band\Song.mp3 gives C:\Music\Band. It decides below where the cover comes from.
        Dim tmp = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        Dim tp = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & tmp(tmp.Length - 1), "")
        ' Lyrics are cached as one file per title. On a hit the text fills TextBox2, Label24 is
        ' hidden and no web search is made.
        If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") = True Then
            Dim lytmp = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", System.Text.Encoding.GetEncoding("BIG5"))
            TextBox2.Text = Trim(lytmp)
            Label24.Visible = False
        Else
            Dim mtk = songname.Text
            ' When the title contains dots, the second piece becomes the search term, so "01.Song"
            ' gives "Song". With no dot, mtkk(1) throws and the full title is kept.
            Dim mtkk = Split(songname.Text, ".")
            Try
                mtk = mtkk(1).ToString()
            Catch

            End Try

            Try
                ' Removes from the first "(" through the last ")". "Song (Live)" gives "Song "
                ' and "A (B) C" gives "A  C". With no "(", Mid gets start 0 and throws, and the
                ' name is kept.
                mtk = Replace(mtk, Mid(mtk, InStr(mtk, "("), Len(mtk) - InStr(StrReverse(mtk), ")") - InStr(mtk, "(") + 2), "")
            Catch

            End Try

            ' The result page is handled in WebBrowser2_DocumentCompleted, and the query passes
            ' through UTF8_URLEncoding before it is appended.
            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(mtk))
        End If

        ' Files in dpath use a cover named after the song, and files elsewhere use cover.jpg from
        ' their own folder. Any load failure shows the vinyl record image instead.
        If tp = dpath Then
            Try
                PictureBox8.Image = Image.FromFile(dpath & "\" & songname.Text & ".jpg")
            Catch
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        Else
            Try
                PictureBox8.Image = Image.FromFile(Replace(playlist.Items(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
            Catch
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        End If

        ' ft shows the name of the folder holding the file. It is found by cutting "\title.mp3"
        ' and taking the last remaining segment, so C:\Music\Band\Song.mp3 gives Band.
        Dim tmpp = Split(Replace(playlist.Items(Val(playpoint.Text)), "\" & songname.Text & ".mp3", ""), "\")
        ft.Text = tmpp(tmpp.Length - 1).ToString
        snt.Text = songname.Text
        ' A title whose right edge passes Panel8's left starts the scroll cycle through Timer5
        ' with direction "l". Otherwise scrolling stops and the label goes back to left 54, the
        ' same rest position Timer4 returns to.
        If Val(snt.Left) + Val(snt.Width) > Val(Panel8.Left) Then
            rl.Text = "l"
            Timer5.Enabled = True
        Else
            Timer3.Enabled = False
            Timer4.Enabled = False
            Timer5.Enabled = False
            snt.Left = 54
        End If

    End Sub

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        If WebBrowser2.ReadyState = WebBrowserReadyState.Complete Then
            Try
                Dim page = WebBrowser2.Document.Body.InnerHtml
                Dim tmp3 = Split(page, "href=""http://mojim.com/twy")
                Dim tmp4 = Split(tmp3(1).ToString, """")

                If lyurl = "" Then lyurl = "http://mojim.com/twy" & tmp4(0).ToString
            Catch
            End Try
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        If lyurl <> "" Then
            ' Polling stops while the download runs. Both the success path and the failure path
            ' turn Timer2 back on, so later searches are still picked up.
            Timer2.Enabled = False
            ' Only addresses that begin with the 20-character prefix built in DocumentCompleted
            ' are fetched.
            If Mid(lyurl, 1, 20) = "http://mojim.com/twy" Then
                Try
                    Dim dl As New System.Net.WebClient
                    Dim st As Stream = dl.OpenRead(lyurl)
                    Dim rstr As New StreamReader(st, System.Text.Encoding.GetEncoding("BIG5"))
                    Dim ss = rstr.ReadToEnd
                    rstr.Close()
                    ' The lyrics are the text after the fsZ div marker. Each following Split keeps
                    ' only the part before its marker, so the text ends at whichever comes first:
                    ' the time-tag headers, the first ordered list or the closing div.
                    Dim tmpx = Split(ss, "<div id='fsZ'>")
                    Dim tmp2 = Split(tmpx(1), "[ti:")
                    Dim tmp3 = Split(tmp2(0).ToString, "[ar:")
                    Dim tmp4 = Split(tmp3(0).ToString, "[al:")
                    Dim tmp5 = Split(tmp4(0).ToString, "[by:")
                    Dim tmp6 = Split(tmp5(0).ToString, "[00:")
                    Dim tmp7 = Split(tmp6(0).ToString, "<ol><li>")
                    Dim tmp8 = Split(tmp7(0).ToString, "</div>")
                    ' The remaining list and link tags are removed, and each <br /> becomes a line
                    ' break, so plain text is left for TextBox2.
                    Dim tmp9 = Replace(tmp8(0).ToString, "<dl>", "")

                    tmp9 = Replace(tmp9, "<dt> ", "")
                    tmp9 = Replace(tmp9, "<dt>", "")
                    tmp9 = Replace(tmp9, "</a>", "")
                    tmp9 = Replace(tmp9, "</dt>", "")
                    tmp9 = Replace(tmp9, "</dl>", "")
                    tmp9 = Replace(tmp9, "<dd>", "")
                    tmp9 = Replace(tmp9, "<br />", vbCrLf)
                    ' The site's trailing credit sentence is replaced by a shorter credit line.
                    tmp9 = Replace(tmp9, "更多更詳盡歌詞 在 <a href=""http://mojim.com"" >※ Mojim.com　魔鏡歌詞網", "轉載自※ Mojim.com　魔鏡歌詞網")


                    TextBox2.Text = Trim(tmp9)
                    ' The text is cached under the current title so that nextsong can read it
                    ' directly next time. The False argument overwrites any existing file.
                    My.Computer.FileSystem.WriteAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", TextBox2.Text, False)
                    ' Leaving the result page and clearing lyurl lets the next search's
                    ' DocumentCompleted store a new link.
                    WebBrowser2.Navigate("about:blank")
                    lyurl = ""
                    Label24.Visible = False
                    Timer2.Enabled = True
                Catch
                    ' A page that does not load or holds no lyrics block leaves the lyrics empty.
                    lyurl = ""
                    Timer2.Enabled = True
                End Try
            End If


        End If

    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

    End Sub

    Private Sub LinkLabel1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LinkLabel1.MouseClick

        ' Opens ContextMenuStrip1 at the click point, offset by the label's and the player
        ' container's positions.
        ContextMenuStrip1.Show(e.X + LinkLabel1.Left + player.Left, e.Y + LinkLabel1.Top + player.Top + player.Top - 15)
    End Sub

    Private Sub search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles search.Click
        ' The current title's cached lyrics go to the recycle bin, and the system dialogs may ask
        ' for confirmation. A missing file or a cancelled dialog raises an error, which is
        ' ignored.
        Try
            My.Computer.FileSystem.DeleteFile(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
        Catch

        End Try
        TextBox2.Text = ""
        Label24.Visible = True
        Dim less = InputBox("請輸入歌名.建議包含作者,ex:五月天-倔強", "搜尋歌詞")
        ' A blank entry shows a warning and starts no search. Any other entry goes through the
        ' same path as nextsong, and the result is cached under the current title, not under the
        ' typed text.
        If Trim(less) <> vbNullString Then
            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(less))
        Else
            MsgBox("請勿輸入無效歌名")
        End If
    End Sub

    Private Sub del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles del.Click
        Try
            ' This is the same recycle-bin delete as in search_Click, but no new search follows.
            My.Computer.FileSystem.DeleteFile(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
        Catch

        End Try
        TextBox2.Text = ""
        Label24.Visible = True
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Moves the title left one pixel per tick until its right edge reaches Panel8's left. It
        ' then hands over to Timer5 for a two-second pause with direction "r".
        If snt.Left + snt.Width > Panel8.Left Then
            snt.Left = snt.Left - 1
        Else
            Timer5.Enabled = True
            Timer5.Interval = 2000
            rl.Text = "r"
            Timer3.Enabled = False
        End If
    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ' Timer5 works as a one-shot pause between scroll legs. After its interval it starts
        ' Timer4 (moving right) when rl is "r", or Timer3 (moving left) otherwise, and then stops
        ' itself.
        If rl.Text = "r" Then
            Timer3.Enabled = False
            Timer4.Enabled = True
        Else
            Timer4.Enabled = False
            Timer3.Enabled = True
        End If
        Timer5.Enabled = False
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Moves the title right one pixel per tick until it reaches the rest position 54. It then
        ' waits five seconds before the next left leg, so the title keeps looping while these
        ' timers run.
        If snt.Left <> 54 Then
            snt.Left = snt.Left + 1

        Else
            Timer5.Enabled = True
            Timer5.Interval = 5000
            rl.Text = "l"
            Timer4.Enabled = False
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub LinkLabel2_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        ' Timer7 running means the record is spinning. On pause the frames stop, the first frame
        ' is shown and Timer9 slides the record back; on play while not spinning, Timer8 slides it
        ' out.
        If Timer7.Enabled = True Then
            If playstate.Text = "pause" Then
                Timer7.Enabled = False
                PictureBox12.Image = My.Resources._1
                Timer9.Enabled = True
            End If

        Else
            If playstate.Text = "play" Then

                ' A record still sliding back turns round.
                Timer9.Enabled = False
                Timer8.Enabled = True
            End If

        End If

    End Sub

    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        ' Label25 holds the frame number from 1 to 19. Each tick shows the next image and
        ' increments the number, and at 19 it shows _1 and resets to 1. Text outside that range
        ' matches no case, and the image stops changing.
        Select Case Label25.Text
            Case 1
                PictureBox12.Image = My.Resources._2
                Label25.Text = Val(Label25.Text) + 1
            Case 2
                PictureBox12.Image = My.Resources._3
                Label25.Text = Val(Label25.Text) + 1
            Case 3
                PictureBox12.Image = My.Resources._4
                Label25.Text = Val(Label25.Text) + 1
            Case 4
                PictureBox12.Image = My.Resources._5
                Label25.Text = Val(Label25.Text) + 1
            Case 5
                PictureBox12.Image = My.Resources._6
                Label25.Text = Val(Label25.Text) + 1
            Case 6
                PictureBox12.Image = My.Resources._7
                Label25.Text = Val(Label25.Text) + 1
            Case 7
                PictureBox12.Image = My.Resources._8
                Label25.Text = Val(Label25.Text) + 1
            Case 8
                PictureBox12.Image = My.Resources._9
                Label25.Text = Val(Label25.Text) + 1
            Case 9
                PictureBox12.Image = My.Resources._10
                Label25.Text = Val(Label25.Text) + 1
            Case 10
                PictureBox12.Image = My.Resources._11
                Label25.Text = Val(Label25.Text) + 1
            Case 11
                PictureBox12.Image = My.Resources._12
                Label25.Text = Val(Label25.Text) + 1
            Case 12
                PictureBox12.Image = My.Resources._13
                Label25.Text = Val(Label25.Text) + 1
            Case 13
                PictureBox12.Image = My.Resources._14
                Label25.Text = Val(Label25.Text) + 1
            Case 14
                PictureBox12.Image = My.Resources._15
                Label25.Text = Val(Label25.Text) + 1
            Case 15
                PictureBox12.Image = My.Resources._16
                Label25.Text = Val(Label25.Text) + 1
            Case 16
                PictureBox12.Image = My.Resources._17
                Label25.Text = Val(Label25.Text) + 1
            Case 17
                PictureBox12.Image = My.Resources._18
                Label25.Text = Val(Label25.Text) + 1
            Case 18
                PictureBox12.Image = My.Resources._19
                Label25.Text = Val(Label25.Text) + 1
            Case 19
                PictureBox12.Image = My.Resources._1
                Label25.Text = 1
        End Select
    End Sub

    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        ' Slides the record right one pixel per tick until left 172, then starts the spin frames
        ' in Timer7.
        If PictureBox12.Left <> 172 Then
            PictureBox12.Left = PictureBox12.Left + 1

        Else
            Timer8.Enabled = False
            Timer7.Enabled = True
        End If
    End Sub

    Private Sub Timer9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer9.Tick
        ' Slides the record left one pixel per tick back to 126 and then stops. Timer6 can cancel
        ' this partway if playback resumes.
        If PictureBox12.Left <> 126 Then
            PictureBox12.Left = PictureBox12.Left - 1

        Else

            Timer9.Enabled = False

        End If
    End Sub

End Class
