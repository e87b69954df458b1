' Drives track playback for a playlist of file paths. playpoint holds the current index as text,
' and playstate holds "play" or "pause". The previous and next handlers, and prev, each move the
' index with wraparound, load that path into AxWindowsMediaPlayer1 and start playback. They then
' refresh the title, lyrics, cover art and folder name from the path. play toggles between playing
' and paused and swaps the button images, and the hover handlers pick PictureBox9's image from the
' same playstate text, so all of them must stay in step with it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Untyped field; each track-change handler below clears it to an empty string before loading a
    ''' new track.
    ''' </summary>
    Dim url

    ''' <summary>
    ''' playstate.Text "play" means currently playing, so a call pauses and flips the text to
    ''' "pause"; any other text resumes playback. The images set here are the same ones the
    ''' hover-leave handler restores.
    ''' </summary>
    Public Sub play()

        ' With no media loaded the call does nothing, so the state text is not flipped.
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
    ''' The hover image follows playstate: when paused the button shows the play icon's hover
    ''' version, otherwise the pause icon's.
    ''' </summary>
    Private Sub PictureBox9_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBox9.MouseEnter

        If playstate.Text = "pause" Then
            PictureBox9.Image = My.Resources.playho
        Else
            PictureBox9.Image = My.Resources.pause_lho
        End If

    End Sub

    ''' <summary>
    ''' Restores the non-hover image matching playstate, mirroring the MouseEnter handler above.
    ''' </summary>
    Private Sub PictureBox9_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBox9.MouseLeave
        If playstate.Text = "pause" Then
            PictureBox9.Image = My.Resources.play
        Else
            PictureBox9.Image = My.Resources.pause_l
        End If
    End Sub


    ''' <summary>
    ''' Steps back one track. The steps run in this order because the title computed from the path
    ''' feeds the lyrics lookup, the cover path and the folder-name step.
    ''' </summary>
    Private Sub PictureBox11_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox11.Click

        ' An empty playlist returns before playpoint changes, so the index is never moved out of
        ' range.
        If playlist.Items.Count = 0 Then Exit Sub
        url = ""
        ' playpoint holds the playlist index as text, and Val reads non-numeric text as 0. Going
        ' back from 0 wraps to the last item.
        playpoint.Text = Val(playpoint.Text) - 1
        If Val(playpoint.Text) < 0 Then
            playpoint.Text = playlist.Items.Count - 1
        End If

        ' playpoint is read again through Val at each use, so these lines depend on it already
        ' being wrapped into 0 to Count - 1.
        AxWindowsMediaPlayer1.URL = playlist.Items(Val(playpoint.Text))
        Dim itm
        ' The last path segment with ".mp3" removed gives the title; for "C:\Music\Album\Song.mp3"
        ' that is "Song". A file with any other extension, or ".MP3", keeps it in the title.
        itm = Split(playlist.Items(Val(playpoint.Text)), "\")
        songname.Text = Replace(itm(itm.length - 1), ".mp3", "")

        ' Playback starts whatever the previous pause state was, so the button images and state
        ' text are set to "play" to match.
        PictureBox9.Image = My.Resources.pause_l
        PictureBox4.Image = My.Resources.np
        playstate.Text = "play"
        AxWindowsMediaPlayer1.Ctlcontrols.play()

        TextBox2.Text = ""

        Label24.Visible = True
        ' ps is the folder of the playing file: "C:\Music\Album\Song.mp3" has last segment
        ' "Song.mp3", and removing "\Song.mp3" leaves "C:\Music\Album".
        Dim fx = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        Dim ps = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & fx(fx.Length - 1), "")

        ' The lyrics file is named after the title plus ".txt". When it exists it is read as Big5
        ' text and Label24 is hidden; otherwise Label24 stays visible while the search loads.
        If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") = True Then
            Dim Reader As String
            Reader = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt",
                              System.Text.Encoding.GetEncoding("BIG5"))
            TextBox2.Text = Trim(Reader)
            Label24.Visible = False

        Else
            Dim ss
            Dim sss = songname.Text
            ' Text between the first and second "." becomes the search term. "01.Song" searches
            ' "Song" and "01.Song.Live" also gives only "Song". With no dot, ss(1) is out of range
            ' and the catch keeps the full title.
            ss = Split(songname.Text, ".")
            Try
                sss = ss(1).ToString
            Catch ex As Exception

            End Try
            Try
                ' Removes the text from the first "(" through the last ")"; for example, "Song
                ' (Live)" gives Mid(s, 6, 11 - 6 + 1) = "(Live)", leaving "Song ". With
                ' no "(", InStr returns 0, so Mid throws, the catch runs and the title is searched
                ' unchanged.
                sss = Replace(sss, Mid(sss, InStr(sss, "("), Len(sss) - InStr(StrReverse(sss), ")") - InStr(sss, "(") + 2), "")
            Catch ex As Exception

            End Try


            ' The term is passed through UTF8_URLEncoding before being appended to the
            ' site-restricted query in the address fragment.
            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(sss))

        End If


        ' Files directly in dpath look for an image named after the title in that folder. Files
        ' elsewhere look for cover.jpg beside the track, e.g. "C:\Music\Album\cover.jpg". Any load
        ' failure, including a missing file, falls back to the built-in vinyl_record image.
        If ps = dpath Then
            Try
                PictureBox8.Image = Image.FromFile(dpath & "\" & songname.Text & ".jpg")
            Catch ex As Exception
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        Else
            Try

                PictureBox8.Image = Image.FromFile(Replace(playlist.Items(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
            Catch ex As Exception
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        End If


        ' Removing "\Song.mp3" and taking the last segment yields the parent folder name, "Album"
        ' for the example path.
        Dim ft1 = Split(Replace(playlist.Items(Val(playpoint.Text)), "\" & songname.Text & ".mp3", ""), "\")
        ft.Text = ft1(ft1.Length - 1).ToString

        snt.Text = songname.Text
        ' If snt's right edge passes Panel8's left edge, Timer5 is started with rl set to "l". For
        ' example, Left 54 plus Width 300 gives 354, which exceeds 320. Otherwise all three timers
        ' stop and snt returns to x = 54.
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
    ''' Same steps as PictureBox11_Click. A change to one needs the same change in the other and in
    ''' PictureBox10_Click.
    ''' </summary>
    Public Sub prev()

        If playlist.Items.Count = 0 Then Exit Sub
        url = ""
        playpoint.Text = Val(playpoint.Text) - 1
        If Val(playpoint.Text) < 0 Then
            playpoint.Text = playlist.Items.Count - 1
        End If

        AxWindowsMediaPlayer1.URL = playlist.Items(Val(playpoint.Text))
        Dim itm
        itm = Split(playlist.Items(Val(playpoint.Text)), "\")
        songname.Text = Replace(itm(itm.length - 1), ".mp3", "")

        PictureBox9.Image = My.Resources.pause_l
        PictureBox4.Image = My.Resources.np
        playstate.Text = "play"
        AxWindowsMediaPlayer1.Ctlcontrols.play()

        TextBox2.Text = ""

        Label24.Visible = True


        Dim fx = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        Dim ps = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & fx(fx.Length - 1), "")


        If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") = True Then
            Dim Reader As String
            Reader = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt",
                              System.Text.Encoding.GetEncoding("BIG5"))
            TextBox2.Text = Trim(Reader)
            Label24.Visible = False

        Else
            Dim ss
            Dim sss = songname.Text
            ss = Split(songname.Text, ".")
            Try
                sss = ss(1).ToString
            Catch ex As Exception

            End Try
            Try
                sss = Replace(sss, Mid(sss, InStr(sss, "("), Len(sss) - InStr(StrReverse(sss), ")") - InStr(sss, "(") + 2), "")
            Catch ex As Exception

            End Try


            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(sss))

        End If


        If ps = dpath Then
            Try
                PictureBox8.Image = Image.FromFile(dpath & "\" & songname.Text & ".jpg")
            Catch ex As Exception
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        Else
            Try

                PictureBox8.Image = Image.FromFile(Replace(playlist.Items(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
            Catch ex As Exception
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        End If


        Dim ft1 = Split(Replace(playlist.Items(Val(playpoint.Text)), "\" & songname.Text & ".mp3", ""), "\")
        ft.Text = ft1(ft1.Length - 1).ToString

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

    Private Sub PictureBox11_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBox11.MouseEnter

        PictureBox11.Image = My.Resources.prevho


    End Sub

    Private Sub PictureBox11_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBox11.MouseLeave

        PictureBox11.Image = My.Resources.prev

    End Sub

    Private Sub PictureBox10_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PictureBox10.MouseEnter

        PictureBox10.Image = My.Resources.next_lho


    End Sub

    Private Sub PictureBox10_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PictureBox10.MouseLeave

        PictureBox10.Image = My.Resources.next_l


    End Sub

    ''' <summary>
    ''' Advances one track. After the wrap check it follows the same load, lyrics, cover and label
    ''' steps as the previous-track handler.
    ''' </summary>
    Private Sub PictureBox10_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox10.Click

        If playlist.Items.Count = 0 Then Exit Sub
        url = ""
        ' Going past the last item wraps to 0.
        playpoint.Text = Val(playpoint.Text) + 1

        ' With 5 items and playpoint at 4, the increment gives 5, which exceeds 4 and resets to 0.
        If Val(playpoint.Text) > playlist.Items.Count - 1 Then
            playpoint.Text = 0
        End If

        AxWindowsMediaPlayer1.URL = playlist.Items(Val(playpoint.Text))
        Dim itm
        itm = Split(playlist.Items(Val(playpoint.Text)), "\")
        songname.Text = Replace(itm(itm.length - 1), ".mp3", "")

        PictureBox9.Image = My.Resources.pause_l
        PictureBox4.Image = My.Resources.np
        playstate.Text = "play"
        AxWindowsMediaPlayer1.Ctlcontrols.play()

        TextBox2.Text = ""

        Label24.Visible = True
        Dim fx = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
        Dim ps = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & fx(fx.Length - 1), "")

        If My.Computer.FileSystem.FileExists(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt") = True Then
            Dim Reader As String
            Reader = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") & "\Music Plaza\lyrics\" & songname.Text & ".txt",
                              System.Text.Encoding.GetEncoding("BIG5"))
            TextBox2.Text = Trim(Reader)
            Label24.Visible = False

        Else
            Dim ss
            Dim sss = songname.Text
            ss = Split(songname.Text, ".")
            Try
                sss = ss(1).ToString
            Catch ex As Exception

            End Try
            Try
                sss = Replace(sss, Mid(sss, InStr(sss, "("), Len(sss) - InStr(StrReverse(sss), ")") - InStr(sss, "(") + 2), "")
            Catch ex As Exception

            End Try


            WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(sss))

        End If


        If ps = dpath Then
            Try
                PictureBox8.Image = Image.FromFile(dpath & "\" & songname.Text & ".jpg")
            Catch ex As Exception
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        Else
            Try

                PictureBox8.Image = Image.FromFile(Replace(playlist.Items(Val(playpoint.Text)), songname.Text & ".mp3", "cover.jpg"))
            Catch ex As Exception
                PictureBox8.Image = My.Resources.vinyl_record
            End Try
        End If


        Dim ft1 = Split(Replace(playlist.Items(Val(playpoint.Text)), "\" & songname.Text & ".mp3", ""), "\")
        ft.Text = ft1(ft1.Length - 1).ToString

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

End Class
