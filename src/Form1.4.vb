' Handles the playback controls of a music player form built around the embedded Windows Media
' Player control: the volume slider, two play/pause buttons, next and previous buttons, automatic
' advance when a track ends, and a button that toggles the player panel. Playback state lives in
' control text, not in fields: playstate holds "play" or "pause", playpoint holds the current
' playlist index as text read back with Val, and ptype decides whether a finished track advances.
' The end-of-track, next and previous handlers each pick an index and load that playlist path.
' Each then runs the same steps: derive songname from the file name, load stored lyrics or start a
' web lyric search, load cover art with a built-in fallback, show the parent folder name, and set
' the title label's timers. The play/pause click handlers and the hover handlers must agree on
' which image stands for which state, because MouseLeave restores the images the clicks set.
Imports WMPLib
Imports System.Web
Imports System.Text
Imports Microsoft.Win32
Imports System.Security.Permissions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs)

    End Sub
    Private Sub TrackBar1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseUp

    End Sub
    ''' <summary>
    ''' Writes the slider value straight into the player's volume, which the control takes on a 0 to
    ''' 100 scale, and echoes it as a percentage; a value of 40 shows "40 %".
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        '聲音值應變動
        Label23.Text = TrackBar1.Value & " %"
        AxWindowsMediaPlayer1.settings.volume = TrackBar1.Value
    End Sub
    Private Sub home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles home.Click
        Panel5.Visible = False
    End Sub
    Private Sub home_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles home.Paint

    End Sub
    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles playback only when a URL is loaded. playstate decides the direction, and the image
    ''' pair, the player call and playstate are switched together; PictureBox9_Click does the same,
    ''' so the two buttons must stay in step.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        '播放與暫停 
        If AxWindowsMediaPlayer1.URL <> "" Then
            If playstate.Text = "play" Then
                PictureBox4.Image = My.Resources.nb
                PictureBox9.Image = My.Resources.play
                AxWindowsMediaPlayer1.Ctlcontrols.pause()
                playstate.Text = "pause"
            Else
                PictureBox4.Image = My.Resources.np
                PictureBox9.Image = My.Resources.pause_l
                AxWindowsMediaPlayer1.Ctlcontrols.play()
                playstate.Text = "play"
            End If
        End If

    End Sub
    ''' <summary>
    ''' The hover image depends on playstate: buttonho while paused and pp while playing. MouseLeave
    ''' puts back nb or np, the same images the click handlers assign for each state.
    ''' </summary>
    Private Sub PictureBox4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseEnter
        If playstate.Text = "pause" Then
            PictureBox4.Image = My.Resources.buttonho
        Else
            PictureBox4.Image = My.Resources.pp
        End If
    End Sub
    Private Sub PictureBox4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        If playstate.Text = "pause" Then
            PictureBox4.Image = My.Resources.nb
        Else
            PictureBox4.Image = My.Resources.np
        End If
    End Sub
    Private Sub AxWindowsMediaPlayer1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.Enter

    End Sub
    ''' <summary>
    ''' Runs on every play-state change but acts only on MediaEnded. It then picks the next index,
    ''' loads that track with the same steps as the next button, and waits for loading to finish
    ''' before calling play.
    ''' </summary>
    Private Sub AxWindowsMediaPlayer1_PlayStateChange(ByVal sender As System.Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles AxWindowsMediaPlayer1.PlayStateChange
        'mediaEnded 歌曲播完 播下一首 
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsMediaEnded Then
            url = ""
            ' Only the "normal" mode advances; any other ptype value leaves playpoint alone, so
            ' the finished track is loaded again. Past the last index it wraps: index 4 in a list
            ' of 5 becomes 5, then 0.
            If ptype.Text = "normal" Then
                playpoint.Text = Val(playpoint.Text) + 1
                If Val(playpoint.Text) > playlist.Items.Count() - 1 Then
                    playpoint.Text = 0
                End If
            End If
            ' With autoStart set, the control begins playing as soon as the URL below is assigned.
            AxWindowsMediaPlayer1.settings.autoStart = True
            AxWindowsMediaPlayer1.URL = playlist.Items.Item(Val(playpoint.Text))
            ' The song name is the last backslash segment with ".mp3" removed, so
            ' "D:\Music\Album\Song.mp3" gives "Song". The lyrics, cover and title lookups below
            ' all key off this name.
            Dim b = Split(playlist.Items.Item(Val(playpoint.Text)), "\")
            songname.Text = Replace(b(b.length - 1), ".mp3", "")
            TextBox2.Text = ""
            Label24.Visible = True
            ' Stored lyrics are looked up by song name under the user's APPDATA folder and read as
            ' BIG5 text. When the file is found, Label24 is hidden and no web search is made.
            If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") = True Then

                Dim x As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", System.Text.Encoding.GetEncoding("BIG5"))
                TextBox2.Text = Trim(x)
                Label24.Visible = False
            Else
                Dim ts, ti
                ti = songname.Text
                ' For the search title, a name with a dot keeps only the text between the first
                ' and second dots, so "03.Song" gives "Song". With no dot, ts(1) throws and the
                ' whole name is kept.
                ts = Split(songname.Text, ".")
                Try
                    ti = ts(1).ToString
                Catch
                End Try

                Try
                    ' Strips the first "(" through the last ")" from the title. Example: "Song
                    ' (Live)" has "(" at 6 and ")" at 11, so Mid(ti, 6, 11 - 6 + 1) gives "(Live)",
                    ' leaving "Song ". With no "(" the start is 0, Mid throws, and ti is kept.
                    ti = Replace(ti, Mid(ti, InStr(ti, "("), Len(ti) - InStr(StrReverse(ti), ")") - InStr(ti, "(") + 2), "")
                Catch
                End Try
                ' Searches Google for the cleaned title restricted to mojim.com, after passing the
                ' title through UTF8_URLEncoding.
                WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " + UTF8_URLEncoding(ti))
            End If
            ' ac is the folder that holds the file: the URL with its last "\segment" removed,
            ' giving "D:\Music\Album" for the path above. Songs in dpath use a cover named after
            ' the song; songs elsewhere use the folder's cover.jpg.
            Dim apath = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
            Dim ac = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & apath(apath.Length - 1), "")
            If ac = dpath Then

                Try
                    ' A missing or unreadable image throws, and the vinyl record resource is shown
                    ' instead.
                    PictureBox8.Image = Image.FromFile(dpath & "\" & songname.Text & ".jpg")
                Catch
                    PictureBox8.Image = My.Resources.vinyl_record
                End Try
            Else
                Try
                    ' Swaps the file name for cover.jpg in the full path, so
                    ' "D:\Music\Album\Song.mp3" becomes "D:\Music\Album\cover.jpg".
                    PictureBox8.Image = Image.FromFile(Replace(playlist.Items.Item(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
                Catch
                    PictureBox8.Image = My.Resources.vinyl_record
                End Try


            End If
            ' ft shows the name of the folder that holds the track: removing "\Song.mp3" from
            ' "D:\Music\Album\Song.mp3" and taking the last segment gives "Album".
            Dim c = Replace(playlist.Items.Item(Val(playpoint.Text)), "\" & songname.Text & ".mp3", "")
            Dim d = Split(c, "\")
            ft.Text = d(d.Length - 1).ToString
            snt.Text = songname.Text
            ' Compares the title label's right edge with Panel8's left edge. With Left 54 and
            ' Width 300 the edge is at 354; if Panel8.Left is 300, rl becomes "l" and Timer5
            ' starts. Otherwise all three title timers stop and the label returns to x = 54.
            If Val(snt.Left) + Val(snt.Width) > Val(Panel8.Left) Then
                rl.Text = "l"
                Timer5.Enabled = True
            Else
                Timer3.Enabled = False
                Timer4.Enabled = False
                Timer5.Enabled = False
                snt.Left = 54
            End If

            ' Waits, pumping messages, while the newly assigned URL is loading, so the play()
            ' below is issued only after loading, whether it ends Ready, playing or failed; other
            ' events and handlers can run during this wait.
            Do While AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsTransitioning
                My.Application.DoEvents()
            Loop

            ' Play is called explicitly, even though autoStart is set, once the loading wait above
            ' has ended.
            AxWindowsMediaPlayer1.Ctlcontrols.play()


        End If
    End Sub
    ''' <summary>
    ''' The next and previous buttons swap to their hover images on enter and back on leave; unlike
    ''' PictureBox4, they ignore playstate.
    ''' </summary>
    Private Sub PictureBox5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseEnter
        PictureBox5.Image = My.Resources.nextho
    End Sub
    Private Sub PictureBox5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.Image = My.Resources._next
    End Sub
    Private Sub PictureBox6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseEnter
        PictureBox6.Image = My.Resources.backho
    End Sub
    Private Sub PictureBox6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.Image = My.Resources.back1
    End Sub
    ''' <summary>
    ''' Moves to the next track whatever ptype is, wrapping from the last index to 0. An empty
    ''' playlist returns before playpoint is touched, and Val reads empty or non-numeric playpoint
    ''' text as 0.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If playlist.Items.Count = 0 Then Exit Sub
        url = ""
        playpoint.Text = Val(playpoint.Text) + 1
        If Val(playpoint.Text) > playlist.Items.Count() - 1 Then
            playpoint.Text = 0
        End If
        AxWindowsMediaPlayer1.URL = playlist.Items.Item(Val(playpoint.Text))
        Dim b = Split(playlist.Items.Item(Val(playpoint.Text)), "\")
        songname.Text = Replace(b(b.length - 1), ".mp3", "")
        ' Loading a new track always shows the playing images and sets playstate to "play", even
        ' if playback was paused. Play is called right after the URL is set, with no loading wait.
        PictureBox9.Image = My.Resources.pause_l
        PictureBox4.Image = My.Resources.np
        playstate.Text = "play"
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        TextBox2.Text = ""
        Label24.Visible = True
        ' Here the folder is found before the lyrics branch rather than after it; the result is
        ' the same as in the end-of-track handler.
        Dim apath = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        Dim ac = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & apath(apath.Length - 1), "")
        If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") = True Then

            Dim x As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", System.Text.Encoding.GetEncoding("BIG5"))
            TextBox2.Text = Trim(x)
            Label24.Visible = False
        Else
            Dim ts, ti
            ti = songname.Text
            ts = Split(songname.Text, ".")
            Try
                ti = ts(1).ToString
            Catch
            End Try

            Try
                ' Uses the same parenthesis strip as the end-of-track handler.
                ti = Replace(ti, Mid(ti, InStr(ti, "("), Len(ti) - InStr(StrReverse(ti), ")") - InStr(ti, "(") + 2), "")
            Catch
            End Try
            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " + UTF8_URLEncoding(ti))
        End If
        If ac = dpath Then

            Try
                PictureBox8.Image = Image.FromFile(dpath & "\" & songname.Text & ".jpg")
            Catch
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        Else
            Try
                PictureBox8.Image = Image.FromFile(Replace(playlist.Items.Item(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
            Catch
                PictureBox8.Image = My.Resources.vinyl_record
            End Try


        End If
        Dim c = Replace(playlist.Items.Item(Val(playpoint.Text)), "\" & songname.Text & ".mp3", "")
        Dim d = Split(c, "\")
        ft.Text = d(d.Length - 1).ToString
        snt.Text = songname.Text
        ' Uses the same title-label overflow check as the end-of-track handler.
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
    ''' <summary>
    ''' Steps back one track, wrapping below 0 to the last index, so index 0 in a list of 5 becomes
    ''' 4. After that it repeats the next button's loading steps.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        '上一首
        If playlist.Items.Count = 0 Then Exit Sub
        url = ""
        playpoint.Text = Val(playpoint.Text) - 1
        If Val(playpoint.Text) < 0 Then
            playpoint.Text = playlist.Items.Count() - 1
        End If
        AxWindowsMediaPlayer1.URL = playlist.Items.Item(Val(playpoint.Text))
        Dim b = Split(playlist.Items.Item(Val(playpoint.Text)), "\")
        songname.Text = Replace(b(b.length - 1), ".mp3", "")
        PictureBox9.Image = My.Resources.pause_l
        PictureBox4.Image = My.Resources.np
        playstate.Text = "play"
        AxWindowsMediaPlayer1.Ctlcontrols.play()
        TextBox2.Text = ""
        Label24.Visible = True
        Dim apath = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        Dim ac = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & apath(apath.Length - 1), "")
        If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") = True Then

            Dim x As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt", System.Text.Encoding.GetEncoding("BIG5"))
            TextBox2.Text = Trim(x)
            Label24.Visible = False
        Else
            Dim ts, ti
            ti = songname.Text
            ts = Split(songname.Text, ".")

            Try
                ti = ts(1).ToString
            Catch
            End Try
            Try
                ti = Replace(ti, Mid(ti, InStr(ti, "("), Len(ti) - InStr(StrReverse(ti), ")") - InStr(ti, "(") + 2), "")
            Catch
            End Try
            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " + UTF8_URLEncoding(ti))
        End If
        If ac = dpath Then

            Try
                PictureBox8.Image = Image.FromFile(dpath & "\" & songname.Text & ".jpg")
            Catch
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        Else
            Try
                PictureBox8.Image = Image.FromFile(Replace(playlist.Items.Item(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
            Catch
                PictureBox8.Image = My.Resources.vinyl_record
            End Try


        End If
        Dim c = Replace(playlist.Items.Item(Val(playpoint.Text)), "\" & songname.Text & ".mp3", "")
        Dim d = Split(c, "\")
        ft.Text = d(d.Length - 1).ToString
        snt.Text = songname.Text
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
    ''' <summary>
    ''' Toggles the player panel. Showing it pins the panel at 186,56 with a size of 856 by 577 and
    ''' hides home, Panel1 and webm; hiding it brings back only home.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        'open media player 
        If player.Visible = True Then
            player.Visible = False
            home.Visible = True
        Else
            player.Visible = True
            player.Top = 56
            player.Left = 186
            player.Height = 577
            player.Width = 856
            home.Visible = False
            Panel1.Visible = False
            webm.Visible = False
        End If

    End Sub
    Private Sub PictureBox7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseEnter
        PictureBox7.Image = My.Resources.playerho
    End Sub
    Private Sub PictureBox7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.Image = My.Resources.player
    End Sub

    ''' <summary>
    ''' Does the same toggle as PictureBox4_Click, setting the same images and playstate, so either
    ''' button reverses what the other did.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        '播放與暫停 介面
        If AxWindowsMediaPlayer1.URL <> "" Then
            If playstate.Text = "play" Then
                PictureBox4.Image = My.Resources.nb
                PictureBox9.Image = My.Resources.play
                AxWindowsMediaPlayer1.Ctlcontrols.pause()
                playstate.Text = "pause"
            Else
                PictureBox4.Image = My.Resources.np
                PictureBox9.Image = My.Resources.pause_l
                AxWindowsMediaPlayer1.Ctlcontrols.play()
                playstate.Text = "play"
            End If
        End If
    End Sub
End Class
