' Browses and plays playlists and runs a song search from a second grid, all on one form. Each
' playlist is a BIG5 text file under %APPDATA%\Music Plaza\playlist with one song path per line.
' ListBox7 holds the full paths that DataGridView5 shows by short name, so a grid row index is
' also a ListBox7 index, and a final "+" row sits at index ListBox7.Items.Count. Label28.Text sets
' the grid's mode: "播放清單" means playlists are listed, and any other text is the name of the open
' playlist. Playing copies ListBox7 into playlist and keeps the current index as text in
' playpoint.Text.
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Media
Imports System.Text


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows Panel9 and rebuilds the list of playlists. It sets the grid back to the absolute width
    ''' 732 and left 18 and Label28 to left 21, which undoes the relative shifts made when a
    ''' playlist was opened. From the Label28.Text line on it matches Label26_Click.
    ''' </summary>
    Private Sub plt_Click(sender As System.Object, e As System.EventArgs) Handles plt.Click
        Label10.BackColor = Color.DimGray
        Label11.BackColor = Color.Gray
        plt.BackColor = Color.Black
        Label12.BackColor = Color.DarkGray
        Panel9.Visible = True
        Panel9.Width = 767
        Panel9.Height = 456
        Panel9.Left = 49
        Panel9.Top = 95
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        ListBox7.Items.Clear()
        DataGridView5.Columns.Clear()
        ' The loop below treats each ListBox7 entry as a full file path.
        GetFileList(Environ("APPDATA") + "\Music Plaza\playlist\", "*.txt", ListBox7, False)
        DataGridView5.Width = 732
        DataGridView5.Left = 18
        DataGridView5.Left = 18
        PictureBox14.Visible = False
        Label27.Visible = False
        Label26.Visible = False
        Label28.Left = 21
        Label28.Text = "播放清單"
        DataGridView5.Columns.Clear()
        DataGridView5.ColumnCount = 1
        DataGridView5.Columns(0).Name = "list"
        DataGridView5.Columns(0).Width = DataGridView5.Width - 5
        For index = 0 To ListBox7.Items.Count - 1
            If Trim(ListBox7.Items(index)) <> Nothing Then
                Dim k As String() = Split(ListBox7.Items(index), "\")
                ' The file name is cut off at the last "\" and every ".txt" is removed, so
                ' "...\playlist\Rock.txt" shows as "Rock".
                Dim l As String = Replace(k(k.Length - 1), ".txt", "")
                DataGridView5.Rows.Add(l)
            End If
        Next
        ' This row lands at index ListBox7.Items.Count, which is how CellClick tells it from a
        ' real list.
        DataGridView5.Rows.Add("+ 新增播放清單")
    End Sub

    Private Sub DataGridView5_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView5.CellClick
        ' A click on the column header gives row -1, which no list holds.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 0 Then
            ' In playlist mode a row opens that list, or the "+" row creates one; otherwise a row
            ' plays a song.
            If Label28.Text = "播放清單" Then

                If e.RowIndex <> ListBox7.Items.Count Then
                    ' The file is read as BIG5, so it must be saved in that encoding for non-ASCII
                    ' paths to come out right.
                    Dim list As String = My.Computer.FileSystem.ReadAllText(ListBox7.Items(e.RowIndex), System.Text.Encoding.GetEncoding("BIG5"))
                    Dim s As String() = Split(ListBox7.Items(e.RowIndex), "\")
                    Dim J As String = Replace(s(s.Length - 1), ".txt", "")
                    Label28.Text = J
                    Label26.Visible = True
                    ' These shifts are relative, so they pile up if applied twice; Label26_Click
                    ' undoes them by setting the absolute values 21, 732 and 18 again.
                    Label28.Left += Label26.Width
                    ListBox7.Items.Clear()
                    DataGridView5.Columns.Clear()
                    PictureBox14.Visible = True
                    Label27.Visible = True
                    ' Narrows the grid and moves it right by PictureBox14's width to make room for
                    ' the picture shown beside it.
                    DataGridView5.Width -= PictureBox14.Width
                    DataGridView5.Left += PictureBox14.Width
                    DataGridView5.ColumnCount = 1
                    DataGridView5.Columns(0).Name = "song"
                    DataGridView5.Columns(0).Width = DataGridView5.Width - 5
                    ' Split with vbNewLine breaks only on CR LF, so a file with bare LF line ends
                    ' reads as one entry.
                    Dim lists As String() = Split(list, vbNewLine)
                    For index = 0 To lists.Length - 1
                        If Trim(lists(index)) <> Nothing Then '空行就不抓、添加
                            ListBox7.Items.Add(lists(index))
                            Dim k As String() = Split(lists(index), "\")
                            Dim l As String = Replace(k(k.Length - 1), ".mp3", "")
                            DataGridView5.Rows.Add(l)

                        End If
                    Next
                    ' For example "Rock", a line break, then "12首歌曲" when 12 non-blank lines were
                    ' read.
                    Label27.Text = J & vbNewLine & ListBox7.Items.Count & "首歌曲"
                    DataGridView5.Rows.Add("+ 新增歌曲")

                Else
                    ' InputBox returns "" on Cancel, so Cancel ends at the message below like a
                    ' blank name.
                    Dim pl As String = InputBox("請輸入播放清單名稱:", "新增播放清單", "")
                    If Trim(pl) <> Nothing Then ''Nothing=空白
                        ' Appending empty text creates the file if it is absent and leaves an
                        ' existing file unchanged, so entering an existing name just opens that
                        ' list.
                        My.Computer.FileSystem.WriteAllText(Environ("APPDATA") + "\Music Plaza\playlist\" + pl + ".txt", "", True)
                        Dim list As String = My.Computer.FileSystem.ReadAllText(Environ("APPDATA") + "\Music Plaza\playlist\" + pl + ".txt", System.Text.Encoding.GetEncoding("BIG5"))

                        Label28.Text = pl
                        Label26.Visible = True
                        Label28.Left += Label26.Width
                        ListBox7.Items.Clear()
                        DataGridView5.Columns.Clear()
                        PictureBox14.Visible = True
                        Label27.Visible = True
                        DataGridView5.Width -= PictureBox14.Width
                        DataGridView5.Left += PictureBox14.Width
                        DataGridView5.ColumnCount = 1
                        DataGridView5.Columns(0).Name = "song"
                        DataGridView5.Columns(0).Width = DataGridView5.Width - 5
                        Dim lists As String() = Split(Trim(list), vbNewLine)
                        For index = 0 To lists.Length - 1
                            If Trim(lists(index)) <> Nothing Then '空行就不抓、添加
                                ListBox7.Items.Add(lists(index))
                                Dim k As String() = Split(lists(index), "\")
                                Dim l As String = Replace(k(k.Length - 1), ".mp3", "")
                                DataGridView5.Rows.Add(l)

                            End If
                        Next
                        Label27.Text = pl & vbNewLine & ListBox7.Items.Count & "首歌曲"
                        DataGridView5.Rows.Add("+ 新增歌曲")

                    Else
                        MsgBox("請輸入有效名稱")
                    End If
                End If
            Else
                If e.RowIndex <> ListBox7.Items.Count Then
                    ' The song paths are copied into playlist, so playback works through this list
                    ' even after the grid changes, and playpoint.Text is read back with Val.
                    playlist.Items.Clear()
                    For index = 0 To ListBox7.Items.Count - 1 Step 1
                        playlist.Items.Add(ListBox7.Items(index))
                    Next
                    playpoint.Text = e.RowIndex

                    Dim keys As String() = Split(ListBox7.Items(e.RowIndex), "\")
                    songname.Text = Replace(keys(keys.Length - 1), ".mp3", "")
                    AxWindowsMediaPlayer1.URL = playlist.Items(Val(playpoint.Text))
                    AxWindowsMediaPlayer1.Ctlcontrols.play()
                    TextBox2.Text = ""
                    Label24.Visible = True
                    ' Lyrics are looked up in a file named after the song, for example
                    ' "...\lyrics\Song.txt".
                    Dim fe As String = Environ("APPDATA") + "\Music Plaza\lyrics\" + songname.Text + ".txt"
                    Dim lrcexists As Boolean
                    lrcexists = My.Computer.FileSystem.FileExists(fe)
                    If lrcexists = True Then
                        Dim lrc As String = My.Computer.FileSystem.ReadAllText(fe, System.Text.Encoding.GetEncoding("BIG5"))
                        TextBox2.Text = Trim(lrc)
                        Label24.Visible = False
                    Else
                        Dim tempsn As String = songname.Text
                        ' If the name has a ".", only the piece after the first one is searched,
                        ' so "03. Song" gives " Song" and "a.b.c" gives "b". With no "." the index
                        ' 1 read throws and the full name is kept.
                        Dim tempsntk As String() = Split(songname.Text, ".")
                        Try
                            tempsn = tempsntk(1).ToString
                        Catch

                        End Try
                        Try
                            ' Cuts from the first "(" through the last ")", e.g. "Song (Live)"
                            ' has length 11, "(" at 6, ")" at 1 from the end, so Mid(6, 11 - 1 -
                            ' 6 + 2) removes "(Live)" and leaves "Song ". With no "(", Mid gets
                            ' start 0 and throws, so the name is kept.
                            tempsn = Replace(tempsn, Mid(tempsn, InStr(tempsn, "("), Len(tempsn) - InStr(StrReverse(tempsn), ")") - InStr(tempsn, "(") + 2), "")
                        Catch

                        End Try
                        ' When no lyrics file exists, the cleaned name is sent as a Google query
                        ' limited to the mojim.com site, and Label24 stays visible.
                        WebBrowser2.Navigate("https://www.google.com.tw/#q=site:mojim.com " & UTF8_URLEncoding(tempsn))
                    End If
                    ' dpath is the URL without its last "\" segment, so "D:\Music\Album\Song.mp3"
                    ' gives "D:\Music\Album".
                    Dim path As String() = Split(AxWindowsMediaPlayer1.URL.ToString, "\")
                    Dim dpath As String = Replace(AxWindowsMediaPlayer1.URL.ToString, "\" & path(path.Length - 1), "")

                    ' Songs in the folder held by the form's dpath field use "<song>.jpg" from
                    ' that folder as cover. Others use "cover.jpg" beside the file. A failed load
                    ' shows the vinyl_record resource.
                    If dpath = Me.dpath Then
                        Try
                            PictureBox8.Image = Image.FromFile(Me.dpath & "\" & songname.Text & ".jpg")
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
                    ' ft gets the name of the folder holding the song, "Album" in the example
                    ' above.
                    Dim fold As String() = Split(Replace(playlist.Items(Val(playpoint.Text)), "\" & songname.Text & ".mp3", ""), "\")
                    ft.Text = fold(fold.Length - 1).ToString
                    snt.Text = songname.Text
                    ' When the title's right edge passes Panel8's left edge, rl is set to "l" and
                    ' Timer5 starts. Otherwise Timer3, Timer4 and Timer5 stop and the title goes
                    ' back to left 54.
                    If Val(snt.Left) + Val(snt.Width) > Val(Panel8.Left) Then
                        rl.Text = "l"
                        Timer5.Enabled = True
                    Else
                        Timer3.Enabled = False
                        Timer4.Enabled = False
                        Timer5.Enabled = False
                        snt.Left = 54
                    End If
                    ' These set the playing state and switch both buttons to their playing images.
                    playstate.Text = "play"
                    PictureBox4.Image = My.Resources.np
                    PictureBox9.Image = My.Resources.pause_l
                Else
                    ' The "+ 新增歌曲" row opens Form4.
                    Form4.Show()
                End If

            End If
        End If

    End Sub

    Private Sub DataGridView5_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Returns from an open playlist to the playlist view and rebuilds it with the same absolute
    ''' layout as plt_Click, minus the tab colours and Panel9 placement.
    ''' </summary>
    Private Sub Label26_Click(sender As System.Object, e As System.EventArgs) Handles Label26.Click
        ListBox7.Items.Clear()
        DataGridView5.Columns.Clear()
        GetFileList(Environ("APPDATA") + "\Music Plaza\playlist\", "*.txt", ListBox7, False)
        DataGridView5.Width = 732
        DataGridView5.Left = 18
        DataGridView5.Left = 18
        PictureBox14.Visible = False
        Label27.Visible = False
        Label26.Visible = False
        Label28.Left = 21
        Label28.Text = "播放清單"
        DataGridView5.Columns.Clear()
        DataGridView5.ColumnCount = 1
        DataGridView5.Columns(0).Name = "list"
        DataGridView5.Columns(0).Width = DataGridView5.Width - 5
        For index = 0 To ListBox7.Items.Count - 1
            If Trim(ListBox7.Items(index)) <> Nothing Then
                Dim k As String() = Split(ListBox7.Items(index), "\")
                Dim l As String = Replace(k(k.Length - 1), ".txt", "")
                DataGridView5.Rows.Add(l)
            End If
        Next
        DataGridView5.Rows.Add("+ 新增播放清單")
    End Sub

    Private Sub Timer10_Tick(sender As System.Object, e As System.EventArgs) Handles Timer10.Tick
        ' The "HH" format gives a 24-hour clock, for example 21:05.
        Label6.Text = Format(Now, "HH:mm")
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub DataGridView6_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView6.CellClick
        ' A click on the column header gives row -1, which no list holds.
        If e.RowIndex < 0 Then Exit Sub
        ' The prompt starts with the ListBox8 entry at the clicked row, so that list must have at
        ' least as many entries as DataGridView6 has rows.
        Dim sn As String = InputBox("搜尋歌曲:", "搜尋", ListBox8.Items.Item(e.RowIndex))
        If Trim(sn) <> Nothing Then
            ' Switches to the search view: Label3 is shown as the selected tab, webm is placed and
            ' the other panels are hidden.
            webbrowser1.Navigate("about:blank")
            Label2.BackColor = Color.Transparent
            Label2.ForeColor = Color.LightGray
            Label3.BackColor = Color.Black
            Label3.ForeColor = Color.White
            Label4.BackColor = Color.Transparent
            Label4.ForeColor = Color.LightGray
            Label5.BackColor = Color.Transparent
            Label5.ForeColor = Color.LightGray
            webm.Visible = True
            webm.Top = 56
            webm.Left = 186
            webm.Height = 577
            webm.Width = 856
            home.Visible = False
            Panel1.Visible = False
            player.Visible = False
            TextBox1.Text = sn
            ListBox2.Items.Clear()
            DataGridView1.Columns.Clear()
            ' DoEvents lets the view switch and the busy markers (PictureBox1, Label9, Timer1)
            ' paint before the blocking download below.
            Application.DoEvents()


            PictureBox1.Visible = True
            Timer1.Enabled = True
            Label9.Visible = True
            ListBox4.Items.Clear()
            ListBox2.Items.Clear()
            DataGridView1.Columns.Clear()
            ListBox4.Items.Clear()
            PictureBox1.Visible = True
            Timer1.Enabled = True
            Label9.Visible = True
            Application.DoEvents()
            data.Text = "youmaker"
            ' The search text is UTF-8 URL-encoded into the site's search query.
            Dim nsn As Object = "http://www.youmaker.com/video/search?k=&cid=&sk=" & UTF8_URLEncoding(TextBox1.Text) & "&t=&flvflag=1#"
            Dim myWebClient1 As New System.Net.WebClient
            Dim myStream1 As System.IO.Stream
            Dim sno As String = ""
            ' A network error is reported, and the page is taken as empty.
            Try
                myStream1 = myWebClient1.OpenRead(nsn)
                Dim sr As New System.IO.StreamReader(myStream1, System.Text.Encoding.UTF8)
                sno = sr.ReadToEnd
                sr.Close()
            Catch
                MsgBox("無法連接網路.")
            End Try
            ' Piece 0 is the text before the first link and is skipped. The loop then reads pieces
            ' 1, 3, 5 and so on, skipping every even piece.
            Dim snf As String() = Split(sno, "href=svb5-")
            For index As Integer = 1 To snf.Length - 1 Step 2
                Dim n As Object
                Dim notopen As String()
                Dim title As String()
                Dim ntl As String()
                Dim snntl As String()
                Dim ttl As String

                Dim snn As Boolean = False
                ' A result carrying the 非公開 marker splits into two parts and keeps snn False.
                ' Without it, reading notopen(1) throws and sets snn True, so only results without
                ' the marker are listed.
                Try
                    notopen = Split(snf(index).ToString, "<span class=""notopen"">(非公開)</span>")
                    n = notopen(1).ToString
                Catch
                    snn = True
                End Try
                If snn = True Then
                    ' For example, a piece "abc.html.My-Song.html>..." gives title(0)
                    ' "abc.html.My-Song", which becomes the link ".../svb5-abc.html.My-Song.html".
                    title = Split(snf(index).ToString, ".html>")
                    ListBox2.Items.Add("http://www.youmaker.com/video/svb5-" & title(0).ToString & ".html")
                    ' Continuing the example, splitting "abc.html.My-Song.html" on ".html." and
                    ' then on ".html" leaves "My-Song". Hyphens become spaces ("My Song"), and
                    ' then " 45 " becomes "-", so "A-45-B" shows as "A-B".
                    ntl = Split(title(0).ToString & ".html", ".html.")
                    snntl = Split(ntl(1).ToString, ".html")
                    ttl = Replace(Trim(snntl(0).ToString), "-", " ")
                    ttl = Replace(ttl, " 45 ", "-")
                    ListBox4.Items.Add(ttl)
                End If
            Next

            ' Rows are added in ListBox4 order, so row i matches link i in ListBox2. The button
            ' column labelled "下載" is added after the rows.
            DataGridView1.ColumnCount = 1
            DataGridView1.Columns(0).Name = "NAME"
            DataGridView1.Columns(0).Width = DataGridView1.Width - 105
            For index As Integer = 0 To ListBox4.Items.Count - 1
                DataGridView1.Rows.Add(ListBox4.Items.Item(index))
            Next
            Dim btn2 As New DataGridViewButtonColumn
            btn2.HeaderText = "Click Data"
            btn2.Text = "下載"
            btn2.Name = "btn"
            btn2.UseColumnTextForButtonValue = True
            DataGridView1.Columns.Add(btn2)
            ' Turning off Timer1, PictureBox1 and Label9 ends the busy display, even when the
            ' download failed and no rows were found.
            Timer1.Enabled = False
            PictureBox1.Visible = False
            Label9.Visible = False

        End If
    End Sub

    Private Sub Label30_Click(sender As System.Object, e As System.EventArgs) Handles Label30.Click
        ' Shows DataGridView6 at the shared list position and marks Label30 as the selected tab.
        ' Label33_Click does the reverse.
        DataGridView6.Visible = True
        DataGridView7.Visible = False
        DataGridView6.Width = 768
        DataGridView6.Height = 341
        DataGridView6.Left = 46
        DataGridView6.Top = 174
        Label30.BackColor = Color.Black
        Label33.BackColor = Color.Gray
    End Sub

    Private Sub Label33_Click(sender As System.Object, e As System.EventArgs) Handles Label33.Click
        DataGridView7.Visible = True
        DataGridView6.Visible = False
        DataGridView7.Width = 768
        DataGridView7.Height = 341
        DataGridView7.Left = 46
        DataGridView7.Top = 174
        Label33.BackColor = Color.Black
        Label30.BackColor = Color.Gray
    End Sub

    Private Sub LinkLabel2_MouseClick1(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LinkLabel2.MouseClick
        ' The menu is placed at the click point plus LinkLabel2's and player's left and top, with
        ' a second player.Top and a 15-pixel lift added to the vertical offset.
        ContextMenuStrip2.Show(e.X + LinkLabel2.Left + player.Left, e.Y + LinkLabel2.Top + player.Top + player.Top - 15)
    End Sub
End Class
